' Lets the user edit and delete concept entries for one payroll liquidation period, across the
' quantity, price, amount and include grids, keeping the database and the in-memory DataTables in
' step. Each handler first checks the user's permission and then stops if the period in txtPeriodo
' is closed. An edit copies the grid's current row into a modal dialog and, unless it was
' cancelled, saves to the database before updating the DataTable row found by its concept code. A
' delete removes each selected concept from the database and then from the DataTable, moves the
' current cell back near where it was, shows the new row count on the tab and refreshes the
' totals.
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmMovimientosPeriodosLiquidacionConceptos
    Inherits System.Windows.Forms.Form

#Region "CONCEPTOS CANTIDAD"

    ''' <summary>
    ''' Edits the quantity and comments of the concept in the grid's current row. The concept code
    ''' itself cannot change, because it is the key used for both the database update and the
    ''' DataTable lookup.
    ''' </summary>
    Private Sub cmdModificarCantidad_Click(sender As System.Object, e As System.EventArgs) Handles cmdModificarCantidad.Click

        ' Edits need the modify permission, while the delete handlers need the delete permission.
        ' When permission is denied, this handler returns without showing a message of its own.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then Exit Sub
        'Verifico que el período esté abierto
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' With no current row there is nothing to load into the dialog, so the click is ignored.
        If IsNothing(dgCantidad.CurrentRow) Then
            Exit Sub
        End If

        ' This is the My.Forms default instance. Because it is disposed at the end, the next
        ' access builds a fresh form, so no values carry over from an earlier edit.
        Dim frmTemp As frmMovimientosPeriodosLiquidacionConceptosCantidad = My.Forms.frmMovimientosPeriodosLiquidacionConceptosCantidad

        With frmTemp

            .txtCodigo.Text = dgCantidad.CurrentRow.Cells("dgcCantidadCodigo").Value.ToString
            .txtDescripcion.Text = dgCantidad.CurrentRow.Cells("dgcCantidadDescripcion").Value.ToString
            ' The format shows at least two decimals and up to ten, so 1234.5 appears as
            ' "1,234.50" and 0.123456789 keeps every digit. Decimal.Parse accepts the group
            ' separator later, so under a comma-grouping, dot-decimal culture "1,234.50" reads
            ' back as 1234.5.
            .txtCantidad.Text = Format(dgCantidad.CurrentRow.Cells("dgcCantidadCantidad").Value, "#,##0.00########")
            .txtComentarios.Text = dgCantidad.CurrentRow.Cells("dgcCantidadComentarios").Value.ToString

            ' The code is locked because Rows.Find uses it as the DataTable key. If it could
            ' change, the update would land on a different concept.
            .txtCodigo.Enabled = False
            .cmdBuscarConcepto.Enabled = False

            .ShowDialog()

            ' cancelado is read only after ShowDialog returns. Nothing is saved unless the dialog
            ' left it False.
            If Not .cancelado Then

                ' One timestamp is taken so that the database and the DataTable row record the
                ' same modification time.
                Dim f_modi As Date = Date.Now
                Try
                    ' The database is written first. If this call throws, the DataTable is never
                    ' touched and the grid keeps showing the old values.
                    Call UPDATE_LIQUIDACIONES_CONCEPTOS_CANTIDAD(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text, f_modi)

                    ' The row is looked up by its integer concept code, the same value sent to the
                    ' database, instead of through the grid's current row.
                    Dim rowx As DataRow = dtCantidad.Rows.Find(Integer.Parse(.txtCodigo.Text))
                    rowx.Item("cantidad") = Decimal.Parse(.txtCantidad.Text)
                    rowx.Item("comentarios") = .txtComentarios.Text
                    rowx.Item("f_modi") = f_modi

                    ' Totals are recomputed after the DataTable changes so they include the new
                    ' quantity.
                    Call MuestraTotalesCantidad()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            ' The dialog is closed and disposed whether or not it was cancelled.
            .Close()
            .Dispose()
            frmTemp = Nothing
        End With

    End Sub

    ''' <summary>
    ''' Deletes every selected quantity row, not only the current one, from both the database and
    ''' dtCantidad.
    ''' </summary>
    Private Sub cmdBorrarCantidad_Click(sender As System.Object, e As System.EventArgs) Handles cmdBorrarCantidad.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then Exit Sub
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' SelectedRows can be empty even when a current cell exists, for example when only a cell
        ' is selected and not a whole row.
        If dgCantidad.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim msg As String = "Está seguro que desea eliminar " & dgCantidad.SelectedRows.Count & " registros ?"
        ' Button2 ("No") is the default button, so pressing Enter does not delete anything.
        If MessageBox.Show(msg, "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The current row's index is saved before deleting, so selection can return to about the
        ' same place afterwards.
        Dim indice As Integer = dgCantidad.CurrentRow.Index

        Try
            ' For each row, the database delete runs before the DataTable removal. If a database
            ' delete throws, the rows already handled stay deleted in both places and the rest
            ' stay in both.
            For Each row As DataGridViewRow In dgCantidad.SelectedRows
                'elimino el registro de la base
                Call DELETE_LIQUIDACIONES_CONCEPTOS_CANTIDAD(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text), CInt(row.Cells("dgcCantidadCodigo").Value))
                'elimino el registro del datatable
                dtCantidad.Rows.Remove(dtCantidad.Rows.Find(CInt(row.Cells("dgcCantidadCodigo").Value)))
            Next

            ' Selection goes back to the saved index if it still exists, otherwise to the last
            ' row. For example, with five rows, the current one at index 4, and rows 3 and 4
            ' deleted, three rows remain, 2 < 4, so index 2 is selected. An empty grid gets no
            ' current cell.
            If dgCantidad.Rows.Count - 1 >= indice Then
                dgCantidad.CurrentCell = dgCantidad.Rows(indice).Cells(0)
            ElseIf dgCantidad.Rows.Count > 0 Then
                dgCantidad.CurrentCell = dgCantidad.Rows(dgCantidad.Rows.Count - 1).Cells(0)
            End If

            'muestro la cantidad de registros en el tabpage
            If dtCantidad.Rows.Count > 0 Then
                ' The tab caption shows the remaining count, for example "Cantidad (3)", and drops
                ' the parentheses when no rows are left.
                TabControl1.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
            End If

            ' Totals are refreshed only after every removal so they match what remains.
            Call MuestraTotalesCantidad()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#Region "CONCEPTOS PRECIO"

    ''' <summary>
    ''' Deletes the selected price rows with the same steps as the quantity delete, but against
    ''' dgPrecio, dtPrecio and the price delete call.
    ''' </summary>
    Private Sub cmdBorrarPrecio_Click(sender As System.Object, e As System.EventArgs) Handles cmdBorrarPrecio.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then Exit Sub
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If dgPrecio.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim msg As String = "Está seguro que desea eliminar " & dgPrecio.SelectedRows.Count & " registros ?"
        If MessageBox.Show(msg, "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The index is saved before rows disappear so the selection can be placed near it
        ' afterwards.
        Dim indice As Integer = dgPrecio.CurrentRow.Index

        Try
            For Each row As DataGridViewRow In dgPrecio.SelectedRows
                'elimino el registro de la base
                Call DELETE_LIQUIDACIONES_CONCEPTOS_PRECIO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text), CInt(row.Cells("dgcPrecioCodigo").Value))
                'elimino el registro del datatable
                dtPrecio.Rows.Remove(dtPrecio.Rows.Find(CInt(row.Cells("dgcPrecioCodigo").Value)))
            Next

            ' The saved index is reused if it is still in range, otherwise the last row is used,
            ' and nothing is selected when the grid is empty.
            If dgPrecio.Rows.Count - 1 >= indice Then
                dgPrecio.CurrentCell = dgPrecio.Rows(indice).Cells(0)
            ElseIf dgPrecio.Rows.Count > 0 Then
                dgPrecio.CurrentCell = dgPrecio.Rows(dgPrecio.Rows.Count - 1).Cells(0)
            End If

            'muestro la cantidad de registros en el tabpage
            If dtPrecio.Rows.Count > 0 Then
                TabControl1.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPagePrecio").Text = "Precio"
            End If

            Call MuestraTotalesPrecio()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#Region "CONCEPTOS MONTO"

    ''' <summary>
    ''' Edits the amount and comments of the current amount row. It follows the same steps as the
    ''' quantity edit: show a locked-code dialog, write to the database, then patch dtMonto.
    ''' </summary>
    Private Sub cmdModificarMonto_Click(sender As System.Object, e As System.EventArgs) Handles cmdModificarMonto.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then Exit Sub
        'Verifico que el período esté abierto
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If IsNothing(dgMonto.CurrentRow) Then
            Exit Sub
        End If

        Dim frmTemp As frmMovimientosPeriodosLiquidacionConceptosMonto = My.Forms.frmMovimientosPeriodosLiquidacionConceptosMonto

        With frmTemp

            .txtCodigo.Text = dgMonto.CurrentRow.Cells("dgcMontoCodigo").Value.ToString
            .txtDescripcion.Text = dgMonto.CurrentRow.Cells("dgcMontoDescripcion").Value.ToString
            ' The amount uses the same two-to-ten decimal format as quantities, so it parses back
            ' with Decimal.Parse when saved.
            .txtMonto.Text = Format(dgMonto.CurrentRow.Cells("dgcMontoMonto").Value, "#,##0.00########")
            .txtComentarios.Text = dgMonto.CurrentRow.Cells("dgcMontoComentarios").Value.ToString

            .txtCodigo.Enabled = False
            .cmdBuscarConcepto.Enabled = False

            .ShowDialog()

            If Not .cancelado Then

                Dim f_modi As Date = Date.Now
                Try
                    ' The database update comes before the DataTable edit, so a failure here
                    ' leaves the grid unchanged and the error text is shown.
                    Call UPDATE_LIQUIDACIONES_CONCEPTOS_MONTO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text, f_modi)

                    ' The concept code from the locked text box is the primary-key value looked up
                    ' in dtMonto.
                    Dim rowx As DataRow = dtMonto.Rows.Find(Integer.Parse(.txtCodigo.Text))
                    rowx.Item("monto") = Decimal.Parse(.txtMonto.Text)
                    rowx.Item("comentarios") = .txtComentarios.Text
                    rowx.Item("f_modi") = f_modi

                    Call MuestraTotalesMonto()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            .Close()
            .Dispose()
            frmTemp = Nothing
        End With

    End Sub

    ''' <summary>
    ''' Deletes the selected amount rows one by one from the database and dtMonto, then fixes the
    ''' selection, tab caption and totals.
    ''' </summary>
    Private Sub cmdBorrarMonto_Click(sender As System.Object, e As System.EventArgs) Handles cmdBorrarMonto.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then Exit Sub
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If dgMonto.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim msg As String = "Está seguro que desea eliminar " & dgMonto.SelectedRows.Count & " registros ?"
        If MessageBox.Show(msg, "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim indice As Integer = dgMonto.CurrentRow.Index

        Try
            For Each row As DataGridViewRow In dgMonto.SelectedRows
                'elimino el registro de la base
                Call DELETE_LIQUIDACIONES_CONCEPTOS_MONTO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text), CInt(row.Cells("dgcMontoCodigo").Value))
                'elimino el registro del datatable
                dtMonto.Rows.Remove(dtMonto.Rows.Find(CInt(row.Cells("dgcMontoCodigo").Value)))
            Next

            ' The saved index is used if it is still valid. After deleting the last rows,
            ' selection falls back to the new last row.
            If dgMonto.Rows.Count - 1 >= indice Then
                dgMonto.CurrentCell = dgMonto.Rows(indice).Cells(0)
            ElseIf dgMonto.Rows.Count > 0 Then
                dgMonto.CurrentCell = dgMonto.Rows(dgMonto.Rows.Count - 1).Cells(0)
            End If

            'muestro la cantidad de registros en el tabpage
            If dtMonto.Rows.Count > 0 Then
                TabControl1.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPageMonto").Text = "Monto"
            End If

            Call MuestraTotalesMonto()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#Region "CONCEPTOS INCLUIR"

    ''' <summary>
    ''' Edits the include flag and comments of the current row. The flag is shown and read back
    ''' through the dialog's list index instead of as a Boolean.
    ''' </summary>
    Private Sub cmdModificarIncluir_Click(sender As System.Object, e As System.EventArgs) Handles cmdModificarIncluir.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then Exit Sub
        'Verifico que el período esté abierto
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If IsNothing(dgIncluir.CurrentRow) Then
            Exit Sub
        End If

        Dim frmTemp As frmMovimientosPeriodosLiquidacionConceptosIncluir = My.Forms.frmMovimientosPeriodosLiquidacionConceptosIncluir

        With frmTemp

            .txtCodigo.Text = dgIncluir.CurrentRow.Cells("dgcIncluirCodigo").Value.ToString
            .txtDescripcion.Text = dgIncluir.CurrentRow.Cells("dgcIncluirDescripcion").Value.ToString
            ' True maps to list index 1 and False to index 2, so index 0 is never chosen here.
            .txtIncluir.SelectedIndex = IIf(CBool(dgIncluir.CurrentRow.Cells("dgcIncluirIncluir").Value), 1, 2)
            .txtComentarios.Text = dgIncluir.CurrentRow.Cells("dgcIncluirComentarios").Value.ToString

            .txtCodigo.Enabled = False
            .cmdBuscarConcepto.Enabled = False

            .ShowDialog()

            If Not .cancelado Then

                Dim f_modi As Date = Date.Now
                Try
                    ' Only index 1 is saved as True. Index 2, index 0 or no selection (-1) all
                    ' save as False.
                    Call UPDATE_LIQUIDACIONES_CONCEPTOS_INCLUIR(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), IIf(.txtIncluir.SelectedIndex = 1, True, False), .txtComentarios.Text, f_modi)

                    Dim rowx As DataRow = dtIncluir.Rows.Find(Integer.Parse(.txtCodigo.Text))
                    ' The DataTable gets the same index-to-Boolean mapping as the database call,
                    ' so both hold the same value.
                    rowx.Item("incluir") = IIf(.txtIncluir.SelectedIndex = 1, True, False)
                    rowx.Item("comentarios") = .txtComentarios.Text
                    rowx.Item("f_modi") = f_modi

                    Call MuestraTotalesIncluir()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            .Close()
            .Dispose()
            frmTemp = Nothing
        End With

    End Sub

    ''' <summary>
    ''' Deletes the selected include rows from the database and dtIncluir, using the same order and
    ''' selection handling as the other delete handlers.
    ''' </summary>
    Private Sub cmdBorrarIncluir_Click(sender As System.Object, e As System.EventArgs) Handles cmdBorrarIncluir.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then Exit Sub
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If dgIncluir.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim msg As String = "Está seguro que desea eliminar " & dgIncluir.SelectedRows.Count & " registros ?"
        If MessageBox.Show(msg, "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim indice As Integer = dgIncluir.CurrentRow.Index

        Try
            ' The concept code from each selected grid row is the key for both the database delete
            ' and the DataTable Find.
            For Each row As DataGridViewRow In dgIncluir.SelectedRows
                'elimino el registro de la base
                Call DELETE_LIQUIDACIONES_CONCEPTOS_INCLUIR(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text), CInt(row.Cells("dgcIncluirCodigo").Value))
                'elimino el registro del datatable
                dtIncluir.Rows.Remove(dtIncluir.Rows.Find(CInt(row.Cells("dgcIncluirCodigo").Value)))
            Next

            ' This uses the index saved before the loop. If that position is gone, the last
            ' remaining row is selected.
            If dgIncluir.Rows.Count - 1 >= indice Then
                dgIncluir.CurrentCell = dgIncluir.Rows(indice).Cells(0)
            ElseIf dgIncluir.Rows.Count > 0 Then
                dgIncluir.CurrentCell = dgIncluir.Rows(dgIncluir.Rows.Count - 1).Cells(0)
            End If

            'muestro la cantidad de registros en el tabpage
            If dtIncluir.Rows.Count > 0 Then
                ' The caption shows the number of rows left, for example "Incluir (2)", and the
                ' plain label "Incluir" when none remain.
                TabControl1.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
            End If

            Call MuestraTotalesIncluir()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

End Class
