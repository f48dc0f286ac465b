' Handles the form's add and delete buttons for monthly concept values of the legajo and concept
' code typed on the form, plus the concept search button. Each add handler checks the add
' permission and ValidaDatos and opens a modal entry dialog seeded with legajo and codigo. When
' the dialog is not cancelled, the handler writes one row per month from the dialog's Desde period
' through its Hasta period, both to the database and to the in-memory DataTable of the matching
' tab. Each delete handler checks the delete permission and ValidaDatos and asks for confirmation.
' It then removes every selected grid row from the database and from its DataTable, keyed by the
' row's yyyy/MM period. Both paths end by refreshing the tab caption count and the totals.
Imports BrimeLin
Imports QuaneVan
Imports Microsoft.Reporting.WinForms
Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmLegajosConceptosMensualesPorLegajo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds an include/exclude flag for every month of a Desde–Hasta range chosen in the Incluir
    ''' dialog.
    ''' </summary>
    Private Sub cmdNuevoIncluir_Click(sender As Object, e As EventArgs) Handles cmdNuevoIncluir.Click

        ' Both guards run before the dialog is shown, so a denied permission or invalid form data
        ' exits without opening it.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then Exit Sub

        If Not ValidaDatos() Then Exit Sub

        ' The With block works on the default instance of the dialog form, which is closed and
        ' disposed at the end, so the next click gets a fresh instance with empty fields.
        With frmLegajosConceptosMensualesPorLegajoIncluir

            ' These parses run outside the Try below, so they rely on ValidaDatos having accepted
            ' the legajo and code text.
            .legajo = Long.Parse(Me.txtLegajo.Text)
            .codigo = Integer.Parse(Me.txtCodigo.Text)

            .ShowDialog()

            If Not .cancelado Then

                Try
                    ' Captured once so that every month in this batch gets the same f_alta, both
                    ' in the database and in the grid rows.
                    Dim hoy As DateTime = DateTime.Now

                    Dim anioDesde As Int16 = GetAnioPeriodo(.txtDesde.Text)
                    Dim mesDesde As Int16 = GetMesPeriodo(.txtDesde.Text)
                    Dim anioHasta As Int16 = GetAnioPeriodo(.txtHasta.Text)
                    Dim mesHasta As Int16 = GetMesPeriodo(.txtHasta.Text)

                    ' DateDiff counts month boundaries between the first days of the two periods,
                    ' and the +1 makes the range inclusive. Example: Desde is November of one year
                    ' and Hasta is February of the next, so DateDiff gives 3 and cantMeses is 4.
                    ' When Desde equals Hasta the count is 1. When Hasta is earlier, the count is
                    ' zero or negative and the loop never runs.
                    Dim cantMeses As Integer = DateDiff(DateInterval.Month, DateSerial(anioDesde, mesDesde, 1), DateSerial(anioHasta, mesHasta, 1), Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) + 1

                    For i As Integer = 1 To cantMeses

                        ' DateSerial normalises an overflowing month. With mesDesde 11 and i = 3,
                        ' the month 13 becomes January of the following year, so anio rolls over
                        ' correctly.
                        Dim anio As Int16 = Year(DateSerial(anioDesde, mesDesde + i - 1, 1))
                        Dim mes As Int16 = Month(DateSerial(anioDesde, mesDesde + i - 1, 1))

                        ' The database insert comes before the grid row, so a failing insert adds
                        ' no row for that month. Months already written earlier in the loop stay
                        ' in both the database and dtIncluir. SelectedIndex 1 maps to True and any
                        ' other index maps to False.
                        Call oLEGAJOS_CONCEPTOS_MENSUALES_INCLUIR.INSERT_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR(Long.Parse(Me.txtLegajo.Text), anio, mes, Integer.Parse(Me.txtCodigo.Text), IIf(.txtIncluir.SelectedIndex = 1, True, False), .txtComentarios.Text, hoy)

                        Dim nR As DataRow = dtIncluir.NewRow()
                        ' The yyyy/MM text is the same key the position lookup below uses, and the
                        ' delete handlers split this same period text back into year and month.
                        nR("periodo") = Format(DateSerial(anio, mes, 1), "yyyy/MM")
                        ' The description is fetched again for every month of the range, which
                        ' means one call per inserted row.
                        nR("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(Me.txtCodigo.Text))
                        nR("incluir") = CBool(IIf(.txtIncluir.SelectedIndex = 1, True, False))
                        nR("comentarios") = .txtComentarios.Text
                        nR("f_alta") = hoy
                        ' New rows have no modification date, so f_modi starts as DBNull.
                        nR("f_modi") = DBNull.Value

                        dtIncluir.Rows.Add(nR)

                    Next

                    ' The binding source moves to the first month of the new range. The property
                    ' lookup ignores case, so PERIODO matches the periodo column. Find returns -1
                    ' when no row matches.
                    bsIncluir.Position = bsIncluir.Find("PERIODO", Format(DateSerial(anioDesde, mesDesde, 1), "yyyy/MM"))
                    ' The tab caption shows the table's total row count after the new months are
                    ' added.
                    TabControl1.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"

                    Call MuestraTotalesIncluir()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    ' Any failure inside the loop lands here and stops the remaining months. The
                    ' months that were written before the failure are kept.
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            ' Close and Dispose run whether or not the dialog was cancelled.
            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Same flow as cmdNuevoIncluir, but stores a decimal quantity for each month of the range.
    ''' </summary>
    Private Sub cmdNuevoCantidad_Click(sender As Object, e As EventArgs) Handles cmdNuevoCantidad.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then Exit Sub

        If Not ValidaDatos() Then Exit Sub

        With frmLegajosConceptosMensualesPorLegajoCantidad

            .legajo = Long.Parse(Me.txtLegajo.Text)
            .codigo = Integer.Parse(Me.txtCodigo.Text)

            .ShowDialog()

            If Not .cancelado Then

                Try
                    Dim hoy As DateTime = DateTime.Now

                    Dim anioDesde As Int16 = GetAnioPeriodo(.txtDesde.Text)
                    Dim mesDesde As Int16 = GetMesPeriodo(.txtDesde.Text)
                    Dim anioHasta As Int16 = GetAnioPeriodo(.txtHasta.Text)
                    Dim mesHasta As Int16 = GetMesPeriodo(.txtHasta.Text)

                    ' Inclusive month count, as in cmdNuevoIncluir: a Desde that equals Hasta
                    ' gives one month, and a reversed range gives none.
                    Dim cantMeses As Integer = DateDiff(DateInterval.Month, DateSerial(anioDesde, mesDesde, 1), DateSerial(anioHasta, mesHasta, 1), Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) + 1

                    For i As Integer = 1 To cantMeses

                        Dim anio As Int16 = Year(DateSerial(anioDesde, mesDesde + i - 1, 1))
                        Dim mes As Int16 = Month(DateSerial(anioDesde, mesDesde + i - 1, 1))

                        ' Here the row is created before the insert, but it is only added to
                        ' dtCantidad after the insert succeeds.
                        Dim nR As DataRow = dtCantidad.NewRow()

                        ' Decimal.Parse uses the current culture. If the quantity text does not
                        ' parse, the exception is raised on the first month, before anything is
                        ' written.
                        Call oLEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD.INSERT_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD(Long.Parse(Me.txtLegajo.Text), anio, mes, Integer.Parse(Me.txtCodigo.Text), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text, hoy)

                        nR("periodo") = Format(DateSerial(anio, mes, 1), "yyyy/MM")
                        nR("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(Me.txtCodigo.Text))
                        nR("cantidad") = Decimal.Parse(.txtCantidad.Text)
                        nR("comentarios") = .txtComentarios.Text
                        nR("f_alta") = hoy
                        nR("f_modi") = DBNull.Value

                        dtCantidad.Rows.Add(nR)

                    Next

                    ' Selects the first month of the new range, using the same yyyy/MM text that
                    ' was written into periodo.
                    bsCantidad.Position = bsCantidad.Find("PERIODO", Format(DateSerial(anioDesde, mesDesde, 1), "yyyy/MM"))
                    TabControl1.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"

                    Call MuestraTotalesCantidad()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            ' Disposing the default instance clears the dialog for the next use, whether or not it
            ' was cancelled.
            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Same flow as cmdNuevoIncluir, but stores a decimal amount for each month of the range.
    ''' </summary>
    Private Sub cmdNuevoMonto_Click(sender As Object, e As EventArgs) Handles cmdNuevoMonto.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then Exit Sub

        If Not ValidaDatos() Then Exit Sub

        With frmLegajosConceptosMensualesPorLegajoMonto

            .legajo = Long.Parse(Me.txtLegajo.Text)
            .codigo = Integer.Parse(Me.txtCodigo.Text)

            .ShowDialog()

            If Not .cancelado Then

                Try
                    Dim hoy As DateTime = DateTime.Now

                    Dim anioDesde As Int16 = GetAnioPeriodo(.txtDesde.Text)
                    Dim mesDesde As Int16 = GetMesPeriodo(.txtDesde.Text)
                    Dim anioHasta As Int16 = GetAnioPeriodo(.txtHasta.Text)
                    Dim mesHasta As Int16 = GetMesPeriodo(.txtHasta.Text)

                    ' The inclusive month count here matches the other add handlers.
                    Dim cantMeses As Integer = DateDiff(DateInterval.Month, DateSerial(anioDesde, mesDesde, 1), DateSerial(anioHasta, mesHasta, 1), Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) + 1

                    For i As Integer = 1 To cantMeses

                        Dim anio As Int16 = Year(DateSerial(anioDesde, mesDesde + i - 1, 1))
                        Dim mes As Int16 = Month(DateSerial(anioDesde, mesDesde + i - 1, 1))

                        ' If the amount text does not parse, the exception is raised on the first
                        ' month, before any insert. A failure on a later month leaves the earlier
                        ' months written.
                        Call oLEGAJOS_CONCEPTOS_MENSUALES_MONTO.INSERT_LEGAJOS_CONCEPTOS_MENSUALES_MONTO(Long.Parse(Me.txtLegajo.Text), anio, mes, Integer.Parse(Me.txtCodigo.Text), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text, hoy)

                        Dim nR As DataRow = dtMonto.NewRow()
                        nR("periodo") = Format(DateSerial(anio, mes, 1), "yyyy/MM")
                        nR("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(Me.txtCodigo.Text))
                        ' The amount is parsed a second time for the grid row. It yields the value
                        ' that was just inserted, because the text has not changed.
                        nR("monto") = Decimal.Parse(.txtMonto.Text)
                        nR("comentarios") = .txtComentarios.Text
                        nR("f_alta") = hoy
                        nR("f_modi") = DBNull.Value

                        dtMonto.Rows.Add(nR)

                    Next

                    ' Positions the grid on the first month of the range, or returns -1 when no
                    ' row matches.
                    bsMonto.Position = bsMonto.Find("PERIODO", Format(DateSerial(anioDesde, mesDesde, 1), "yyyy/MM"))
                    TabControl1.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"

                    Call MuestraTotalesMonto()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Same flow as cmdNuevoIncluir, but stores a valid/invalid flag for each month of the range.
    ''' </summary>
    Private Sub cmdNuevoValido_Click(sender As Object, e As EventArgs) Handles cmdNuevoValido.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then Exit Sub

        If Not ValidaDatos() Then Exit Sub

        With frmLegajosConceptosMensualesPorLegajoValido

            .legajo = Long.Parse(Me.txtLegajo.Text)
            .codigo = Integer.Parse(Me.txtCodigo.Text)

            .ShowDialog()

            If Not .cancelado Then

                Try
                    Dim hoy As DateTime = DateTime.Now

                    Dim anioDesde As Int16 = GetAnioPeriodo(.txtDesde.Text)
                    Dim mesDesde As Int16 = GetMesPeriodo(.txtDesde.Text)
                    Dim anioHasta As Int16 = GetAnioPeriodo(.txtHasta.Text)
                    Dim mesHasta As Int16 = GetMesPeriodo(.txtHasta.Text)

                    Dim cantMeses As Integer = DateDiff(DateInterval.Month, DateSerial(anioDesde, mesDesde, 1), DateSerial(anioHasta, mesHasta, 1), Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) + 1

                    For i As Integer = 1 To cantMeses

                        Dim anio As Int16 = Year(DateSerial(anioDesde, mesDesde + i - 1, 1))
                        Dim mes As Int16 = Month(DateSerial(anioDesde, mesDesde + i - 1, 1))

                        ' SelectedIndex 1 in txtValido is stored as True, and every other index,
                        ' including no selection, is stored as False.
                        Call oLEGAJOS_CONCEPTOS_MENSUALES_VALIDO.INSERT_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO(Long.Parse(Me.txtLegajo.Text), anio, mes, Integer.Parse(Me.txtCodigo.Text), IIf(.txtValido.SelectedIndex = 1, True, False), .txtComentarios.Text, hoy)

                        Dim nR As DataRow = dtValido.NewRow()
                        nR("periodo") = Format(DateSerial(anio, mes, 1), "yyyy/MM")
                        nR("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(Me.txtCodigo.Text))
                        ' CBool turns the Object that IIf returns into a Boolean for the valido
                        ' column.
                        nR("valido") = CBool(IIf(.txtValido.SelectedIndex = 1, True, False))
                        nR("comentarios") = .txtComentarios.Text
                        nR("f_alta") = hoy
                        nR("f_modi") = DBNull.Value

                        dtValido.Rows.Add(nR)

                    Next

                    bsValido.Position = bsValido.Find("PERIODO", Format(DateSerial(anioDesde, mesDesde, 1), "yyyy/MM"))
                    ' The caption count includes the rows that were already in dtValido before
                    ' this batch.
                    TabControl1.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"

                    Call MuestraTotalesValido()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Fills the concept code and description from a search dialog. No permission check runs,
    ''' because nothing is written here.
    ''' </summary>
    Private Sub cmdBuscarConcepto_Click(sender As Object, e As EventArgs) Handles cmdBuscarConcepto.Click

        With frmBuscarConceptos1

            .ShowDialog()

            If Not .cancelado Then

                Me.txtCodigo.Text = .codigo.ToString
                ' The description is read through oCONCEPTOS rather than from the dialog, so it
                ' matches what the add handlers put into their rows.
                Me.txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(.codigo)

                Me.txtCodigo.Focus()
                ' After focusing the code box, the simulated TAB moves focus on as if the user had
                ' tabbed out of that field.
                Call SendKeys.Send("{TAB}")

            End If

            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Deletes the selected Precio rows of this legajo and concept, one database delete per
    ''' selected period.
    ''' </summary>
    Private Sub cmdBorrarPrecio_Click(sender As Object, e As EventArgs) Handles cmdBorrarPrecio.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then Exit Sub

        If Not ValidaDatos() Then Exit Sub

        ' An empty selection is rejected before confirmation. The confirmation defaults to No
        ' (Button2), so pressing Enter cancels.
        If Me.dgPrecio.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            If MessageBox.Show("Está seguro que desea eliminar " & Me.dgPrecio.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        ' Remembers the current row index so the cursor can be restored near the same place after
        ' the rows are removed.
        Dim fila As Integer = Me.dgPrecio.CurrentRow.Index

        Try

            For Each r As DataGridViewRow In Me.dgPrecio.SelectedRows

                ' The period cell's text is split back into year and month to build the delete key
                ' along with the legajo and concept code.
                Call oLEGAJOS_CONCEPTOS_MENSUALES_PRECIO.DELETE_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO(Long.Parse(Me.txtLegajo.Text), GetAnioPeriodo(r.Cells("dgcPrecioPeriodo").Value.ToString()), GetMesPeriodo(r.Cells("dgcPrecioPeriodo").Value.ToString()), Integer.Parse(Me.txtCodigo.Text))
                ' Rows.Find looks the period text up by the DataTable's primary key. The row is
                ' removed only after its database delete succeeds.
                dtPrecio.Rows.Remove(dtPrecio.Rows.Find(r.Cells("dgcPrecioPeriodo").Value.ToString()))

            Next

            ' If a row still exists at the old index, it becomes current. Otherwise the last row
            ' does. Example: with 10 rows and row 8 current, deleting 3 leaves 7 rows, so row 6
            ' becomes current. An emptied grid gets no current cell.
            If Me.dgPrecio.Rows.Count - 1 >= fila Then
                Me.dgPrecio.CurrentCell = Me.dgPrecio.Rows(fila).Cells(0)
            Else
                If Me.dgPrecio.Rows.Count > 0 Then
                    Me.dgPrecio.CurrentCell = Me.dgPrecio.Rows(Me.dgPrecio.Rows.Count - 1).Cells(0)
                End If
            End If

            ' When the table is empty, the count is dropped from the caption instead of showing
            ' zero.
            If dtPrecio.Rows.Count > 0 Then
                TabControl1.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPagePrecio").Text = "Precio"
            End If

            Call MuestraTotalesPrecio()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' A failure partway through leaves the earlier selected rows already deleted from both
            ' the database and dtPrecio.
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as cmdBorrarPrecio, applied to the Importe grid and its table.
    ''' </summary>
    Private Sub cmdBorrarImporte_Click(sender As Object, e As EventArgs) Handles cmdBorrarImporte.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then Exit Sub

        If Not ValidaDatos() Then Exit Sub

        If Me.dgImporte.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            If MessageBox.Show("Está seguro que desea eliminar " & Me.dgImporte.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        ' Saved before any removal, so that the position restore below can compare it with the
        ' shrunken row count.
        Dim fila As Integer = Me.dgImporte.CurrentRow.Index

        Try

            For Each r As DataGridViewRow In Me.dgImporte.SelectedRows

                ' Each selected row is deleted by legajo, year, month and concept code, with year
                ' and month taken from its period cell.
                Call oLEGAJOS_CONCEPTOS_MENSUALES_IMPORTE.DELETE_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE(Long.Parse(Me.txtLegajo.Text), GetAnioPeriodo(r.Cells("dgcImportePeriodo").Value.ToString()), GetMesPeriodo(r.Cells("dgcImportePeriodo").Value.ToString()), Integer.Parse(Me.txtCodigo.Text))
                dtImporte.Rows.Remove(dtImporte.Rows.Find(r.Cells("dgcImportePeriodo").Value.ToString()))

            Next

            ' Restores the current cell to the same index, or falls back to the last row when the
            ' old index is now out of range.
            If Me.dgImporte.Rows.Count - 1 >= fila Then
                Me.dgImporte.CurrentCell = Me.dgImporte.Rows(fila).Cells(0)
            Else
                If Me.dgImporte.Rows.Count > 0 Then
                    Me.dgImporte.CurrentCell = Me.dgImporte.Rows(Me.dgImporte.Rows.Count - 1).Cells(0)
                End If
            End If

            ' The caption shows the remaining count, or just "Importe" once no rows remain.
            If dtImporte.Rows.Count > 0 Then
                TabControl1.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPageImporte").Text = "Importe"
            End If

            Call MuestraTotalesImporte()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as cmdBorrarPrecio, applied to the Porcentaje grid and its table.
    ''' </summary>
    Private Sub cmdBorrarPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdBorrarPorcentaje.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then Exit Sub

        If Not ValidaDatos() Then Exit Sub

        If Me.dgPorcentaje.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            If MessageBox.Show("Está seguro que desea eliminar " & Me.dgPorcentaje.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        ' Index of the current row before deletion, used to place the cursor afterwards.
        Dim fila As Integer = Me.dgPorcentaje.CurrentRow.Index

        Try

            For Each r As DataGridViewRow In Me.dgPorcentaje.SelectedRows

                ' The database delete comes first, so a failing delete leaves that period's row in
                ' dtPorcentaje.
                Call oLEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE.DELETE_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE(Long.Parse(Me.txtLegajo.Text), GetAnioPeriodo(r.Cells("dgcPorcentajePeriodo").Value.ToString()), GetMesPeriodo(r.Cells("dgcPorcentajePeriodo").Value.ToString()), Integer.Parse(Me.txtCodigo.Text))
                dtPorcentaje.Rows.Remove(dtPorcentaje.Rows.Find(r.Cells("dgcPorcentajePeriodo").Value.ToString()))

            Next

            ' If the old index is past the end, the last remaining row becomes current. Nothing is
            ' selected when the grid is empty.
            If Me.dgPorcentaje.Rows.Count - 1 >= fila Then
                Me.dgPorcentaje.CurrentCell = Me.dgPorcentaje.Rows(fila).Cells(0)
            Else
                If Me.dgPorcentaje.Rows.Count > 0 Then
                    Me.dgPorcentaje.CurrentCell = Me.dgPorcentaje.Rows(Me.dgPorcentaje.Rows.Count - 1).Cells(0)
                End If
            End If

            If dtPorcentaje.Rows.Count > 0 Then
                TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
            End If

            ' Totals are recomputed only after every selected row has been removed.
            Call MuestraTotalesPorcentaje()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
