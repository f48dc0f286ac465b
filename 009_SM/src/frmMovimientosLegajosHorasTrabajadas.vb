' Shows and edits the hours-worked records of employees for one payroll period, entered in
' txtPeriodo in the form anio/mm-ll. All grid work goes through one DataTable behind a
' BindingSource sorted by NOMBRE, filled from the shared join query. Leaving the period box
' reloads that table, and the Load handler and the period search button both end up there. The
' new, modify and delete buttons write through oLEGAJOS and then patch the local table row by row
' instead of reloading, so the grid stays in step with the database.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan
Public Class frmMovimientosLegajosHorasTrabajadas
    ''' <summary>
    ''' Local copy of the rows for the current period; each action below changes it in place rather
    ''' than replacing it.
    ''' </summary>
    Dim dt As DataTable = New DataTable
    Dim bs As BindingSource = New BindingSource
    ''' <summary>
    ''' Base join that every fill adds a WHERE clause to, so all fills give the same columns in the
    ''' same order.
    ''' </summary>
    Dim Sql As String = "SELECT LEGAJOS.LEGAJO, LEGAJOS.NOMBRE, LEGAJOS_HORAS_TRABAJADAS.CANTIDAD, LEGAJOS_HORAS_TRABAJADAS.COMENTARIOS FROM LEGAJOS_HORAS_TRABAJADAS INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LEGAJOS_HORAS_TRABAJADAS.LEGAJO"

    Public Sub New()
        InitializeComponent()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' WHERE 1 = 0 returns no rows, so this fill only builds the table's columns, letting
            ' the grid bind before a period is chosen.
            Using da As New SqlDataAdapter(Sql + " WHERE 1 = 0", cn)
                da.Fill(dt)
                bs.DataSource = dt
                bs.Sort = "NOMBRE"
                ' Columns are defined in the designer, and the code reads cells through their
                ' names dgcLegajo, dgcCantidad and dgcComentarios.
                dg.AutoGenerateColumns = False
                dg.DataSource = bs
            End Using
        End Using
    End Sub

    Private Sub frmMovimientosLegajosDiasTrabajados_agregar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        txtPeriodo.Text = PERIODO_LIQUIDACION_ACTIVO()

        ' The active period is only loaded when it parses; otherwise the grid stays empty until
        ' the user types a valid one.
        If PeriodoOk(txtPeriodo.Text) = True Then
            txtPeriodo_LostFocus(sender, e)
        End If
    End Sub
    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        txtDescripcion_periodo.Text = ""
        ' Cleared before validation so an invalid period leaves an empty grid and no description,
        ' rather than rows from the last period.
        dt.Rows.Clear()

        If PeriodoOk(txtPeriodo.Text) = True Then
            ' Description is shown as the period's description and group, joined by " - ".
            txtDescripcion_periodo.Text = oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) + " - " + oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

            Dim varAnio As Short = GetAnioPeriodo(txtPeriodo.Text)
            Dim varMes As Short = GetMesPeriodo(txtPeriodo.Text)
            Dim varLiquidacion As Short = GetLiquidacionPeriodo(txtPeriodo.Text)

            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                Using da As New SqlDataAdapter(Sql + " WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                    ' The Short parts are widened to Integer before being passed as parameters.
                    da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(varAnio))
                    da.SelectCommand.Parameters.AddWithValue("@MES", CInt(varMes))
                    da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(varLiquidacion))
                    dt.Rows.Clear()
                    da.Fill(dt)
                    bs.DataSource = dt
                    bs.Sort = "NOMBRE"
                    Exit Sub
                End Using
            End Using
        End If
    End Sub
    Private Sub cmdBuscarPeriodo_Click(sender As Object, e As EventArgs) Handles cmdBuscarPeriodo.Click
        With frmBuscarLiquidacion
            .periodo_cerrado = False
            .ShowDialog()
            If Not .cancelado Then
                ' Rebuilds the text in the format the period helpers parse, e.g. anio 2024, mes 3,
                ' liquidacion 1 gives "2024/03-01".
                txtPeriodo.Text = .anio.ToString + "/" + Format(.mes, "00") + "-" + Format(.liquidacion, "00")
                txtPeriodo.Focus()
                ' Tabbing out of the focused period box fires its LostFocus handler, which loads
                ' the chosen period.
                SendKeys.Send("{TAB}")
            End If
            ' Disposing the default form instance makes the next reference create a new one, so no
            ' earlier state carries over.
            .Dispose()
        End With
    End Sub
    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub
    Private Sub txtPeriodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Limits typed keys to the Entero mode of KeyPressed.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        With frmMovimientosLegajosHorasTrabajados_agregar_registro
            .anio = GetAnioPeriodo(txtPeriodo.Text)
            .mes = GetMesPeriodo(txtPeriodo.Text)
            .liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)
            .ShowDialog()
            If Not .cancelado Then
                ' Written to the database first; the grid is updated only if the dialog was
                ' confirmed.
                oLEGAJOS.INSERT_HORAS_TRABAJADAS(Long.Parse(.txtLegajo.Text), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(.txtCantidad.Text), .txtComentarios.Text)

                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    ' Reads back just the row for this employee and period, so the name from
                    ' LEGAJOS appears without reloading the whole period.
                    Using da As New SqlDataAdapter(Sql + " WHERE LEGAJOS_HORAS_TRABAJADAS.LEGAJO = @LEGAJO AND LEGAJOS_HORAS_TRABAJADAS.ANIO = @ANIO AND LEGAJOS_HORAS_TRABAJADAS.MES = @MES AND LEGAJOS_HORAS_TRABAJADAS.LIQUIDACION = @LIQUIDACION", cn)
                        da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                        da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                        da.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                        da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
                        Dim qDT As New DataTable
                        da.Fill(qDT)
                        ' Depends on the query finding the row just inserted; with no row, Rows(0)
                        ' would throw.
                        dt.ImportRow(qDT.Rows(0))
                        ' Moves the grid cursor to the new row, whose place is set by the NOMBRE
                        ' sort.
                        bs.Position = bs.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    End Using
                End Using
            End If
            .Dispose()
        End With
    End Sub
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            With frmMovimientosLegajosHorasTrabajados_agregar_registro
                .anio = GetAnioPeriodo(txtPeriodo.Text)
                .mes = GetMesPeriodo(txtPeriodo.Text)
                .liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)
                .txtLegajo.Text = dg.CurrentRow.Cells("dgcLegajo").Value.ToString
                .txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Convert.ToInt64(dg.CurrentRow.Cells("dgcLegajo").Value))

                ' The employee number is the row's key together with the period, so it is locked
                ' and only quantity and comments can change.
                .txtLegajo.Enabled = False

                .cmdBuscarLegajo.Enabled = False

                .txtCantidad.Text = dg.CurrentRow.Cells("dgcCantidad").Value.ToString
                .txtComentarios.Text = dg.CurrentRow.Cells("dgcComentarios").Value.ToString

                .ShowDialog()
                If Not .cancelado Then
                    oLEGAJOS.UPDATE_HORAS_TRABAJADAS(Long.Parse(.txtLegajo.Text), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Short.Parse(.txtCantidad.Text), .txtComentarios.Text)
                    ' Removing the grid row also removes it from the bound table, and the updated
                    ' row read from the database is imported in its place.
                    dg.Rows.Remove(dg.CurrentRow)

                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        Using da As New SqlDataAdapter(Sql + " WHERE LEGAJOS_HORAS_TRABAJADAS.LEGAJO = @LEGAJO AND LEGAJOS_HORAS_TRABAJADAS.ANIO = @ANIO AND LEGAJOS_HORAS_TRABAJADAS.MES = @MES AND LEGAJOS_HORAS_TRABAJADAS.LIQUIDACION = @LIQUIDACION", cn)
                            da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                            da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                            da.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
                            Dim qDT As New DataTable
                            da.Fill(qDT)
                            dt.ImportRow(qDT.Rows(0))
                            bs.Position = bs.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                        End Using
                    End Using
                End If
                .Dispose()
            End With
        End If
    End Sub
    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' Deleting is refused for a closed period.
            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
            ' The row is deleted in the database before it is removed from the grid, so a failed
            ' delete leaves the grid unchanged.
            oLEGAJOS.DELETE_HORAS_TRABAJADAS(Convert.ToInt64(dg.CurrentRow.Cells("dgcLegajo").Value), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
            dg.Rows.Remove(dg.CurrentRow)
            MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        ' Printing depends on the user's print permission for this screen, and nothing happens if
        ' it is not granted.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True Then
            If Not PeriodoOk(txtPeriodo.Text) Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Exit Sub
            End If

            Dim rpt As New crMovimientosLegajosDiasTrabajados
            ' Points the report's first data connection at the configured server and database
            ' before it is refreshed and checked.
            rpt.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            rpt.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            rpt.Refresh()
            rpt.VerifyDatabase()

            rpt.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)

            ' The report gets only year and month from the period, not the liquidation number.
            rpt.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
            rpt.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
            rpt.SetParameterValue("NOMBRE_SOFTWARE", "Melrilia Sueldos y Jornales Municipal (SM)")

            frmReportesViewer.crv.ReportSource = rpt
            frmReportesViewer.WindowState = FormWindowState.Maximized
            frmReportesViewer.Text = Me.Text + " - " + "Activos"
            frmReportesViewer.Show()
        End If
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
