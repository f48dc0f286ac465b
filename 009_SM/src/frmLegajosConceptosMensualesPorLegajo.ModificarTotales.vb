' Lets a user change one kind of monthly value (precio, monto, porcentaje, incluir or valido) for
' the legajo and concept code on this form, over the months selected in the matching grid, and
' keeps the on-screen totals and an importe report in step. Each modify handler checks
' permissions, ValidaDatos and the grid selection, then fills a modal dialog whose period range
' comes from PeriodoExtremo. When the dialog is not cancelled, it walks every month between the
' two ends and skips months that PeriodoSeleccionado reports as unselected. Each remaining month
' is written through its data object and mirrored into the form's DataTable. The matching
' MuestraTotales method then recomputes that grid's total and row count from the DataTable.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmLegajosConceptosMensualesPorLegajo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bulk price change for the selected months of dgPrecio. The other four modify handlers repeat
    ''' these steps with their own grid, dialog, data object, DataTable and column.
    ''' </summary>
    Private Sub cmdModificarPrecio_Click(sender As Object, e As EventArgs) Handles cmdModificarPrecio.Click

        ' Checks run in order: modify permission, then ValidaDatos, then a non-empty grid
        ' selection. The selection check matters because PeriodoExtremo returns Nothing when no
        ' row is selected.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") = False Then Return
        If ValidaDatos() = False Then Return
        If IsNothing(dgPrecio.CurrentRow) = True OrElse dgPrecio.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' The dialog is reached through its default form instance and is disposed at the end, so a
        ' later click gets a fresh instance. That is why every field it reads is set here before
        ' ShowDialog.
        With frmLegajosConceptosMensualesPorLegajoPrecio
            .legajo = Long.Parse(txtLegajo.Text)
            .codigo = Integer.Parse(txtCodigo.Text)
            ' The range goes from the earliest to the latest selected period, whatever the
            ' selection order. Only the selected months inside it are written.
            .txtDesde.Text = PeriodoExtremo(dgPrecio, "dgcPrecioPeriodo", False)
            .txtHasta.Text = PeriodoExtremo(dgPrecio, "dgcPrecioPeriodo", True)
            ' The new price starts at zero rather than at the current row's value, unlike the
            ' monto dialog.
            .txtPrecio.Text = Format(0, "#,##0.00")
            .txtComentarios.Text = ""
            ' Both range boxes are locked so the dialog cannot change which months are touched;
            ' the loop below still reads them back as the range.
            .txtDesde.Enabled = False
            .txtHasta.Enabled = False
            .ShowDialog()

            ' cancelado is read after the modal dialog returns; on cancel the dialog is closed and
            ' disposed and nothing is written.
            If .cancelado = True Then
                .Close()
                .Dispose()

                Return
            End If

            ' A single timestamp is taken before the loop so every month updated in this pass gets
            ' the same f_modi in the database and in dtPrecio.
            Dim fecha As DateTime = DateTime.Now

            Try
                Dim desdeAnio As Int16 = GetAnioPeriodo(.txtDesde.Text)
                Dim desdeMes As Int16 = GetMesPeriodo(.txtDesde.Text)
                Dim hastaAnio As Int16 = GetAnioPeriodo(.txtHasta.Text)
                Dim hastaMes As Int16 = GetMesPeriodo(.txtHasta.Text)
                ' Inclusive month count between the two ends. For example, from month 11 of one
                ' year to month 2 of the next, DateDiff gives 3 and masMeses is 4.
                Dim masMeses As Integer = CInt(DateDiff(DateInterval.Month, DateSerial(desdeAnio, desdeMes, 1), DateSerial(hastaAnio, hastaMes, 1)) + 1)

                For x As Integer = 1 To masMeses
                    ' DateSerial rolls a month past 12 into the next year. With desdeMes 11 and x
                    ' 4 it is called with month 14 and yields month 2 of the following year, so
                    ' anio and mes stay a valid pair.
                    Dim anio As Int16 = DateSerial(desdeAnio, desdeMes + x - 1, 1).Year
                    Dim mes As Int16 = DateSerial(desdeAnio, desdeMes + x - 1, 1).Month
                    ' PeriodoSeleccionado rescans the grid's selected rows for every month, so the
                    ' work grows with range length times selection size.
                    If Not PeriodoSeleccionado(dgPrecio, "dgcPrecioPeriodo", anio, mes) Then Continue For
                    ' Each month is written to the database before its DataTable row is updated.
                    ' An exception stops the loop and goes to the Catch, leaving months already
                    ' processed as written.
                    oLEGAJOS_CONCEPTOS_MENSUALES_PRECIO.UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO(Long.Parse(txtLegajo.Text), anio, mes, Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text, fecha)

                    ' The row is located by primary key, built as the month's yyyy/MM text; this
                    ' depends on dtPrecio's key column holding periods in that same format.
                    Dim row As DataRow = dtPrecio.Rows.Find(Format(DateSerial(anio, mes, 1), "yyyy/MM"))
                    ' The concept description is fetched again for each month and copied into the
                    ' row along with the new values, so the grid shows what was saved without
                    ' reloading.
                    row.Item("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
                    row.Item("precio") = Decimal.Parse(.txtPrecio.Text)
                    row.Item("comentarios") = .txtComentarios.Text
                    row.Item("f_modi") = fecha
                Next

                ' Totals are recomputed over all rows of dtPrecio, not just the changed ones.
                MuestraTotalesPrecio()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Reached both after success and after a reported error, so the dialog is released in
            ' either case.
            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Same flow as the price change, applied to dgMonto, dtMonto and the monto column.
    ''' </summary>
    Private Sub cmdModificarMonto_Click(sender As Object, e As EventArgs) Handles cmdModificarMonto.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") = False Then Return
        If ValidaDatos() = False Then Return
        If IsNothing(dgMonto.CurrentRow) = True OrElse dgMonto.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        With frmLegajosConceptosMensualesPorLegajoMonto
            .legajo = Long.Parse(txtLegajo.Text)
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtDesde.Text = PeriodoExtremo(dgMonto, "dgcMontoPeriodo", False)
            .txtHasta.Text = PeriodoExtremo(dgMonto, "dgcMontoPeriodo", True)
            ' Unlike price and percentage, the amount is prefilled from the grid's current row,
            ' which may be any of the selected rows, not necessarily the earliest or latest
            ' period.
            .txtMonto.Text = Format(dgMonto.CurrentRow.Cells("dgcMontoMonto").Value, "#,##0.00")
            .txtComentarios.Text = ""
            .txtDesde.Enabled = False
            .txtHasta.Enabled = False
            .ShowDialog()

            If .cancelado = True Then
                .Close()
                .Dispose()

                Return
            End If

            Try
                ' Here the timestamp is taken inside the Try; it is still one value shared by all
                ' months in the pass.
                Dim fecha As DateTime = DateTime.Now

                Dim desdeAnio As Int16 = GetAnioPeriodo(.txtDesde.Text)
                Dim desdeMes As Int16 = GetMesPeriodo(.txtDesde.Text)
                Dim hastaAnio As Int16 = GetAnioPeriodo(.txtHasta.Text)
                Dim hastaMes As Int16 = GetMesPeriodo(.txtHasta.Text)
                Dim masMeses As Integer = CInt(DateDiff(DateInterval.Month, DateSerial(desdeAnio, desdeMes, 1), DateSerial(hastaAnio, hastaMes, 1)) + 1)

                For x As Integer = 1 To masMeses
                    Dim anio As Int16 = DateSerial(desdeAnio, desdeMes + x - 1, 1).Year
                    Dim mes As Int16 = DateSerial(desdeAnio, desdeMes + x - 1, 1).Month
                    If Not PeriodoSeleccionado(dgMonto, "dgcMontoPeriodo", anio, mes) Then Continue For
                    ' Arguments are evaluated before the call, so if the dialog's amount text does
                    ' not parse, the exception comes before the first write and nothing is saved.
                    oLEGAJOS_CONCEPTOS_MENSUALES_MONTO.UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_MONTO(Long.Parse(txtLegajo.Text), anio, mes, Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text, fecha)

                    Dim row As DataRow = dtMonto.Rows.Find(Format(DateSerial(anio, mes, 1), "yyyy/MM"))
                    row.Item("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
                    row.Item("monto") = Decimal.Parse(.txtMonto.Text)
                    row.Item("comentarios") = .txtComentarios.Text
                    row.Item("f_modi") = fecha
                Next

                MuestraTotalesMonto()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Percentage variant on dgPorcentaje, dtPorcentaje and the porcentaje column; the dialog
    ''' starts at zero like the price one.
    ''' </summary>
    Private Sub cmdModificarPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdModificarPorcentaje.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") = False Then Return
        If ValidaDatos() = False Then Return
        If IsNothing(dgPorcentaje.CurrentRow) = True OrElse dgPorcentaje.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        With frmLegajosConceptosMensualesPorLegajoPorcentaje
            .legajo = Long.Parse(txtLegajo.Text)
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtDesde.Text = PeriodoExtremo(dgPorcentaje, "dgcPorcentajePeriodo", False)
            .txtHasta.Text = PeriodoExtremo(dgPorcentaje, "dgcPorcentajePeriodo", True)
            .txtPorcentaje.Text = Format(0, "#,##0.00")
            .txtComentarios.Text = ""
            .txtDesde.Enabled = False
            .txtHasta.Enabled = False
            .ShowDialog()

            If .cancelado = True Then
                .Close()
                .Dispose()

                Return
            End If

            Dim fecha As DateTime = DateTime.Now

            Try
                Dim desdeAnio As Int16 = GetAnioPeriodo(.txtDesde.Text)
                Dim desdeMes As Int16 = GetMesPeriodo(.txtDesde.Text)
                Dim hastaAnio As Int16 = GetAnioPeriodo(.txtHasta.Text)
                Dim hastaMes As Int16 = GetMesPeriodo(.txtHasta.Text)
                Dim masMeses As Integer = CInt(DateDiff(DateInterval.Month, DateSerial(desdeAnio, desdeMes, 1), DateSerial(hastaAnio, hastaMes, 1)) + 1)

                For x As Integer = 1 To masMeses
                    Dim anio As Int16 = DateSerial(desdeAnio, desdeMes + x - 1, 1).Year
                    Dim mes As Int16 = DateSerial(desdeAnio, desdeMes + x - 1, 1).Month
                    If Not PeriodoSeleccionado(dgPorcentaje, "dgcPorcentajePeriodo", anio, mes) Then Continue For
                    oLEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE.UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE(Long.Parse(txtLegajo.Text), anio, mes, Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtPorcentaje.Text), .txtComentarios.Text, fecha)

                    Dim row As DataRow = dtPorcentaje.Rows.Find(Format(DateSerial(anio, mes, 1), "yyyy/MM"))
                    row.Item("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
                    row.Item("porcentaje") = Decimal.Parse(.txtPorcentaje.Text)
                    row.Item("comentarios") = .txtComentarios.Text
                    row.Item("f_modi") = fecha
                Next

                ' The percentage total is a plain sum of every row's porcentaje, shown with two
                ' decimals.
                MuestraTotalesPorcentaje()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Include-flag variant: it writes a Boolean instead of a number, so its totals only show a row
    ''' count.
    ''' </summary>
    Private Sub cmdModificarIncluir_Click(sender As Object, e As EventArgs) Handles cmdModificarIncluir.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") = False Then Return
        If ValidaDatos() = False Then Return
        If IsNothing(dgIncluir.CurrentRow) = True OrElse dgIncluir.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        With frmLegajosConceptosMensualesPorLegajoIncluir
            .legajo = Long.Parse(txtLegajo.Text)
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtDesde.Text = PeriodoExtremo(dgIncluir, "dgcIncluirPeriodo", False)
            .txtHasta.Text = PeriodoExtremo(dgIncluir, "dgcIncluirPeriodo", True)
            ' No choice is preselected; if SelectedIndex is left at -1, the flag is stored as
            ' False below.
            .txtIncluir.SelectedIndex = -1
            .txtComentarios.Text = ""
            .txtDesde.Enabled = False
            .txtHasta.Enabled = False
            .ShowDialog()

            If .cancelado = True Then
                .Close()
                .Dispose()

                Return
            End If

            Dim fecha As DateTime = DateTime.Now

            Try
                Dim desdeAnio As Int16 = GetAnioPeriodo(.txtDesde.Text)
                Dim desdeMes As Int16 = GetMesPeriodo(.txtDesde.Text)
                Dim hastaAnio As Int16 = GetAnioPeriodo(.txtHasta.Text)
                Dim hastaMes As Int16 = GetMesPeriodo(.txtHasta.Text)
                Dim masMeses As Integer = CInt(DateDiff(DateInterval.Month, DateSerial(desdeAnio, desdeMes, 1), DateSerial(hastaAnio, hastaMes, 1)) + 1)

                For x As Integer = 1 To masMeses
                    Dim anio As Int16 = DateSerial(desdeAnio, desdeMes + x - 1, 1).Year
                    Dim mes As Int16 = DateSerial(desdeAnio, desdeMes + x - 1, 1).Month
                    If Not PeriodoSeleccionado(dgIncluir, "dgcIncluirPeriodo", anio, mes) Then Continue For
                    ' Only SelectedIndex 1 means True; index 0 or no choice (-1) both store False.
                    ' The same expression feeds the database and the DataTable, so they agree.
                    oLEGAJOS_CONCEPTOS_MENSUALES_INCLUIR.UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR(Long.Parse(txtLegajo.Text), anio, mes, Integer.Parse(txtCodigo.Text), CBool(IIf(.txtIncluir.SelectedIndex = 1, True, False)), .txtComentarios.Text, fecha)

                    Dim row As DataRow = dtIncluir.Rows.Find(Format(DateSerial(anio, mes, 1), "yyyy/MM"))
                    row.Item("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
                    row.Item("incluir") = CBool(IIf(.txtIncluir.SelectedIndex = 1, True, False))
                    row.Item("comentarios") = .txtComentarios.Text
                    row.Item("f_modi") = fecha
                Next

                MuestraTotalesIncluir()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Valid-flag variant, identical to the include one but on dgValido, dtValido and the valido
    ''' column.
    ''' </summary>
    Private Sub cmdModificarValido_Click(sender As Object, e As EventArgs) Handles cmdModificarValido.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") = False Then Return
        If ValidaDatos() = False Then Return
        If IsNothing(dgValido.CurrentRow) = True OrElse dgValido.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        With frmLegajosConceptosMensualesPorLegajoValido
            .legajo = Long.Parse(txtLegajo.Text)
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtDesde.Text = PeriodoExtremo(dgValido, "dgcValidoPeriodo", False)
            .txtHasta.Text = PeriodoExtremo(dgValido, "dgcValidoPeriodo", True)
            .txtValido.SelectedIndex = -1
            .txtComentarios.Text = ""
            .txtDesde.Enabled = False
            .txtHasta.Enabled = False
            .ShowDialog()

            If .cancelado = True Then
                .Close()
                .Dispose()

                Return
            End If

            Dim fecha As DateTime = DateTime.Now

            Try
                Dim desdeAnio As Int16 = GetAnioPeriodo(.txtDesde.Text)
                Dim desdeMes As Int16 = GetMesPeriodo(.txtDesde.Text)
                Dim hastaAnio As Int16 = GetAnioPeriodo(.txtHasta.Text)
                Dim hastaMes As Int16 = GetMesPeriodo(.txtHasta.Text)
                Dim masMeses As Integer = CInt(DateDiff(DateInterval.Month, DateSerial(desdeAnio, desdeMes, 1), DateSerial(hastaAnio, hastaMes, 1)) + 1)

                For x As Integer = 1 To masMeses
                    Dim anio As Int16 = DateSerial(desdeAnio, desdeMes + x - 1, 1).Year
                    Dim mes As Int16 = DateSerial(desdeAnio, desdeMes + x - 1, 1).Month
                    If Not PeriodoSeleccionado(dgValido, "dgcValidoPeriodo", anio, mes) Then Continue For
                    ' As with incluir, SelectedIndex 1 is True and any other index is False.
                    oLEGAJOS_CONCEPTOS_MENSUALES_VALIDO.UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO(Long.Parse(txtLegajo.Text), anio, mes, Integer.Parse(txtCodigo.Text), CBool(IIf(.txtValido.SelectedIndex = 1, True, False)), .txtComentarios.Text, fecha)

                    Dim row As DataRow = dtValido.Rows.Find(Format(DateSerial(anio, mes, 1), "yyyy/MM"))
                    row.Item("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
                    row.Item("valido") = CBool(IIf(.txtValido.SelectedIndex = 1, True, False))
                    row.Item("comentarios") = .txtComentarios.Text
                    row.Item("f_modi") = fecha
                Next

                MuestraTotalesValido()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Turns a period into one sortable integer, year times 100 plus month. For example, year Y
    ''' month 3 gives Y*100 + 3, and since months stay below 100, a later period always gives a
    ''' larger value.
    ''' </summary>
    Private Function ValorPeriodo(periodo As String) As Integer
        Return CInt(GetAnioPeriodo(periodo)) * 100 + CInt(GetMesPeriodo(periodo))
    End Function

    ''' <summary>
    ''' Returns the earliest (mayor False) or latest (mayor True) period text among the grid's
    ''' selected rows, or Nothing if none are selected.
    ''' </summary>
    Private Function PeriodoExtremo(dg As DataGridView, columna As String, mayor As Boolean) As String
        Dim res As String = Nothing
        For Each r As DataGridViewRow In dg.SelectedRows
            Dim p As String = r.Cells(columna).Value.ToString
            ' The first row seeds res. After that, with mayor True a row replaces res only when
            ' its value is larger; with mayor False it replaces res when it is not larger, so ties
            ' keep the same period value. For rows valued A < B < C in any selection order, mayor
            ' False ends on A and mayor True on C.
            If res Is Nothing OrElse (ValorPeriodo(p) > ValorPeriodo(res)) = mayor Then res = p
        Next
        Return res
    End Function

    ''' <summary>
    ''' True when a selected row's period matches anio and mes. Both sides use the year*100+month
    ''' encoding of ValorPeriodo, so a match needs equal year and month.
    ''' </summary>
    Private Function PeriodoSeleccionado(dg As DataGridView, columna As String, anio As Integer, mes As Integer) As Boolean
        For Each r As DataGridViewRow In dg.SelectedRows
            If ValorPeriodo(r.Cells(columna).Value.ToString) = anio * 100 + mes Then Return True
        Next
        Return False
    End Function

#Region "TOTALES"
    ''' <summary>
    ''' Each numeric total sums its column across every DataTable row and shows it as 0.00 without
    ''' thousands separators, next to the row count; an empty table shows 0.00 and 0.
    ''' </summary>
    Private Sub MuestraTotalesImporte()

        Dim total As Decimal = Decimal.Zero

        For Each item As DataRow In dtImporte.Rows
            ' CDec throws on a DBNull value, so these sums need every row to hold a value in the
            ' column.
            total += CDec(item.Item("importe"))
        Next

        txtImporte_total.Text = Format(total, "0.00")
        txtImporte_cantidad.Text = dtImporte.Rows.Count.ToString
    End Sub

    Private Sub MuestraTotalesPorcentaje()

        Dim total As Decimal = Decimal.Zero

        For Each item As DataRow In dtPorcentaje.Rows
            total += CDec(item.Item("porcentaje"))
        Next

        txtPorcentaje_total.Text = Format(total, "0.00")
        txtPorcentaje_cantidad.Text = dtPorcentaje.Rows.Count.ToString
    End Sub

    Private Sub MuestraTotalesPrecio()

        Dim total As Decimal = Decimal.Zero

        For Each item As DataRow In dtPrecio.Rows
            total += CDec(item.Item("precio"))
        Next

        txtPrecio_total.Text = Format(total, "0.00")
        txtPrecio_cantidad.Text = dtPrecio.Rows.Count.ToString
    End Sub

    Private Sub MuestraTotalesCantidad()

        Dim total As Decimal = Decimal.Zero

        For Each item As DataRow In dtCantidad.Rows
            total += CDec(item.Item("cantidad"))
        Next

        txtCantidad_total.Text = Format(total, "0.00")
        txtCantidad_cantidad.Text = dtCantidad.Rows.Count.ToString
    End Sub

    Private Sub MuestraTotalesMonto()

        Dim total As Decimal = Decimal.Zero

        For Each item As DataRow In dtMonto.Rows
            total += CDec(item.Item("monto"))
        Next

        txtMonto_total.Text = Format(total, "0.00")
        txtMonto_cantidad.Text = dtMonto.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' The flag tables have no meaningful sum, so only their row count is shown.
    ''' </summary>
    Private Sub MuestraTotalesValido()
        txtValido_cantidad.Text = dtValido.Rows.Count.ToString
    End Sub

    Private Sub MuestraTotalesIncluir()
        txtIncluir_cantidad.Text = dtIncluir.Rows.Count.ToString
    End Sub

    Private Sub MuestraTotalesActivo()
        txtIncluir_cantidad.Text = dtIncluir.Rows.Count.ToString
    End Sub
#End Region

    ''' <summary>
    ''' Prints the importe report for the current legajo and code, after the print permission check
    ''' and ValidaDatos.
    ''' </summary>
    Private Sub cmdImprimirImporte_Click(sender As Object, e As EventArgs) Handles cmdImprimirImporte.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") = False Then Return
        If ValidaDatos() = False Then Return

        Dim r As New crLegajosConceptosMensualesPorLegajoImporte

        ' The report's first data source connection is pointed at the configured server and
        ' sueldos database, with integrated security off and an explicit user and password. This
        ' happens before Refresh and VerifyDatabase so both run against that database.
        r.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        r.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        r.Refresh()
        r.VerifyDatabase()
        ' NOMBRE_EMPRESA comes from oORGANIZACION.SELECT_PARAMETROS_NOMBRE, and LEGAJO and CODIGO
        ' are passed as the raw text of the form fields.
        r.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        r.SetParameterValue("LEGAJO", txtLegajo.Text)
        r.SetParameterValue("CODIGO", txtCodigo.Text)

        ' The viewer is shown modelessly through its default instance, maximised and titled after
        ' this form.
        frmReportesViewer.crv.ReportSource = r
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - Importe"
        frmReportesViewer.Show()
    End Sub

End Class
