' Edits single employee rows on three tabs of the monthly-concepts-by-code form, keeps each tab's
' totals in sync with its in-memory DataTable, and prints one report per tab for the period and
' code typed on the form. The three modify handlers follow one sequence: check the modify
' permission, run ValidaDatos, fill a modal dialog from the grid's current row, and, unless the
' dialog sets cancelado, save to the database and copy the same values into the bound DataTable
' before refreshing that tab's totals. The print handlers check the print permission and
' ValidaDatos, open a Crystal report on the CONFIG_BASE_SUELDOS database, pass company name, year,
' month and code, and show it in the shared report viewer. The totals methods read only the
' DataTables, so they show whatever the edit handlers last wrote into them.
Imports CrystalDecisions.CrystalReports.Engine
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmLegajosConceptosMensualesPorCodigo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits the percentage stored for the employee selected in dgPorcentaje for the period in
    ''' txtPeriodo and the code in txtCodigo.
    ''' </summary>
    Private Sub cmdModificarPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdModificarPorcentaje.Click
        ' Permission is checked first, then ValidaDatos; if either returns False, the handler ends
        ' before any dialog is opened or anything is saved.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then Exit Sub
        If Not ValidaDatos() Then Exit Sub
        ' The dialog is used through its default form instance, so the fields set here are the
        ' ones it shows when ShowDialog runs below.
        With frmLegajosConceptosMensualesPorCodigoPorcentaje
            ' Year and month are split from the single period text by the shared helpers, so the
            ' dialog and the update get the same pair.
            .anio = BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text)
            .mes = BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text)
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeLegajo").Value.ToString
            ' The name is looked up again through oLEGAJOS from the legajo value instead of being
            ' copied from the grid, so the dialog shows the stored name.
            .txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(dgPorcentaje.CurrentRow.Cells("dgcPorcentajeLegajo").Value)
            ' The format keeps at least two and at most ten decimals with thousands grouping in
            ' the current culture, e.g. 12.5 shows as 12.50 and 1234.123456 as 1,234.123456.
            .txtPorcentaje.Text = Format(dgPorcentaje.CurrentRow.Cells("dgcPorcentajePorcentaje").Value, "#,##0.00########")
            .txtComentarios.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeComentarios").Value.ToString
            ' Locking the legajo and its search button keeps the key sent to the update equal to
            ' the grid row that Rows.Find looks up afterwards.
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            ' ShowDialog blocks until the dialog closes; cancelado is read only after that.
            .ShowDialog()
            If Not .cancelado Then
                ' One timestamp is taken so the database row and the local f_modi column get the
                ' same value.
                Dim _fecha = Date.Now
                Try
                    ' The database is written first and the DataTable second, so an exception
                    ' raised while updating the local row still leaves the database change in
                    ' place, and only the error message is shown.
                    oLEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE.UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE( _
                        Long.Parse(.txtLegajo.Text), _
                        .anio, _
                        .mes, _
                        Integer.Parse(txtCodigo.Text), _
                        Decimal.Parse(.txtPorcentaje.Text), _
                        .txtComentarios.Text, _
                        _fecha)
                    ' Rows.Find needs a primary key on dtPorcentaje that matches the legajo value;
                    ' the row it returns is the one shown in the grid, so the edit appears without
                    ' reloading.
                    Dim dr = dtPorcentaje.Rows.Find(dgPorcentaje.CurrentRow.Cells("dgcPorcentajeLegajo").Value)
                    dr("nombre") = .txtNombre.Text
                    dr("porcentaje") = Decimal.Parse(.txtPorcentaje.Text)
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_modi") = _fecha

                    ' Totals are recomputed from the whole table rather than adjusted by the
                    ' difference, so they stay correct however many rows were edited.
                    MuestraTotalesPorcentaje()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            ' Dispose releases the default instance, so the next access creates a fresh dialog and
            ' no cancelado or field values carry over to the next edit.
            .Close() : .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same sequence as the percentage edit, applied to the include flag in dgIncluir and
    ''' dtIncluir.
    ''' </summary>
    Private Sub cmdModificarIncluir_Click(sender As Object, e As EventArgs) Handles cmdModificarIncluir.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then Exit Sub
        If Not ValidaDatos() Then Exit Sub
        With frmLegajosConceptosMensualesPorCodigoIncluir
            .anio = BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text)
            .mes = BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text)
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgIncluir.CurrentRow.Cells("dgcIncluirLegajo").Value.ToString
            .txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(dgIncluir.CurrentRow.Cells("dgcIncluirLegajo").Value)
            ' A True flag selects list index 1 and any other value selects index 2.
            .txtIncluir.SelectedIndex = IIf(dgIncluir.CurrentRow.Cells("dgcIncluirIncluir").Value, 1, 2)
            .txtComentarios.Text = dgIncluir.CurrentRow.Cells("dgcIncluirComentarios").Value.ToString
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            .ShowDialog()
            If Not .cancelado Then
                Dim _fecha = Date.Now
                Try
                    oLEGAJOS_CONCEPTOS_MENSUALES_INCLUIR.UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR( _
                        Long.Parse(.txtLegajo.Text), _
                        .anio, _
                        .mes, _
                        Integer.Parse(txtCodigo.Text), _
                        IIf(.txtIncluir.SelectedIndex = 1, True, False), _
                        .txtComentarios.Text, _
                        _fecha)
                    Dim dr = dtIncluir.Rows.Find(dgIncluir.CurrentRow.Cells("dgcIncluirLegajo").Value)
                    dr("nombre") = .txtNombre.Text
                    ' IIf returns Object, so CBool gives the Boolean column a typed value.
                    dr("incluir") = CBool(IIf(.txtIncluir.SelectedIndex = 1, True, False))
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_modi") = _fecha

                    ' Only the row count is shown for this tab, so the edit leaves the number
                    ' unchanged.
                    MuestraTotalesIncluir()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Close() : .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same sequence as the include edit, applied to the valid flag in dgValido and dtValido.
    ''' </summary>
    Private Sub cmdModificarValido_Click(sender As Object, e As EventArgs) Handles cmdModificarValido.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then Exit Sub
        If Not ValidaDatos() Then Exit Sub
        With frmLegajosConceptosMensualesPorCodigoValido
            .anio = BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text)
            .mes = BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text)
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgValido.CurrentRow.Cells("dgcValidoLegajo").Value.ToString
            .txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(dgValido.CurrentRow.Cells("dgcValidoLegajo").Value)
            ' Index 1 for a True flag, index 2 otherwise, matching how the saved value is read
            ' back below.
            .txtValido.SelectedIndex = IIf(dgValido.CurrentRow.Cells("dgcValidoValido").Value, 1, 2)
            .txtComentarios.Text = dgValido.CurrentRow.Cells("dgcValidoComentarios").Value.ToString
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            .ShowDialog()
            If Not .cancelado Then
                Dim _fecha = Date.Now
                Try
                    oLEGAJOS_CONCEPTOS_MENSUALES_VALIDO.UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO( _
                        Long.Parse(.txtLegajo.Text), _
                        .anio, _
                        .mes, _
                        Integer.Parse(txtCodigo.Text), _
                        IIf(.txtValido.SelectedIndex = 1, True, False), _
                        .txtComentarios.Text, _
                        _fecha)
                    Dim dr = dtValido.Rows.Find(dgValido.CurrentRow.Cells("dgcValidoLegajo").Value)
                    dr("nombre") = .txtNombre.Text
                    dr("valido") = CBool(IIf(.txtValido.SelectedIndex = 1, True, False))
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_modi") = _fecha

                    MuestraTotalesValido()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Close() : .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Adds up the importe column and shows the sum and the row count; for rows of 10.50 and 20.25
    ''' it shows 30.75 and 2, and for an empty table 0.00 and 0.
    ''' </summary>
    Private Sub MuestraTotalesImporte()
        Dim _total As Decimal = 0
        For Each dr As DataRow In dtImporte.Rows
            ' CDec needs a value that can be converted in every row; the Decimal sum avoids binary
            ' rounding errors.
            _total += CDec(dr("importe"))
        Next
        ' The format has no grouping and rounds to two decimals, so 1234.5 shows as 1234.50.
        txtImporte_total.Text = Format(_total, "0.00")
        txtImporte_cantidad.Text = dtImporte.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Same sum and count as the importe totals, over the porcentaje column; after an edit it is
    ''' called again with the new value already in the table.
    ''' </summary>
    Private Sub MuestraTotalesPorcentaje()
        Dim _total As Decimal = 0
        For Each dr As DataRow In dtPorcentaje.Rows
            _total += CDec(dr("porcentaje"))
        Next
        txtPorcentaje_total.Text = Format(_total, "0.00")
        txtPorcentaje_cantidad.Text = dtPorcentaje.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Same sum and count as the importe totals, over the precio column.
    ''' </summary>
    Private Sub MuestraTotalesPrecio()
        Dim _total As Decimal = 0
        For Each dr As DataRow In dtPrecio.Rows
            _total += CDec(dr("precio"))
        Next
        txtPrecio_total.Text = Format(_total, "0.00")
        txtPrecio_cantidad.Text = dtPrecio.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Same sum and count as the importe totals, over the cantidad column.
    ''' </summary>
    Private Sub MuestraTotalesCantidad()
        Dim _total As Decimal = 0
        For Each dr As DataRow In dtCantidad.Rows
            _total += CDec(dr("cantidad"))
        Next
        txtCantidad_total.Text = Format(_total, "0.00")
        txtCantidad_cantidad.Text = dtCantidad.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Same sum and count as the importe totals, over the monto column.
    ''' </summary>
    Private Sub MuestraTotalesMonto()
        Dim _total As Decimal = 0
        For Each dr As DataRow In dtMonto.Rows
            _total += CDec(dr("monto"))
        Next
        txtMonto_total.Text = Format(_total, "0.00")
        txtMonto_cantidad.Text = dtMonto.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' The valid, include and active tabs hold flags rather than amounts, so only their row counts
    ''' are shown.
    ''' </summary>
    Private Sub MuestraTotalesValido()
        txtValido_cantidad.Text = dtValido.Rows.Count.ToString
    End Sub

    Private Sub MuestraTotalesIncluir()
        txtIncluir_cantidad.Text = dtIncluir.Rows.Count.ToString
    End Sub

    Private Sub MuestraTotalesActivo()
        txtActivo_cantidad.Text = dtActivo.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Builds the importe report for the period and code on the form and shows it in the shared
    ''' viewer; the print permission is checked, not the modify one.
    ''' </summary>
    Private Sub cmdImprimirImporte_Click(sender As Object, e As EventArgs) Handles cmdImprimirImporte.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then Exit Sub
        If Not ValidaDatos() Then Exit Sub
        Dim _r As New crLegajosConceptosMensualesPorPeriodoImporte
        ' Only the first data source connection is set; False means the report signs on with the
        ' user and password that follow instead of Windows credentials.
        _r.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, _
                                                  CONFIG_BASE_SUELDOS, False)
        _r.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        ' Refresh runs before the parameters are set, because refreshing a report clears parameter
        ' values given earlier.
        _r.Refresh()
        ' VerifyDatabase checks the report's stored tables against the database it now points to.
        _r.VerifyDatabase()
        _r.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        _r.SetParameterValue("ANIO", BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text))
        _r.SetParameterValue("MES", BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text))
        ' The code is passed as the raw text box value, while year and month come from the same
        ' period helpers used by the edit handlers.
        _r.SetParameterValue("CODIGO", txtCodigo.Text)
        ' The viewer is shown modeless, so the form stays usable while the report is open; the
        ' title suffix tells which tab it came from.
        frmReportesViewer.crv.ReportSource = _r
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - Importe"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same connection, refresh and parameter sequence as the importe report, with the percentage
    ''' report.
    ''' </summary>
    Private Sub cmdImprimirPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdImprimirPorcentaje.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then Exit Sub
        If Not ValidaDatos() Then Exit Sub
        Dim _r As New crLegajosConceptosMensualesPorPeriodoPorcentaje
        _r.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, _
                                                  CONFIG_BASE_SUELDOS, False)
        _r.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        _r.Refresh()
        _r.VerifyDatabase()
        _r.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        _r.SetParameterValue("ANIO", BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text))
        _r.SetParameterValue("MES", BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text))
        _r.SetParameterValue("CODIGO", txtCodigo.Text)
        frmReportesViewer.crv.ReportSource = _r
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - Porcentaje"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same sequence as the importe report, with the quantity report.
    ''' </summary>
    Private Sub cmdImprimirCantidad_Click(sender As Object, e As EventArgs) Handles cmdImprimirCantidad.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then Exit Sub
        If Not ValidaDatos() Then Exit Sub
        Dim _r As New crLegajosConceptosMensualesPorPeriodoCantidad
        _r.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, _
                                                  CONFIG_BASE_SUELDOS, False)
        _r.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        _r.Refresh()
        _r.VerifyDatabase()
        _r.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        _r.SetParameterValue("ANIO", BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text))
        _r.SetParameterValue("MES", BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text))
        _r.SetParameterValue("CODIGO", txtCodigo.Text)
        frmReportesViewer.crv.ReportSource = _r
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - Cantidad"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same sequence as the importe report, with the include report.
    ''' </summary>
    Private Sub cmdImprimirIncluir_Click(sender As Object, e As EventArgs) Handles cmdImprimirIncluir.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then Exit Sub
        If Not ValidaDatos() Then Exit Sub
        Dim _r As New crLegajosConceptosMensualesPorPeriodoIncluir
        _r.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, _
                                                  CONFIG_BASE_SUELDOS, False)
        _r.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        _r.Refresh()
        _r.VerifyDatabase()
        _r.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        _r.SetParameterValue("ANIO", BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text))
        _r.SetParameterValue("MES", BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text))
        _r.SetParameterValue("CODIGO", txtCodigo.Text)
        frmReportesViewer.crv.ReportSource = _r
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - Incluir"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same sequence as the importe report, with the amount report.
    ''' </summary>
    Private Sub cmdImprimirMonto_Click(sender As Object, e As EventArgs) Handles cmdImprimirMonto.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then Exit Sub
        If Not ValidaDatos() Then Exit Sub
        Dim _r As New crLegajosConceptosMensualesPorPeriodoMonto
        _r.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, _
                                                  CONFIG_BASE_SUELDOS, False)
        _r.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        _r.Refresh()
        _r.VerifyDatabase()
        _r.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        _r.SetParameterValue("ANIO", BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text))
        _r.SetParameterValue("MES", BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text))
        _r.SetParameterValue("CODIGO", txtCodigo.Text)
        frmReportesViewer.crv.ReportSource = _r
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - Monto"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Same sequence as the importe report, with the price report; parameters again come after
    ''' Refresh so they are not cleared.
    ''' </summary>
    Private Sub cmdImprimirPrecio_Click(sender As Object, e As EventArgs) Handles cmdImprimirPrecio.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then Exit Sub
        If Not ValidaDatos() Then Exit Sub
        Dim _r As New crLegajosConceptosMensualesPorPeriodoPrecio
        _r.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, _
                                                  CONFIG_BASE_SUELDOS, False)
        _r.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        _r.Refresh()
        _r.VerifyDatabase()
        _r.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        _r.SetParameterValue("ANIO", BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text))
        _r.SetParameterValue("MES", BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text))
        _r.SetParameterValue("CODIGO", txtCodigo.Text)
        frmReportesViewer.crv.ReportSource = _r
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - Precio"
        frmReportesViewer.Show()
    End Sub

End Class
