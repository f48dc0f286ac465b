' Removes and edits a legajo's monthly concept rows, which sit in per-kind grids backed by
' DataTables keyed on each grid's period column. Every delete and modify handler passes the same
' gates before it writes: a permission check, then ValidaDatos, then a check that rows are
' selected. Each handler calls the matching data object for the database first and changes the
' in-memory table afterwards. Delete handlers then reposition the grid, update the tab caption
' count and refresh the totals. The two modify handlers take one value from a modal dialog and
' apply it month by month across the selected period range, always using the legajo and concept
' code parsed from txtLegajo and txtCodigo.
Imports SM
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmLegajosConceptosMensualesPorLegajo
    Inherits System.Windows.Forms.Form



#Region "Incluir"
    ''' <summary>
    ''' Deletes every selected Incluir row with one database call and one DataTable removal per row,
    ''' then fixes the grid position, tab caption and totals. The Cantidad, Monto and Valido
    ''' handlers below follow the same steps on their own grid, table and data object.
    ''' </summary>
    Private Sub cmdBorrarIncluir_Click(sender As Object, e As EventArgs) Handles cmdBorrarIncluir.Click
        Dim r As Integer

        ' The gates run in a fixed order: permission, then ValidaDatos, then selection. Each gate
        ' exits before anything is written, so a refusal leaves both the database and the grid
        ' untouched.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") = False Then Exit Sub

        If ValidaDatos() = False Then Exit Sub

        If dgIncluir.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The prompt states how many rows will go, and Button2 makes No the default, so pressing
        ' Enter cancels. Deletes started with the Delete key pass through this same prompt.
        If MessageBox.Show("Está seguro que desea eliminar " & dgIncluir.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The current row index is saved before removal so focus can return near the same spot
        ' after the rows below it shift up.
        r = dgIncluir.CurrentRow.Index
        Try
            For Each oRow As DataGridViewRow In dgIncluir.SelectedRows
                ' GetAnioPeriodo and GetMesPeriodo split the row's period text into year and
                ' month. Together with the legajo and code from the text boxes, these four values
                ' identify the stored record to delete.
                oLEGAJOS_CONCEPTOS_MENSUALES_INCLUIR.DELETE_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR(Long.Parse(txtLegajo.Text), GetAnioPeriodo(oRow.Cells("dgcIncluirPeriodo").Value.ToString), GetMesPeriodo(oRow.Cells("dgcIncluirPeriodo").Value.ToString), Integer.Parse(txtCodigo.Text))

                ' Rows.Find looks up the DataTable row by the same period text, so the table's
                ' primary key must be that single period column. The database delete runs first,
                ' so if it throws, the row stays in the grid.
                dtIncluir.Rows.Remove(dtIncluir.Rows.Find(oRow.Cells("dgcIncluirPeriodo").Value.ToString))
            Next

            ' Restores the saved index if it still exists, otherwise moves to the last row. With
            ' 10 rows, current index 8 and three rows deleted, 7 rows remain; index 6 is below 8,
            ' so row 6 becomes current. An emptied grid gets no current cell.
            If dgIncluir.Rows.Count - 1 >= r Then
                dgIncluir.CurrentCell = dgIncluir.Rows(r).Cells(0)
            Else
                If dgIncluir.Rows.Count > 0 Then
                    dgIncluir.CurrentCell = dgIncluir.Rows(dgIncluir.Rows.Count - 1).Cells(0)
                End If
            End If

            ' The tab caption shows the remaining row count, e.g. Incluir (5), and drops the count
            ' once the table is empty.
            If dtIncluir.Rows.Count > 0 Then
                TabControl1.TabPages("TabPageIncluir").Text = "Incluir" & " (" & dtIncluir.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
            End If

            MuestraTotalesIncluir()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Cantidades"
    ''' <summary>
    ''' Same flow as the Incluir delete, applied to the Cantidad grid, its DataTable and its data
    ''' object, with MuestraTotalesCantidad refreshing the totals.
    ''' </summary>
    Private Sub cmdBorrarCantidad_Click(sender As Object, e As EventArgs) Handles cmdBorrarCantidad.Click
        Dim r As Integer

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") = False Then Exit Sub

        If ValidaDatos() = False Then Exit Sub

        If dgCantidad.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgCantidad.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        r = dgCantidad.CurrentRow.Index
        Try
            For Each oRow As DataGridViewRow In dgCantidad.SelectedRows
                oLEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD.DELETE_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD(Long.Parse(txtLegajo.Text), GetAnioPeriodo(oRow.Cells("dgcCantidadPeriodo").Value.ToString), GetMesPeriodo(oRow.Cells("dgcCantidadPeriodo").Value.ToString), Integer.Parse(txtCodigo.Text))

                dtCantidad.Rows.Remove(dtCantidad.Rows.Find(oRow.Cells("dgcCantidadPeriodo").Value.ToString))
            Next

            If dgCantidad.Rows.Count - 1 >= r Then
                dgCantidad.CurrentCell = dgCantidad.Rows(r).Cells(0)
            Else
                If dgCantidad.Rows.Count > 0 Then
                    dgCantidad.CurrentCell = dgCantidad.Rows(dgCantidad.Rows.Count - 1).Cells(0)
                End If
            End If

            If dtCantidad.Rows.Count > 0 Then
                TabControl1.TabPages("TabPageCantidad").Text = "Cantidad" & " (" & dtCantidad.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
            End If

            MuestraTotalesCantidad()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Monto"
    ''' <summary>
    ''' Same flow for Monto; the Delete key on dgMonto also lands here through dgMonto_KeyDown.
    ''' </summary>
    Private Sub cmdBorrarMonto_Click(sender As Object, e As EventArgs) Handles cmdBorrarMonto.Click
        Dim r As Integer

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") = False Then Exit Sub

        If ValidaDatos() = False Then Exit Sub

        If dgMonto.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgMonto.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        r = dgMonto.CurrentRow.Index
        Try
            For Each oRow As DataGridViewRow In dgMonto.SelectedRows
                oLEGAJOS_CONCEPTOS_MENSUALES_MONTO.DELETE_LEGAJOS_CONCEPTOS_MENSUALES_MONTO(Long.Parse(txtLegajo.Text), GetAnioPeriodo(oRow.Cells("dgcMontoPeriodo").Value.ToString), GetMesPeriodo(oRow.Cells("dgcMontoPeriodo").Value.ToString), Integer.Parse(txtCodigo.Text))

                dtMonto.Rows.Remove(dtMonto.Rows.Find(oRow.Cells("dgcMontoPeriodo").Value.ToString))
            Next

            If dgMonto.Rows.Count - 1 >= r Then
                dgMonto.CurrentCell = dgMonto.Rows(r).Cells(0)
            Else
                If dgMonto.Rows.Count > 0 Then
                    dgMonto.CurrentCell = dgMonto.Rows(dgMonto.Rows.Count - 1).Cells(0)
                End If
            End If

            If dtMonto.Rows.Count > 0 Then
                TabControl1.TabPages("TabPageMonto").Text = "Monto" & " (" & dtMonto.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPageMonto").Text = "Monto"
            End If

            MuestraTotalesMonto()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Valido"
    ''' <summary>
    ''' Same flow for Valido, keyed by the dgcValidoPeriodo column.
    ''' </summary>
    Private Sub cmdBorrarValido_Click(sender As Object, e As EventArgs) Handles cmdBorrarValido.Click
        Dim r As Integer

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") = False Then Exit Sub

        If ValidaDatos() = False Then Exit Sub

        If dgValido.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgValido.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        r = dgValido.CurrentRow.Index
        Try
            For Each oRow As DataGridViewRow In dgValido.SelectedRows
                oLEGAJOS_CONCEPTOS_MENSUALES_VALIDO.DELETE_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO(Long.Parse(txtLegajo.Text), GetAnioPeriodo(oRow.Cells("dgcValidoPeriodo").Value.ToString), GetMesPeriodo(oRow.Cells("dgcValidoPeriodo").Value.ToString), Integer.Parse(txtCodigo.Text))

                dtValido.Rows.Remove(dtValido.Rows.Find(oRow.Cells("dgcValidoPeriodo").Value.ToString))
            Next

            If dgValido.Rows.Count - 1 >= r Then
                dgValido.CurrentCell = dgValido.Rows(r).Cells(0)
            Else
                If dgValido.Rows.Count > 0 Then
                    dgValido.CurrentCell = dgValido.Rows(dgValido.Rows.Count - 1).Cells(0)
                End If
            End If

            If dtValido.Rows.Count > 0 Then
                TabControl1.TabPages("TabPageValido").Text = "Valido" & " (" & dtValido.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPageValido").Text = "Valido"
            End If

            MuestraTotalesValido()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Botones Comunes"
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Insert and Delete on each grid call that grid's new and delete button handlers directly, so
    ''' the keyboard path gets the same permission, validation and confirmation steps as the
    ''' buttons. The KeyEventArgs is passed where those handlers expect EventArgs.
    ''' </summary>
    Private Sub dgPrecio_KeyDown(sender As Object, e As KeyEventArgs) Handles dgPrecio.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoPrecio_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarPrecio_Click(sender, e)
        End If
    End Sub

    Private Sub dgImporte_KeyDown(sender As Object, e As KeyEventArgs) Handles dgImporte.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoImporte_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarImporte_Click(sender, e)
        End If
    End Sub

    Private Sub dgMonto_KeyDown(sender As Object, e As KeyEventArgs) Handles dgMonto.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoMonto_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarMonto_Click(sender, e)
        End If
    End Sub

    Private Sub dgPorcentaje_KeyDown(sender As Object, e As KeyEventArgs) Handles dgPorcentaje.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoPorcentaje_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarPorcentaje_Click(sender, e)
        End If
    End Sub

    Private Sub dgIncluir_KeyDown(sender As Object, e As KeyEventArgs) Handles dgIncluir.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoIncluir_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarIncluir_Click(sender, e)
        End If
    End Sub

    Private Sub dgValido_KeyDown(sender As Object, e As KeyEventArgs) Handles dgValido.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoValido_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarValido_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Sets one importe and comment on every month between the first and last selected Importe
    ''' rows. Each month is saved to the database, and the values are then copied into the matching
    ''' DataTable row.
    ''' </summary>
    Private Sub cmdModificarImporte_Click(sender As Object, e As EventArgs) Handles cmdModificarImporte.Click
        Dim FechaModificacion As DateTime
        Dim AnioDesde As Short
        Dim MesDesde As Short
        Dim AnioHasta As Short
        Dim MesHasta As Short
        Dim total As Integer

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") = False Then Exit Sub

        If ValidaDatos() = False Then Exit Sub

        ' CurrentRow can be Nothing even when the grid has rows, so both it and the selection are
        ' checked before the selected periods are read.
        If IsNothing(dgImporte.CurrentRow) = True OrElse dgImporte.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The dialog is used through its default form instance. Its fields are filled before
        ' ShowDialog and read back after it returns.
        With frmLegajosConceptosMensualesPorLegajoImporte
            .legajo = Long.Parse(txtLegajo.Text)
            .codigo = Integer.Parse(txtCodigo.Text)
            ' Desde comes from the last entry of SelectedRows and Hasta from the first. Which end
            ' is earlier depends on the selection order, and the month count below handles either
            ' order.
            .txtDesde.Text = dgImporte.SelectedRows(dgImporte.SelectedRows.Count - 1).Cells("dgcImportePeriodo").Value.ToString
            .txtHasta.Text = dgImporte.SelectedRows(0).Cells("dgcImportePeriodo").Value.ToString
            .txtImporte.Text = Format(0, "#,##0.00")
            .txtComentarios.Text = ""
            ' Both period boxes are disabled, so the user can change only the importe and comment,
            ' and the range stays the one taken from the grid.
            .txtDesde.Enabled = False
            .txtHasta.Enabled = False
            .ShowDialog()
            If .cancelado = False Then
                ' One timestamp is taken before the loop so every month updated in this pass gets
                ' the same f_modi.
                FechaModificacion = Date.Now

                AnioDesde = GetAnioPeriodo(.txtDesde.Text)
                MesDesde = GetMesPeriodo(.txtDesde.Text)

                AnioHasta = GetAnioPeriodo(.txtHasta.Text)
                MesHasta = GetMesPeriodo(.txtHasta.Text)

                ' Months between the two ends, counted inclusively: from month 11 of one year to
                ' month 2 of the next, DateDiff gives 3 and total is 4. If Hasta is earlier than
                ' Desde, the range is counted from Hasta up to Desde instead.
                total = DateDiff(DateInterval.Month, DateSerial(AnioDesde, MesDesde, 1), DateSerial(AnioHasta, MesHasta, 1)) + 1
                If total < 1 Then
                    AnioDesde = AnioHasta
                    MesDesde = MesHasta
                    ' Worked case: Desde 2024/02 and Hasta 2023/11 give DateDiff -3 and total -2.
                    ' The total then becomes 2 - (-2) = 4, and the loop starts at 2023/11.
                    total = 2 - total
                End If

                Try
                    For i As Integer = 1 To total
                        Dim nuevoAnio As Short
                        Dim nuevoMes As Short
                        Dim oRow As DataRow

                        ' DateSerial rolls a month past 12 into the next year. Starting from
                        ' 2023/11, i = 3 asks for month 13 and yields 2024/01, so the loop crosses
                        ' year ends without extra handling.
                        nuevoAnio = Year(DateSerial(AnioDesde, MesDesde + i - 1, 1))
                        nuevoMes = Month(DateSerial(AnioDesde, MesDesde + i - 1, 1))

                        ' Each month is written by its own call with the same importe, comment and
                        ' timestamp. A failure part way leaves the calls made in earlier
                        ' iterations already done.
                        Call oLEGAJOS_CONCEPTOS_MENSUALES_IMPORTE.UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE(Long.Parse(txtLegajo.Text), nuevoAnio, nuevoMes, Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtImporte.Text), .txtComentarios.Text, FechaModificacion)

                        ' The lookup key is rebuilt as yyyy/MM, e.g. 2024/01, so the table's
                        ' period key must use that exact form. If a month in the range has no row
                        ' in dtImporte, Find returns Nothing and the next line throws into the
                        ' Catch.
                        oRow = dtImporte.Rows.Find(Format(DateSerial(nuevoAnio, nuevoMes, 1), "yyyy/MM"))
                        ' The concept description is fetched again for each month and stored with
                        ' the new values, so the grid shows the current description beside the
                        ' change.
                        oRow.Item("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
                        oRow.Item("importe") = Decimal.Parse(.txtImporte.Text)
                        oRow.Item("comentarios") = .txtComentarios.Text
                        oRow.Item("f_modi") = FechaModificacion
                    Next
                    ' Totals are recomputed only after every month succeeds; an exception skips
                    ' both this call and the success message.
                    MuestraTotalesImporte()
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            ' Close and Dispose run whether or not the user cancelled. Disposing the default
            ' instance makes the next use create a fresh form, so no values carry over to the next
            ' edit.
            .Close()
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Same range update as the Importe handler, applied to cantidad through the Cantidad dialog,
    ''' its data object and dtCantidad.
    ''' </summary>
    Private Sub cmdModificarCantidad_Click(sender As Object, e As EventArgs) Handles cmdModificarCantidad.Click
        Dim FechaModificacion As DateTime
        Dim AnioDesde As Short
        Dim MesDesde As Short
        Dim AnioHasta As Short
        Dim MesHasta As Short
        Dim total As Integer

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") = False Then Exit Sub

        If ValidaDatos() = False Then Exit Sub

        If IsNothing(dgCantidad.CurrentRow) = True OrElse dgCantidad.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        With frmLegajosConceptosMensualesPorLegajoCantidad
            .legajo = Long.Parse(txtLegajo.Text)
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtDesde.Text = dgCantidad.SelectedRows(dgCantidad.SelectedRows.Count - 1).Cells("dgcCantidadPeriodo").Value.ToString
            .txtHasta.Text = dgCantidad.SelectedRows(0).Cells("dgcCantidadPeriodo").Value.ToString
            ' The quantity starts at 0.00, formatted with thousands separators, the same starting
            ' value the Importe dialog gets.
            .txtCantidad.Text = Format(0, "#,##0.00")
            .txtComentarios.Text = ""
            .txtDesde.Enabled = False
            .txtHasta.Enabled = False
            .ShowDialog()
            If .cancelado = False Then
                FechaModificacion = Date.Now
                ' Here the period parsing and month count sit inside the Try, so an unparsable
                ' period text is reported in the message box. In the Importe version the same
                ' steps run before its Try.
                Try
                    AnioDesde = GetAnioPeriodo(.txtDesde.Text)
                    MesDesde = GetMesPeriodo(.txtDesde.Text)

                    AnioHasta = GetAnioPeriodo(.txtHasta.Text)
                    MesHasta = GetMesPeriodo(.txtHasta.Text)

                    ' Same inclusive month count and reversed-range swap as in the Importe
                    ' handler.
                    total = DateDiff(DateInterval.Month, DateSerial(AnioDesde, MesDesde, 1), DateSerial(AnioHasta, MesHasta, 1)) + 1
                    If total < 1 Then
                        AnioDesde = AnioHasta
                        MesDesde = MesHasta
                        total = 2 - total
                    End If

                    For i As Integer = 1 To total
                        Dim nuevoAnio As Short
                        Dim nuevoMes As Short
                        Dim oRow As DataRow

                        nuevoAnio = Year(DateSerial(AnioDesde, MesDesde + i - 1, 1))
                        nuevoMes = Month(DateSerial(AnioDesde, MesDesde + i - 1, 1))

                        oLEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD.UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD(Long.Parse(txtLegajo.Text), nuevoAnio, nuevoMes, Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text, FechaModificacion)

                        ' As with Importe, every month in the range must have a row in dtCantidad
                        ' under a yyyy/MM key. Otherwise Find returns Nothing and the update ends
                        ' in the Catch, after the earlier months were already written.
                        oRow = dtCantidad.Rows.Find(Format(DateSerial(nuevoAnio, nuevoMes, 1), "yyyy/MM"))
                        oRow.Item("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
                        oRow.Item("cantidad") = Decimal.Parse(.txtCantidad.Text)
                        oRow.Item("comentarios") = .txtComentarios.Text
                        oRow.Item("f_modi") = FechaModificacion
                    Next
                    MuestraTotalesCantidad()
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Close()
            .Dispose()
        End With
    End Sub

#End Region

End Class
