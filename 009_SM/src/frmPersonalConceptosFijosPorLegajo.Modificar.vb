' Handles the edit actions of the per-employee fixed-concepts form: adding an inclusion entry,
' deleting selected rows from the vigencia, importe and porcentaje grids, and changing one
' importe, porcentaje, precio or cantidad value. Each data-changing handler passes the same gate
' in order: the user's add, delete or modify permission for SUELDOS/PERSONAL/CONCEPTOS FIJOS, then
' ValidaDatos, then a check that the legajo in txtLegajo is active. Changes are written through
' oLEGAJOS_CONCEPTOS_FIJOS first and then mirrored into the form's DataTables, so the grids show
' the change without a reload. Add and modify go through modal child dialogs reached with
' My.Forms, which expose legajo, cancelado and their text fields to this form.
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmPersonalConceptosFijosPorLegajo
    Inherits Form

    ''' <summary>
    ''' Opens the inclusion dialog for the legajo in txtLegajo. Unless the dialog reports cancelado,
    ''' it inserts the entry in the database and then appends a matching row to dtIncluir.
    ''' </summary>
    Private Sub cmdNuevoIncluir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevoIncluir.Click

        ' AndAlso short-circuits, so ValidaDatos runs only when the user holds the add permission.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            ' An inactive legajo (SELECT_ACTIVO returns False) is refused, and focus goes back to
            ' txtLegajo so the user can enter another.
            If oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
            Else
                ' The dialog is the My.Forms default instance. It receives the legajo before
                ' ShowDialog, and its fields are read back after it closes.
                With My.Forms.frmPersonalConceptosFijosPorLegajoIncluir
                    .legajo = Long.Parse(txtLegajo.Text)
                    .ShowDialog()
                    ' Cancelling leaves both the database and dtIncluir untouched.
                    If .cancelado = True Then
                    Else
                        ' One timestamp is captured so the value stored by the insert and the
                        ' f_alta shown in the grid are identical.
                        Dim vAlta As Date = Date.Now
                        Try
                            ' SelectedIndex 1 maps to True, while index 0, or -1 when nothing is
                            ' selected, maps to False. The database write comes first, so if it
                            ' throws, no local row is added.
                            oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR(Long.Parse(txtLegajo.Text), Integer.Parse(.txtCodigo.Text), CBool(IIf(.txtIncluir.SelectedIndex = 1, True, False)), .txtComentarios.Text, vAlta)

                            ' The new row mirrors the inserted record.
                            Dim vRow As DataRow = dtIncluir.NewRow
                            vRow.Item("codigo") = .txtCodigo.Text
                            vRow.Item("descripcion") = .txtDescripcion.Text
                            vRow.Item("incluir") = CBool(IIf(.txtIncluir.SelectedIndex = 1, True, False))
                            vRow.Item("comentarios") = .txtComentarios.Text
                            vRow.Item("f_alta") = vAlta
                            ' f_modi is DBNull because the entry has never been modified.
                            vRow.Item("f_modi") = System.DBNull.Value
                            dtIncluir.Rows.Add(vRow)

                            ' Moves the binding source onto the just-added row, found by its code,
                            ' so it becomes the current grid row.
                            bsIncluir.Position = bsIncluir.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                            ' The tab caption always carries the count here, e.g. "Incluir (3)"
                            ' after the third row is added.
                            TabControl1.TabPages.Item("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            ' Errors from the insert or from building the local row are shown and
                            ' not rethrown.
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                    ' Close and Dispose sit outside the Try, so the dialog is released on success,
                    ' on error and on cancel. After Dispose, the next My.Forms access creates a
                    ' fresh instance, so no field values carry over to the next call.
                    .Close()
                    .Dispose()
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes every selected vigencia row for the legajo with one database call per row, removing
    ''' each from dtVigencia by its code. It then restores a current row and refreshes the tab
    ''' caption.
    ''' </summary>
    Private Sub cmdBorrarVigencia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBorrarVigencia.Click

        Dim vDGRowIndex As Integer

        ' Deleting requires the delete permission, not the add one used for inclusions.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            ' The selection is checked before the legajo status, so an empty selection is reported
            ' without querying the legajo.
            If dgVigencia.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
            ElseIf MessageBox.Show("Está seguro que desea eliminar " & dgVigencia.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                ' The current row index is saved before deleting so the cursor can return to the
                ' same position afterwards.
                vDGRowIndex = dgVigencia.CurrentRow.Index
                Try
                    For Each vDGRV As DataGridViewRow In dgVigencia.SelectedRows
                        oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(Long.Parse(txtLegajo.Text), CInt(vDGRV.Cells("dgcVigenciaCodigo").Value))
                        ' Rows.Find searches dtVigencia's primary key, so the code cell must hold
                        ' that key value. An exception partway stops the loop: rows already
                        ' handled stay deleted in both the database and the table, later ones
                        ' remain, and the reposition and caption steps are skipped.
                        dtVigencia.Rows.Remove(dtVigencia.Rows.Find(CInt(vDGRV.Cells("dgcVigenciaCodigo").Value)))
                    Next

                    ' Example: with rows 0–4 and row 2 current, deleting rows 2 and 3 leaves three
                    ' rows, so index 2 still exists and stays current. With row 4 current,
                    ' deleting rows 3 and 4 leaves three rows, so the last one (index 2) becomes
                    ' current. An emptied grid gets no current cell.
                    If dgVigencia.Rows.Count - 1 >= vDGRowIndex Then
                        dgVigencia.CurrentCell = dgVigencia.Rows(vDGRowIndex).Cells(0)
                    ElseIf dgVigencia.Rows.Count > 0 Then
                        dgVigencia.CurrentCell = dgVigencia.Rows(dgVigencia.Rows.Count - 1).Cells(0)
                    End If

                    ' The caption shows the remaining count, or the bare label once the table is
                    ' empty.
                    If dtVigencia.Rows.Count > 0 Then
                        TabControl1.TabPages.Item("TabPageVigencia").Text = "Vigencia (" & dtVigencia.Rows.Count & ")"
                    Else
                        TabControl1.TabPages.Item("TabPageVigencia").Text = "Vigencia"
                    End If

                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Follows the same flow as cmdBorrarVigencia_Click, applied to dgImporte, dtImporte and the
    ''' importe delete call.
    ''' </summary>
    Private Sub cmdBorrarImporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBorrarImporte.Click

        Dim vDGRowIndex As Integer

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            If dgImporte.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
            ElseIf MessageBox.Show("Está seguro que desea eliminar " & dgImporte.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                ' Saved before the loop for repositioning, as in the vigencia handler.
                vDGRowIndex = dgImporte.CurrentRow.Index
                Try
                    For Each vDGRV As DataGridViewRow In dgImporte.SelectedRows
                        oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE(Long.Parse(txtLegajo.Text), CInt(vDGRV.Cells("dgcImporteCodigo").Value))
                        ' The code is read from the dgcImporteCodigo cell and used both for the
                        ' database delete and as the dtImporte primary key.
                        dtImporte.Rows.Remove(dtImporte.Rows.Find(CInt(vDGRV.Cells("dgcImporteCodigo").Value)))
                    Next

                    ' Keeps the saved position if it still exists, otherwise falls back to the
                    ' last row.
                    If dgImporte.Rows.Count - 1 >= vDGRowIndex Then
                        dgImporte.CurrentCell = dgImporte.Rows(vDGRowIndex).Cells(0)
                    ElseIf dgImporte.Rows.Count > 0 Then
                        dgImporte.CurrentCell = dgImporte.Rows(dgImporte.Rows.Count - 1).Cells(0)
                    End If

                    ' Keeps the Importe tab caption in step with the remaining row count.
                    If dtImporte.Rows.Count > 0 Then
                        TabControl1.TabPages.Item("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
                    Else
                        TabControl1.TabPages.Item("TabPageImporte").Text = "Importe"
                    End If

                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Close()
    End Sub

    ''' <summary>
    ''' Follows the same flow as the other delete handlers, for dgPorcentaje, dtPorcentaje and the
    ''' porcentaje delete call.
    ''' </summary>
    Private Sub cmdBorrarPorcentaje_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBorrarPorcentaje.Click

        Dim vDGRowIndex As Integer

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            If dgPorcentaje.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
            ElseIf MessageBox.Show("Está seguro que desea eliminar " & dgPorcentaje.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                vDGRowIndex = dgPorcentaje.CurrentRow.Index
                Try
                    For Each vDGRV As DataGridViewRow In dgPorcentaje.SelectedRows
                        oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE(Long.Parse(txtLegajo.Text), CInt(vDGRV.Cells("dgcPorcentajeCodigo").Value))
                        ' Removal is by primary key, so the DataTable row goes even if grid
                        ' sorting has changed the row order.
                        dtPorcentaje.Rows.Remove(dtPorcentaje.Rows.Find(CInt(vDGRV.Cells("dgcPorcentajeCodigo").Value)))
                    Next

                    ' Repositions as in the vigencia handler: same index if it is still valid,
                    ' otherwise the last row.
                    If dgPorcentaje.Rows.Count - 1 >= vDGRowIndex Then
                        dgPorcentaje.CurrentCell = dgPorcentaje.Rows(vDGRowIndex).Cells(0)
                    ElseIf dgPorcentaje.Rows.Count > 0 Then
                        dgPorcentaje.CurrentCell = dgPorcentaje.Rows(dgPorcentaje.Rows.Count - 1).Cells(0)
                    End If

                    If dtPorcentaje.Rows.Count > 0 Then
                        TabControl1.TabPages.Item("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
                    Else
                        TabControl1.TabPages.Item("TabPagePorcentaje").Text = "Porcentaje"
                    End If

                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick a legajo through the search helper and loads it into the header fields.
    ''' </summary>
    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click

        ' The two flags are passed as they stand. A result of 0 is treated as no selection and
        ' leaves the fields unchanged.
        Dim vLegajo As Long = mBusarLegajo.BuscarLegajo(True, False)

        If vLegajo <> 0 Then
            txtLegajo.Text = vLegajo.ToString
            ' The name is fetched separately from oLEGAJOS; the search result supplies only the
            ' number.
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(vLegajo)
            ' Focus goes to txtLegajo first, so SendTab moves on from that field as if the user
            ' had typed the number and pressed Tab.
            txtLegajo.Focus()
            SendTab()
        End If

    End Sub

    ''' <summary>
    ''' Edits the importe of the current dgImporte row through a modal dialog, then updates the
    ''' database and the matching dtImporte row.
    ''' </summary>
    Private Sub cmdModificarImporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModificarImporte.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            ' Uses CurrentRow rather than SelectedRows, so a single row is edited. With no current
            ' row, the action stops.
            If IsNothing(dgImporte.CurrentRow) Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
            Else
                With My.Forms.frmPersonalConceptosFijosPorLegajoImporte
                    .legajo = Long.Parse(txtLegajo.Text)
                    ' The dialog is prefilled from the grid cells of the current row.
                    .txtCodigo.Text = dgImporte.CurrentRow.Cells("dgcImporteCodigo").Value.ToString
                    .txtDescripcion.Text = dgImporte.CurrentRow.Cells("dgcImporteDescripcion").Value.ToString
                    ' The format keeps at least two and up to ten decimals with group separators.
                    ' For example, 1234.5 becomes 1,234.50 under a culture with comma grouping and
                    ' point decimals. Decimal.Parse further down reads grouped text like this
                    ' back.
                    .txtImporte.Text = Format(dgImporte.CurrentRow.Cells("dgcImporteImporte").Value, "#,##0.00########")
                    .txtComentarios.Text = dgImporte.CurrentRow.Cells("dgcImporteComentarios").Value.ToString

                    ' Both the code field and its search button are locked because the code is the
                    ' key used for the update and for dtImporte.Rows.Find; changing it would
                    ' target another row.
                    .txtCodigo.Enabled = False
                    .cmdBuscarConcepto.Enabled = False

                    .ShowDialog()

                    If .cancelado = True Then
                    Else
                        ' The same timestamp goes to the database and to f_modi in the grid.
                        Dim vModi As Date = Date.Now

                        Try
                            ' The arguments are parsed before the call, so malformed text in the
                            ' dialog ends in the Catch before anything is written.
                            oLEGAJOS_CONCEPTOS_FIJOS.UPDATE_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE(Long.Parse(txtLegajo.Text), Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtImporte.Text), .txtComentarios.Text, vModi)

                            ' Found by primary key after the database update has succeeded, so
                            ' only the local copy changes here.
                            Dim vRow As DataRow = dtImporte.Rows.Find(Integer.Parse(.txtCodigo.Text))
                            vRow.Item("importe") = Decimal.Parse(.txtImporte.Text)
                            vRow.Item("comentarios") = .txtComentarios.Text
                            vRow.Item("f_modi") = vModi

                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                    ' As in the add handler, the dialog is released whatever the outcome, and the
                    ' next use gets a fresh default instance.
                    .Close()
                    .Dispose()
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' Follows the same flow as cmdModificarImporte_Click, for porcentaje values in dgPorcentaje
    ''' and dtPorcentaje.
    ''' </summary>
    Private Sub cmdModificarPorcentaje_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModificarPorcentaje.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            If IsNothing(dgPorcentaje.CurrentRow) Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
            Else
                With My.Forms.frmPersonalConceptosFijosPorLegajoPorcentaje
                    .legajo = Long.Parse(txtLegajo.Text)
                    .txtCodigo.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeCodigo").Value.ToString
                    .txtDescripcion.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeDescripcion").Value.ToString
                    ' Uses the same two-to-ten-decimal format as the importe dialog, so the value
                    ' round-trips through Decimal.Parse.
                    .txtPorcentaje.Text = Format(dgPorcentaje.CurrentRow.Cells("dgcPorcentajePorcentaje").Value, "#,##0.00########")
                    .txtComentarios.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeComentarios").Value.ToString

                    ' The code is locked because it keys both the update and the dtPorcentaje
                    ' lookup.
                    .txtCodigo.Enabled = False
                    .cmdBuscarConcepto.Enabled = False

                    .ShowDialog()

                    If .cancelado = True Then
                    Else
                        Dim vModi As Date = Date.Now

                        Try
                            ' Parsing happens before the update call, so bad input reaches the
                            ' Catch with nothing written.
                            oLEGAJOS_CONCEPTOS_FIJOS.UPDATE_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE(Long.Parse(txtLegajo.Text), Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtPorcentaje.Text), .txtComentarios.Text, vModi)

                            Dim vRow As DataRow = dtPorcentaje.Rows.Find(Integer.Parse(.txtCodigo.Text))
                            vRow.Item("porcentaje") = Decimal.Parse(.txtPorcentaje.Text)
                            vRow.Item("comentarios") = .txtComentarios.Text
                            vRow.Item("f_modi") = vModi

                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                    .Close()
                    .Dispose()
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' Follows the same flow as cmdModificarImporte_Click, for precio values in dgPrecio and
    ''' dtPrecio.
    ''' </summary>
    Private Sub cmdModificarPrecio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModificarPrecio.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            If IsNothing(dgPrecio.CurrentRow) Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
            Else
                With My.Forms.frmPersonalConceptosFijosPorLegajoPrecio
                    .legajo = Long.Parse(txtLegajo.Text)
                    .txtCodigo.Text = dgPrecio.CurrentRow.Cells("dgcPrecioCodigo").Value.ToString
                    .txtDescripcion.Text = dgPrecio.CurrentRow.Cells("dgcPrecioDescripcion").Value.ToString
                    .txtPrecio.Text = Format(dgPrecio.CurrentRow.Cells("dgcPrecioPrecio").Value, "#,##0.00########")
                    .txtComentarios.Text = dgPrecio.CurrentRow.Cells("dgcPrecioComentarios").Value.ToString

                    ' Locking the code keeps the update and the dtPrecio.Rows.Find on the row that
                    ' was opened.
                    .txtCodigo.Enabled = False
                    .cmdBuscarConcepto.Enabled = False

                    .ShowDialog()

                    If .cancelado = True Then
                    Else
                        Dim vModi As Date = Date.Now

                        Try
                            ' The database is updated before the local row, so a failure here
                            ' leaves dtPrecio unchanged.
                            oLEGAJOS_CONCEPTOS_FIJOS.UPDATE_LEGAJOS_CONCEPTOS_FIJOS_PRECIO(Long.Parse(txtLegajo.Text), Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text, vModi)

                            Dim vRow As DataRow = dtPrecio.Rows.Find(Integer.Parse(.txtCodigo.Text))
                            vRow.Item("precio") = Decimal.Parse(.txtPrecio.Text)
                            vRow.Item("comentarios") = .txtComentarios.Text
                            vRow.Item("f_modi") = vModi

                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                    .Close()
                    .Dispose()
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' Follows the same flow as cmdModificarImporte_Click, for cantidad values in dgCantidad and
    ''' dtCantidad; the cantidad is handled as a Decimal.
    ''' </summary>
    Private Sub cmdModificarCantidad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModificarCantidad.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            If IsNothing(dgCantidad.CurrentRow) Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
            Else
                With My.Forms.frmPersonalConceptosFijosPorLegajoCantidad
                    .legajo = Long.Parse(txtLegajo.Text)
                    .txtCodigo.Text = dgCantidad.CurrentRow.Cells("dgcCantidadCodigo").Value.ToString
                    .txtDescripcion.Text = dgCantidad.CurrentRow.Cells("dgcCantidadDescripcion").Value.ToString
                    ' Uses the same decimal format as the other edit dialogs, so fractional
                    ' quantities keep up to ten decimals.
                    .txtCantidad.Text = Format(dgCantidad.CurrentRow.Cells("dgcCantidadCantidad").Value, "#,##0.00########")
                    .txtComentarios.Text = dgCantidad.CurrentRow.Cells("dgcCantidadComentarios").Value.ToString

                    .txtCodigo.Enabled = False
                    .cmdBuscarConcepto.Enabled = False

                    .ShowDialog()

                    If .cancelado = True Then
                    Else
                        Dim vModi As Date = Date.Now

                        Try
                            ' Parsing happens before the update call, so bad input reaches the
                            ' Catch with nothing written.
                            oLEGAJOS_CONCEPTOS_FIJOS.UPDATE_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD(Long.Parse(txtLegajo.Text), Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text, vModi)

                            ' The local row is updated only after the database call returns, and
                            ' it reuses the same vModi timestamp.
                            Dim vRow As DataRow = dtCantidad.Rows.Find(Integer.Parse(.txtCodigo.Text))
                            vRow.Item("cantidad") = Decimal.Parse(.txtCantidad.Text)
                            vRow.Item("comentarios") = .txtComentarios.Text
                            vRow.Item("f_modi") = vModi

                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                    .Close()
                    .Dispose()
                End With
            End If
        End If

    End Sub

End Class
