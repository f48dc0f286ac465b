' Lets the user view and maintain the days-worked records of each employee file for one period
' typed into txtPeriodo. All rows for that period are loaded into the shared DataTable dt, which
' is sorted by name through the BindingSource bs and shown in the grid. The new, modify and group
' buttons write through oLEGAJOS_DIAS_TRABAJADOS and then either import the single affected row
' into dt or reload the whole period with Fill. Delete and group insert first refuse to act when
' oLIQUIDACIONES reports the period's liquidation as closed, and printing requires a permission
' check.
Imports BrimeLin.Module1
Imports BrimeLin
Imports QuaneVan
Imports System.Data.SqlClient

Public Class frmMovimientosLegajosDiasTrabajados
    ''' <summary>
    ''' Holds the rows for the current period; its columns come from SQL, so every query here must
    ''' return that same column list for ImportRow and Fill to line up.
    ''' </summary>
    Dim dt As New DataTable
    Dim bs As New BindingSource
    ''' <summary>
    ''' Base query without a WHERE clause; each caller appends its own filter, starting with "
    ''' WHERE".
    ''' </summary>
    Dim SQL As String = "SELECT LEGAJOS.LEGAJO, LEGAJOS.NOMBRE, LEGAJOS_DIAS_TRABAJADOS.CANTIDAD, LEGAJOS_DIAS_TRABAJADOS.COMENTARIOS " & _
                        "FROM LEGAJOS_DIAS_TRABAJADOS " & _
                        "INNER JOIN LEGAJOS " & _
                        "ON LEGAJOS.LEGAJO = LEGAJOS_DIAS_TRABAJADOS.LEGAJO"
    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' The always-false filter returns no rows but still gives dt its columns, so the grid
            ' can bind and sort by NOMBRE before any period is loaded.
            Using da As New SqlDataAdapter(SQL & " WHERE 1 = 0", cn)
                da.Fill(dt)
                bs.DataSource = dt
                bs.Sort = "NOMBRE"
                ' The grid uses its own designer columns (dgcLegajo, dgcCantidad, dgcComentarios),
                ' which the handlers read by name.
                dg.AutoGenerateColumns = False
                dg.DataSource = bs
            End Using
        End Using
    End Sub

    Private Sub frmMovimientosLegajosDiasTrabajados_agregar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0

        txtPeriodo.Text = PERIODO_ACTIVO()
        ' Calling the LostFocus handler directly runs Fill, so a valid active period is shown as
        ' soon as the form opens; an invalid one leaves the grid empty.
        If PeriodoOk(txtPeriodo.Text) Then txtPeriodo_LostFocus(sender, e)
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        ' Uses the dialog's default instance, which the Dispose below releases so the next click
        ' gets a fresh one.
        Dim fr As frmMovimientosLegajosDiasTrabajados_agregar_registro = frmMovimientosLegajosDiasTrabajados_agregar_registro
        With fr
            .anio = GetAnioPeriodo(txtPeriodo.Text)
            .mes = GetMesPeriodo(txtPeriodo.Text)
            .ShowDialog()
            If Not .cancelado Then
                oLEGAJOS_DIAS_TRABAJADOS.INSERT(Long.Parse(.txtLegajo.Text), GetAnioPeriodo(txtPeriodo.Text), _
                                                GetMesPeriodo(txtPeriodo.Text), Short.Parse(.txtCantidad.Text), .txtComentarios.Text)

                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    ' Re-reads only the inserted record, keyed by employee file, month and year,
                    ' instead of reloading the whole period.
                    Using da As New SqlDataAdapter(SQL & " WHERE LEGAJOS_DIAS_TRABAJADOS.LEGAJO = @LEGAJO" & _
                                                   " AND LEGAJOS_DIAS_TRABAJADOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                                   " AND LEGAJOS_DIAS_TRABAJADOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text), cn)
                        da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                        Dim dt As New DataTable
                        da.Fill(dt)
                        ' Rows(0) assumes the insert just made produced exactly the row this query
                        ' finds; ImportRow copies it from the local table into the form's dt.
                        Me.dt.ImportRow(dt.Rows(0))
                        ' bs.Find searches the sorted view, so the new row is selected wherever
                        ' its name places it.
                        bs.Position = bs.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    End Using
                End Using
            End If
            .Dispose()
        End With
        fr = Nothing
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim fr As frmMovimientosLegajosDiasTrabajados_agregar_registro = frmMovimientosLegajosDiasTrabajados_agregar_registro
            With fr
                .anio = GetAnioPeriodo(txtPeriodo.Text)
                .mes = GetMesPeriodo(txtPeriodo.Text)
                ' The key fields are copied from the selected grid row and then locked, so the
                ' update always targets the same employee file and period.
                .txtLegajo.Text = dg.CurrentRow.Cells("dgcLegajo").Value.ToString
                .txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Convert.ToInt64(dg.CurrentRow.Cells("dgcLegajo").Value))
                .txtLegajo.Enabled = False
                .cmdBuscarLegajo.Enabled = False
                .txtCantidad.Text = dg.CurrentRow.Cells("dgcCantidad").Value.ToString
                .txtComentarios.Text = dg.CurrentRow.Cells("dgcComentarios").Value.ToString

                .ShowDialog()
                If Not .cancelado Then
                    oLEGAJOS_DIAS_TRABAJADOS.UPDATE(Long.Parse(.txtLegajo.Text), GetAnioPeriodo(txtPeriodo.Text),
                                                    GetMesPeriodo(txtPeriodo.Text), Short.Parse(.txtCantidad.Text), .txtComentarios.Text)

                    ' Removes the old row from the bound table once the update has gone through, so
                    ' the updated row imported below does not appear twice.
                    dg.Rows.Remove(dg.CurrentRow)

                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        ' Same single-row reload as in cmdNuevo_Click, run after the stale row has
                        ' been removed.
                        Using da As New SqlDataAdapter(SQL & " WHERE LEGAJOS_DIAS_TRABAJADOS.LEGAJO = @LEGAJO" & _
                                                       " AND LEGAJOS_DIAS_TRABAJADOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                                       " AND LEGAJOS_DIAS_TRABAJADOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text), cn)
                            da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                            Dim dt As New DataTable
                            da.Fill(dt)
                            Me.dt.ImportRow(dt.Rows(0))
                            bs.Position = bs.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                        End Using
                    End Using
                End If
                .Dispose()
            End With
            fr = Nothing
        End If
    End Sub

    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' The closed check uses the liquidation part of the period as well as year and month.
            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
            ' The database delete runs before the grid row is removed, so if it throws, the row
            ' stays visible.
            oLEGAJOS_DIAS_TRABAJADOS.DELETE(Convert.ToInt64(dg.CurrentRow.Cells("dgcLegajo").Value), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
            dg.Rows.Remove(dg.CurrentRow)

            MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        ' Selecting the whole text lets a new period overwrite the old one by typing.
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        ' Every time focus leaves the field, the grid is reloaded for whatever period is typed,
        ' even if it has not changed.
        Fill()
    End Sub

    Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            If Not PeriodoOk(txtPeriodo.Text) Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Exit Sub
            End If

            Dim rpt As New crMovimientosLegajosDiasTrabajados
            ' The report gets its connection and logon from the configuration values at run time,
            ' then is refreshed and verified against that database before parameters are set.
            rpt.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            rpt.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            rpt.Refresh()
            rpt.VerifyDatabase()
            rpt.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
            rpt.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
            rpt.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
            rpt.SetParameterValue("NOMBRE_SOFTWARE", "Melrilia Sueldos y Jornales Municipal (SM)")
            ' Shows the viewer without a modal dialog, so this form stays usable while the report
            ' is open.
            With frmReportesViewer
                .crv.ReportSource = rpt
                .WindowState = FormWindowState.Maximized
                .Text = Me.Text & " - " & "Activos"
                .Show()
            End With
        End If
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub cmdAgregarGrupo_Click(sender As System.Object, e As System.EventArgs) Handles cmdAgregarGrupo.Click
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            Dim frG As frmBuscarGrupoLegajos1 = frmBuscarGrupoLegajos1
            With frG
                .ShowDialog()
                If Not .cancelado Then
                    Dim legajos As DataTable = .dtLegajos
                    ' The second dialog supplies one quantity and comment that are applied to
                    ' every employee file chosen in the first.
                    Dim frCF As frmLegajosConceptosFijosPorConcepto_agregar_grupo_Cantidad = frmLegajosConceptosFijosPorConcepto_agregar_grupo_Cantidad
                    With frCF
                        .ShowDialog()
                        If Not .cancelado Then
                            Cursor = Cursors.WaitCursor

                            ' True means "keep asking"; answering No to one duplicate prompt turns
                            ' off the prompts for the rest of the loop, but duplicates are still
                            ' counted.
                            Dim No_preguntar_por_legajos_duplicados As Boolean = True
                            Dim registros_grabados As Integer = 0
                            Dim registros_rechazados As Integer = 0
                            For Each legajo As DataRow In legajos.Rows
                                Dim L As Long = legajo("legajo")
                                ' The text is parsed as Decimal and narrowed to Int16 on
                                ' assignment, so a fractional entry is rounded to a whole number.
                                Dim C As Int16 = Decimal.Parse(.txtCantidad.Text)
                                ' Existing records are never overwritten. For example, with 10
                                ' selected employee files of which 3 already have a record this
                                ' period, 7 are inserted and 3 are counted as rejected.
                                If Not oLEGAJOS_DIAS_TRABAJADOS.EXISTE(L, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text)) Then
                                    oLEGAJOS_DIAS_TRABAJADOS.INSERT(L, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), C, .txtComentarios.Text)
                                    registros_grabados += 1
                                Else 'Está duplicado
                                    If No_preguntar_por_legajos_duplicados Then
                                        Select Case MessageBox.Show("El legajo " & legajo("legajo").ToString & " - " & oLEGAJOS.SELECT_NOMBRE(legajo("legajo")) & " está duplicado." & vbCrLf & vbCrLf & "Desea recibir esta notificación en los demás casos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                            Case Windows.Forms.DialogResult.No
                                                No_preguntar_por_legajos_duplicados = False
                                        End Select
                                    End If
                                    registros_rechazados += 1
                                End If
                            Next

                            ' Reloads the whole period, because many rows may have been added.
                            Fill()
                            Cursor = Cursors.Default
                            MessageBox.Show("Proceso concluído." & vbCrLf & vbCrLf & _
                                            registros_grabados & " registros ha sido grabados" & vbCrLf & _
                                            registros_rechazados & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        End If
                        .Dispose()
                    End With
                    frCF = Nothing
                End If
                .Dispose()
            End With
            frG = Nothing
        End If
    End Sub

    Private Sub Fill()
        ' The rows are cleared before the period is validated, so an invalid period leaves an
        ' empty grid instead of rows from the previous period.
        dt.Rows.Clear()

        'Sólo si el período es correcto
        If Not PeriodoOk(txtPeriodo.Text) Then Exit Sub

        Dim anio As Short = GetAnioPeriodo(txtPeriodo.Text)
        Dim mes As Short = GetMesPeriodo(txtPeriodo.Text)

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' Year and month are already validated and typed as Short, so they are concatenated
            ' directly into the filter.
            Using da As New SqlDataAdapter(SQL & " WHERE ANIO = " & anio & " AND MES = " & mes, cn)
                dt.Rows.Clear()
                da.Fill(dt)
                ' Reassigning the same table keeps the grid bound to it and re-applies the NOMBRE
                ' sort to the reloaded rows.
                bs.DataSource = dt
            End Using
        End Using
    End Sub
End Class
