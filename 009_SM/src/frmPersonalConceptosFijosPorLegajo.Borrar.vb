' Edits and deletes the fixed-concept rows shown for one legajo, where each grid (dgMonto,
' dgVigencia, dgCantidad, dgPrecio, dgIncluir) is backed by its own DataTable. Every handler runs
' the same gates in the same order: a permission check through oSeguridad, then ValidaDatos, then
' a row-selection check, then oLEGAJOS.SELECT_ACTIVO so that records in the historical state are
' refused. Edits open a secondary dialog filled from the current grid row. They write the result
' through oLEGAJOS_CONCEPTOS_FIJOS and then patch the matching DataRow, so the grid shows the
' change without reloading. Deletes act on every selected row, removing each from the database and
' from the DataTable, then move the current cell and refresh the row count in the tab caption.
Imports BrimeLin
Imports BrimeLin.Module1
Imports QuaneVan

Partial Public Class frmPersonalConceptosFijosPorLegajo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits the amount and comments of the current row in dgMonto; only the current row is used,
    ''' even when several rows are selected.
    ''' </summary>
    Private Sub cmdModificarMonto_Click(sender As Object, e As EventArgs) Handles cmdModificarMonto.Click

        ' Requires modify permission on the SUELDOS/PERSONAL/CONCEPTOS FIJOS path; when the check
        ' returns False the handler ends with no message.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then
            If ValidaDatos() = False Then
                Exit Sub
            End If

            ' VALIDO QUE TENGA SELECCIONADO UN REGISTRO
            If IsNothing(dgMonto.CurrentRow) Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Runs after the local checks, so the database query is made only when the form data
            ' and the selection are in place; for an inactive legajo, focus goes back to txtLegajo
            ' so another one can be entered.
            If oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If

            ' Uses the form's default instance; every field is loaded before ShowDialog, so the
            ' dialog opens with the row's current values.
            With frmPersonalConceptosFijosPorLegajoMonto
                .legajo = Long.Parse(txtLegajo.Text)
                .txtCodigo.Text = dgMonto.CurrentRow.Cells("dgcMontoCodigo").Value.ToString()
                .txtDescripcion.Text = dgMonto.CurrentRow.Cells("dgcMontoDescripcion").Value.ToString()
                ' Shows at least two and at most ten decimals, e.g. 1234.5 becomes 1,234.50 and
                ' 0.123456 stays 0.123456; the group separator is read back by Decimal.Parse
                ' below, whose default number style accepts thousands separators.
                .txtMonto.Text = Format(dgMonto.CurrentRow.Cells("dgcMontoMonto").Value, "#,##0.00########")
                .txtComentarios.Text = dgMonto.CurrentRow.Cells("dgcMontoComentarios").Value.ToString()
                ' The code field and the concept search button are locked because the code is the
                ' key for both the UPDATE and dtMonto.Rows.Find; a changed code would update or
                ' patch a different concept.
                .txtCodigo.Enabled = False
                .cmdBuscarConcepto.Enabled = False
                .ShowDialog()

                ' CONTROLO QUE NO CANCELE EL INGRESO
                If .cancelado = False Then
                    ' One timestamp is taken so that the database row and the in-memory f_modi
                    ' hold the same value.
                    Dim fecha As Date = Date.Now

                    Try
                        ' ACTUALIZACION DE LA TABLA
                        oLEGAJOS_CONCEPTOS_FIJOS.UPDATE_LEGAJOS_CONCEPTOS_FIJOS_MONTO(Long.Parse(txtLegajo.Text), Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text, fecha)

                        'ACTUALIZACION DEL DATATABLE
                        Dim fila As DataRow = dtMonto.Rows.Find(Integer.Parse(.txtCodigo.Text))
                        ' Rows.Find needs dtMonto to have a primary key on the code column; the
                        ' DataRow is patched in place so the bound grid updates without a new
                        ' query.
                        fila.Item("monto") = Decimal.Parse(.txtMonto.Text)
                        fila.Item("comentarios") = .txtComentarios.Text
                        fila.Item("f_modi") = fecha

                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Catch ex As Exception
                        ' Any failure in the update or in patching the DataRow lands here and
                        ' shows only the exception text; the dialog is still closed below.
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If

                ' ShowDialog hides the form but does not dispose it, so it is closed and disposed
                ' here; the next access to the default instance then builds a new form instead of
                ' reusing this one's state, including cancelado.
                .Close()
                .Dispose()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the amount edit, but for dgVigencia, carrying desde, hasta, mensaje and
    ''' comentarios.
    ''' </summary>
    Private Sub cmdModificarVigencia_Click(sender As Object, e As EventArgs) Handles cmdModificarVigencia.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then
            If ValidaDatos() = False Then
                Exit Sub
            End If

            ' VALIDO QUE TENGA SELECCIONADO UN REGISTRO
            If IsNothing(dgVigencia.CurrentRow) Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If

            ' As in the amount edit, the dialog receives the legajo, and its code field and search
            ' button are locked below because the code is the key.
            With frmPersonalConceptosFijosPorLegajoVigencia
                .legajo = Long.Parse(txtLegajo.Text)
                .txtCodigo.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaCodigo").Value.ToString()
                .txtDescripcion.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaDescripcion").Value.ToString()
                ' Desde and hasta travel as text from the grid cell, through the dialog, to the
                ' update call and back into the DataRow, with no date parsing in this handler.
                .txtDesde.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaDesde").Value.ToString()
                .txtHasta.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaHasta").Value.ToString()
                .txtMensaje.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaMensaje").Value.ToString()
                .txtComentarios.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaComentarios").Value.ToString()
                .txtCodigo.Enabled = False
                .cmdBuscarConcepto.Enabled = False
                .ShowDialog()

                ' CONTROLO QUE NO CANCELE EL INGRESO
                If .cancelado = False Then
                    Dim fecha As Date = Date.Now

                    ' Same order as the amount edit: the database is updated first and the
                    ' DataTable second, so the grid changes only after the update call returns
                    ' without error.
                    Try
                        ' ACTUALIZACION DE LA TABLA
                        oLEGAJOS_CONCEPTOS_FIJOS.UPDATE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(Long.Parse(txtLegajo.Text), Integer.Parse(.txtCodigo.Text), .txtDesde.Text, .txtHasta.Text, .txtMensaje.Text, .txtComentarios.Text, fecha)

                        'ACTUALIZACION DEL DATATABLE
                        Dim fila As DataRow = dtVigencia.Rows.Find(Integer.Parse(.txtCodigo.Text))
                        ' These assignments use exactly the values passed to
                        ' UPDATE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA, which keeps the grid and the
                        ' stored row in step.
                        fila.Item("desde") = .txtDesde.Text
                        fila.Item("hasta") = .txtHasta.Text
                        fila.Item("mensaje") = .txtMensaje.Text
                        fila.Item("comentarios") = .txtComentarios.Text
                        fila.Item("f_modi") = fecha

                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If

                .Close()
                .Dispose()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Deletes every selected row of dgCantidad; the other delete handlers repeat this flow with
    ''' their own grid, table, delete call and tab page.
    ''' </summary>
    Private Sub cmdBorrarCantidad_Click(sender As Object, e As EventArgs) Handles cmdBorrarCantidad.Click
        Dim indice As Integer

        ' Deletion uses the BORRAR permission check, which is separate from the MODIFICAR check
        ' used by the edit handlers.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then
            If ValidaDatos() = False Then
                Exit Sub
            End If

            ' VALIDO QUE HAYA REGISTROS SELECCIONADOS
            If dgCantidad.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If

            ' Button2 (No) is the default, so pressing Enter does not delete; the prompt shows the
            ' number of selected rows, e.g. three selected rows give "eliminar 3 registros ?".
            If MessageBox.Show("Está seguro que desea eliminar " & dgCantidad.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                ' TOMO EL PRIMER INDICE
                indice = dgCantidad.CurrentRow.Index

                ' Each selected row is deleted in the database first and then from dtCantidad by
                ' its code; if a call fails partway, the rows already handled stay deleted in both
                ' places, and the loop stops at the failing row.
                Try
                    ' BORRO LAS FILAS SELECCIONADAS
                    For Each registro As DataGridViewRow In dgCantidad.SelectedRows
                        ' ELIMINA EN SQL SERVER
                        oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD(Long.Parse(txtLegajo.Text), CInt(registro.Cells("dgcCantidadCodigo").Value))

                        ' ELIMINO EL REGISTRO EN DATATABLE
                        dtCantidad.Rows.Remove(dtCantidad.Rows.Find(CType(registro.Cells("dgcCantidadCodigo").Value, Integer)))
                    Next

                    ' BUSCO EL SIGUIENTE ITEM PARA QUE QUEDA SELECCIONADO
                    If indice <= dgCantidad.Rows.Count - 1 Then
                        ' indice was taken before the deletion, so the row now at that position,
                        ' the first one after the deleted block, becomes current. Example: with
                        ' five rows and the current row at index 1, deleting it leaves four rows
                        ' and selects the new row 1.
                        dgCantidad.CurrentCell = dgCantidad.Rows(indice).Cells(0)
                    ElseIf dgCantidad.Rows.Count > 0 Then
                        ' When the saved index is past the end, the last remaining row is
                        ' selected. Example: with five rows and the current row at index 3,
                        ' deleting rows 3 and 4 leaves three rows, and index 2 is selected; when
                        ' no rows remain, nothing is selected.
                        dgCantidad.CurrentCell = dgCantidad.Rows(dgCantidad.Rows.Count - 1).Cells(0)
                    End If

                    ' The caption shows the count left in the DataTable, e.g. "Cantidad (2)", and
                    ' drops the parentheses when the table is empty.
                    If dtCantidad.Rows.Count > 0 Then
                        TabControl1.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
                    Else
                        TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
                    End If

                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    ' The exception text follows a fixed lead line; on this path the grid position
                    ' and the tab caption are not refreshed.
                    MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same delete flow as cmdBorrarCantidad_Click, applied to dgPrecio, dtPrecio and
    ''' TabPagePrecio.
    ''' </summary>
    Private Sub cmdBorrarPrecio_Click(sender As Object, e As EventArgs) Handles cmdBorrarPrecio.Click
        Dim indice As Integer

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then
            If ValidaDatos() = False Then
                Exit Sub
            End If

            ' VALIDO QUE HAYA REGISTROS SELECCIONADOS
            If dgPrecio.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If

            If MessageBox.Show("Está seguro que desea eliminar " & dgPrecio.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                ' TOMO EL PRIMER INDICE
                indice = dgPrecio.CurrentRow.Index

                Try
                    ' BORRO LAS FILAS SELECCIONADAS
                    For Each registro As DataGridViewRow In dgPrecio.SelectedRows
                        ' ELIMINA EN SQL SERVER
                        oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_PRECIO(Long.Parse(txtLegajo.Text), CInt(registro.Cells("dgcPrecioCodigo").Value))

                        ' ELIMINO EL REGISTRO EN DATATABLE
                        dtPrecio.Rows.Remove(dtPrecio.Rows.Find(CType(registro.Cells("dgcPrecioCodigo").Value, Integer)))
                    Next

                    ' BUSCO EL SIGUIENTE ITEM PARA QUE QUEDA SELECCIONADO
                    If indice <= dgPrecio.Rows.Count - 1 Then
                        dgPrecio.CurrentCell = dgPrecio.Rows(indice).Cells(0)
                    ElseIf dgPrecio.Rows.Count > 0 Then
                        dgPrecio.CurrentCell = dgPrecio.Rows(dgPrecio.Rows.Count - 1).Cells(0)
                    End If

                    If dtPrecio.Rows.Count > 0 Then
                        ' For example, deleting one row out of five leaves the caption as "Precio
                        ' (4)".
                        TabControl1.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
                    Else
                        TabControl1.TabPages("TabPagePrecio").Text = "Precio"
                    End If

                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same delete flow for dgMonto and dtMonto; this is the same table the amount edit patches, so
    ''' rows removed here also leave that edit's grid.
    ''' </summary>
    Private Sub cmdBorrarMonto_Click(sender As Object, e As EventArgs) Handles cmdBorrarMonto.Click
        Dim indice As Integer

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then
            If ValidaDatos() = False Then
                Exit Sub
            End If

            ' VALIDO QUE HAYA REGISTROS SELECCIONADOS
            If dgMonto.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If

            If MessageBox.Show("Está seguro que desea eliminar " & dgMonto.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                ' TOMO EL PRIMER INDICE
                indice = dgMonto.CurrentRow.Index

                Try
                    ' BORRO LAS FILAS SELECCIONADAS
                    For Each registro As DataGridViewRow In dgMonto.SelectedRows
                        ' ELIMINA EN SQL SERVER
                        oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_MONTO(Long.Parse(txtLegajo.Text), CInt(registro.Cells("dgcMontoCodigo").Value))

                        ' ELIMINO EL REGISTRO EN DATATABLE
                        dtMonto.Rows.Remove(dtMonto.Rows.Find(CType(registro.Cells("dgcMontoCodigo").Value, Integer)))
                    Next

                    ' BUSCO EL SIGUIENTE ITEM PARA QUE QUEDA SELECCIONADO
                    If indice <= dgMonto.Rows.Count - 1 Then
                        dgMonto.CurrentCell = dgMonto.Rows(indice).Cells(0)
                    ElseIf dgMonto.Rows.Count > 0 Then
                        dgMonto.CurrentCell = dgMonto.Rows(dgMonto.Rows.Count - 1).Cells(0)
                    End If

                    ' The count comes from dtMonto, not from the grid rows, so the caption follows
                    ' the data actually held.
                    If dtMonto.Rows.Count > 0 Then
                        TabControl1.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
                    Else
                        TabControl1.TabPages("TabPageMonto").Text = "Monto"
                    End If

                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Bound to cmdBorrarIncluir through its Handles clause, not through its name; it runs the
    ''' shared delete flow on dgIncluir, dtIncluir and TabPageIncluir.
    ''' </summary>
    Private Sub cmdBorrarInclusion_Click(sender As Object, e As EventArgs) Handles cmdBorrarIncluir.Click
        Dim indice As Integer

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then
            If ValidaDatos() = False Then
                Exit Sub
            End If

            ' VALIDO QUE HAYA REGISTROS SELECCIONADOS
            If dgIncluir.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If

            ' As in the other deletes, any answer other than No goes ahead, and No is the default
            ' button.
            If MessageBox.Show("Está seguro que desea eliminar " & dgIncluir.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                ' TOMO EL PRIMER INDICE
                indice = dgIncluir.CurrentRow.Index

                Try
                    ' BORRO LAS FILAS SELECCIONADAS
                    For Each registro As DataGridViewRow In dgIncluir.SelectedRows
                        ' ELIMINA EN SQL SERVER
                        oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR(Long.Parse(txtLegajo.Text), CInt(registro.Cells("dgcIncluirCodigo").Value))

                        ' ELIMINO EL REGISTRO EN DATATABLE
                        dtIncluir.Rows.Remove(dtIncluir.Rows.Find(CType(registro.Cells("dgcIncluirCodigo").Value, Integer)))
                    Next

                    ' BUSCO EL SIGUIENTE ITEM PARA QUE QUEDA SELECCIONADO
                    If indice <= dgIncluir.Rows.Count - 1 Then
                        ' Moves the selection to the row after the deleted block, or to the last
                        ' row below, using the index saved before the loop.
                        dgIncluir.CurrentCell = dgIncluir.Rows(indice).Cells(0)
                    ElseIf dgIncluir.Rows.Count > 0 Then
                        dgIncluir.CurrentCell = dgIncluir.Rows(dgIncluir.Rows.Count - 1).Cells(0)
                    End If

                    If dtIncluir.Rows.Count > 0 Then
                        TabControl1.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
                    Else
                        TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
                    End If

                    ' The confirmation text is the same however many rows were removed.
                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If

    End Sub

End Class
