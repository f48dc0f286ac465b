' Lists, adds, changes, deletes and prints the holiday-day counts recorded per legajo for the
' period typed in txtPeriodo. The constructor gives the shared table dt its columns and binds it
' through bs, sorted by NOMBRE, to the grid dg. Fill reloads dt for the period's year and month on
' load and whenever txtPeriodo loses focus. Adding and modifying go through the
' frmMovimientosLegajosDiasferiados_agregar_registro dialog and write through oLEGAJOS. Afterwards
' only the affected row is read back and imported into dt, so the rest of the grid is not
' reloaded.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan
Public Class frmMovimientosLegajosDiasFeriados
    ''' <summary>
    ''' Holds the rows shown for the current period. The constructor, Fill and the add and modify
    ''' handlers all change this one table, and bs stays bound to it.
    ''' </summary>
    Dim dt As New DataTable
    Dim bs As New BindingSource
    ''' <summary>
    ''' Base query with no WHERE clause. Each caller appends its own filter, so this text must end
    ''' at the join. The join supplies NOMBRE, which the sort and the grid need.
    ''' </summary>
    Dim Sql As String = "SELECT LEGAJOS.LEGAJO, LEGAJOS.NOMBRE, LEGAJOS_DIAS_FERIADOS.CANTIDAD, LEGAJOS_DIAS_FERIADOS.COMENTARIOS " & _
                           "FROM LEGAJOS_DIAS_FERIADOS " & _
                           "INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LEGAJOS_DIAS_FERIADOS.LEGAJO"

    Public Sub New()
        MyBase.New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()


        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' WHERE 1 = 0 returns no rows but still gives dt its columns. That lets the NOMBRE
            ' sort and the grid binding be set before any period is loaded. With
            ' AutoGenerateColumns off, the grid shows only its designer columns, such as dgcLegajo
            ' and dgcCantidad.
            Using da As New SqlDataAdapter(Sql & " WHERE 1 = 0", cn)
                da.Fill(dt)
                bs.DataSource = dt
                bs.Sort = "NOMBRE"
                dg.AutoGenerateColumns = False
                dg.DataSource = bs
            End Using
        End Using
    End Sub


    ''' <summary>
    ''' Places the form at the top-left corner and proposes the active period.
    ''' </summary>
    Private Sub frmMovimientosLegajosDiasFeriados_agregar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        txtPeriodo.Text = PERIODO_ACTIVO()

        ' Calls the lost-focus handler directly, so a valid period is loaded at once rather than
        ' when the user leaves the box.
        If PeriodoOk(txtPeriodo.Text) Then txtPeriodo_LostFocus(sender, e)
    End Sub



    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        ' The dialog gets the period's year and month before it is shown.
        With frmMovimientosLegajosDiasferiados_agregar_registro
            .anio = GetAnioPeriodo(txtPeriodo.Text)
            .mes = GetMesPeriodo(txtPeriodo.Text)
            .ShowDialog()
            ' The insert runs only when the dialog reports that it was not cancelled.
            If Not .cancelado Then
                oLEGAJOS.INSERT_DIAS_FERIADOS(Long.Parse(.txtLegajo.Text), _
                                            GetAnioPeriodo(txtPeriodo.Text), _
                                            GetMesPeriodo(txtPeriodo.Text), _
                                            Short.Parse(.txtCantidad.Text), _
                                            .txtComentarios.Text)
                ' Reads back only the inserted row, filtered by legajo, month and year, so that
                ' NOMBRE arrives through the join. Rows(0) relies on the insert having produced
                ' that row.
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    Using da As New SqlDataAdapter(Sql & _
                                                   " WHERE LEGAJOS_DIAS_FERIADOS.LEGAJO = @LEGAJO" & _
                                                   " AND LEGAJOS_DIAS_FERIADOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                                   " AND LEGAJOS_DIAS_FERIADOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text), cn)
                        da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                        Dim dt2 As New DataTable
                        da.Fill(dt2)
                        ' ImportRow copies the row into dt. Because bs is sorted by NOMBRE, the
                        ' new row is not necessarily last, so Find on LEGAJO locates its position
                        ' in the sorted view.
                        dt.ImportRow(dt2.Rows(0))
                        bs.Position = bs.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    End Using
                End Using
            End If
            ' Disposing the default instance means the next use of the dialog's name creates a
            ' fresh form. Field values and controls disabled during a modify therefore do not
            ' carry over.
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Opens the same dialog prefilled from the selected grid row, then swaps that row for a
    ''' freshly read copy.
    ''' </summary>
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        With frmMovimientosLegajosDiasferiados_agregar_registro
            .anio = GetAnioPeriodo(txtPeriodo.Text)
            .mes = GetMesPeriodo(txtPeriodo.Text)

            .txtLegajo.Text = dg.CurrentRow.Cells("dgcLegajo").Value.ToString
            .txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Convert.ToInt64(dg.CurrentRow.Cells("dgcLegajo").Value))
            ' Locking the legajo and its search button keeps the update on the same key as the
            ' selected row.
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            .txtCantidad.Text = dg.CurrentRow.Cells("dgcCantidad").Value.ToString
            .txtComentarios.Text = dg.CurrentRow.Cells("dgcComentarios").Value.ToString

            .ShowDialog()

            If Not .cancelado Then
                oLEGAJOS.UPDATE_DIAS_FERIADOS(Long.Parse(.txtLegajo.Text), _
                                            GetAnioPeriodo(txtPeriodo.Text), _
                                            GetMesPeriodo(txtPeriodo.Text), _
                                            Short.Parse(.txtCantidad.Text), _
                                            .txtComentarios.Text)
                ' The old row leaves the grid after the update and before the updated one is
                ' imported, so the legajo is listed once for the period.
                dg.Rows.Remove(dg.CurrentRow)
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    Using da As New SqlDataAdapter(Sql & _
                                                   " WHERE LEGAJOS_DIAS_FERIADOS.LEGAJO = @LEGAJO" & _
                                                   " AND LEGAJOS_DIAS_FERIADOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                                   " AND LEGAJOS_DIAS_FERIADOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text), cn)
                        da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                        Dim dt2 As New DataTable
                        da.Fill(dt2)
                        dt.ImportRow(dt2.Rows(0))
                        bs.Position = bs.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    End Using
                End Using
            End If
            .Dispose()
        End With
    End Sub


    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Deletion is refused when the liquidation for the period's year, month and liquidation
        ' part is closed.
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If MessageBox.Show("Desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        ' Deletes by the legajo in the selected grid row together with the period's year and
        ' month, then removes that row from the grid.
        oLEGAJOS.DELETE_DIAS_FERIADOS(Convert.ToInt64(dg.CurrentRow.Cells("dgcLegajo").Value), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
        dg.Rows.Remove(dg.CurrentRow)

        MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Selects the whole period text on entry so typing replaces it.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    ''' <summary>
    ''' Any departure from the box reloads the grid, even when the text has not changed.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        Fill()
    End Sub


    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        ' Without print permission for this menu path the button does nothing and shows no
        ' message.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            If Not PeriodoOk(txtPeriodo.Text) Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Exit Sub
            End If

            Dim oReporte As New crMovimientosLegajosDiasFeriados
            ' The report's connection and logon come from the configuration values and are set
            ' before Refresh and VerifyDatabase. The parameters are assigned afterwards.
            oReporte.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            oReporte.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            oReporte.Refresh()
            oReporte.VerifyDatabase()

            oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
            oReporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
            oReporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
            oReporte.SetParameterValue("NOMBRE_SOFTWARE", "Melrilia Sueldos y Jornales Municipal (SM)")

            frmReportesViewer.crv.ReportSource = oReporte
            frmReportesViewer.WindowState = FormWindowState.Maximized
            ' The viewer is a shared form; its title reuses this form's caption.
            frmReportesViewer.Text = Me.Text & " - Activos"
            frmReportesViewer.Show()
        End If
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Clears dt before checking the period, so an invalid period leaves an empty grid instead of
    ''' the previous period's rows.
    ''' </summary>
    Private Sub Fill()
        dt.Rows.Clear()
        If Not PeriodoOk(txtPeriodo.Text) Then
            Exit Sub
        End If

        Dim anio As Short = GetAnioPeriodo(txtPeriodo.Text)
        Dim mes As Short = GetMesPeriodo(txtPeriodo.Text)

        Using cnSueldos As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' The filter uses the period's year and month only. For example, an anio of 5 and a
            ' mes of 3 gives WHERE ANIO = 5 AND MES = 3.
            Using da As New SqlDataAdapter(Sql & " WHERE ANIO = " & anio & " AND MES = " & mes, cnSueldos)
                dt.Rows.Clear()
                da.Fill(dt)

                bs.DataSource = dt

            End Using
        End Using
    End Sub


End Class
