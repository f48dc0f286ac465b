' Deletes a concept's fixed assignments for the legajos selected in six grids (Importe,
' Porcentaje, Precio, Cantidad, Monto and Valido), and edits and reloads the Vigencia list for
' that concept. The concept code always comes from txtCodigo. Every delete handler follows the
' same order: it checks the user's delete permission and ValidaDatos, requires at least one
' selected row, and asks for confirmation. It then deletes each selected legajo through
' oLEGAJOS_CONCEPTOS_FIJOS and removes the matching row from that tab's DataTable. Finally it
' restores the cursor position, refreshes the tab caption count and recomputes totals. Grid
' KeyDown handlers send the Insert key to the new handlers and the Delete key to the delete
' handlers.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmLegajosConceptosFijosPorConcepto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the selected legajos from the Importe assignment of the current concept, both in the
    ''' database and in dtImporte, then refreshes the selection, caption and totals. The five
    ''' handlers that follow repeat this sequence for their own grid and table.
    ''' </summary>
    Private Sub cmdBorrarImporte_Click(sender As Object, e As EventArgs) Handles cmdBorrarImporte.Click
        ' AndAlso short-circuits, so ValidaDatos runs, and can show its own messages, only after
        ' the user is found to hold delete permission on SUELDOS/PERSONAL/CONCEPTOS FIJOS.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            If dgImporte.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Button2 makes No the default answer, so pressing Enter on the prompt cancels. The
            ' number shown is the count of selected grid rows, for example "eliminar 3 registros
            ' ?".
            If MessageBox.Show("Está seguro que desea eliminar " & dgImporte.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            ' The current index is captured before any row is removed, so the cursor can be put
            ' back near the same place afterwards.
            Dim PosicionFila As Integer = dgImporte.CurrentRow.Index
            Try
                For Each oRow As DataGridViewRow In dgImporte.SelectedRows
                    ' The database delete runs before the in-memory removal. If a call throws
                    ' partway, the rows already processed stay deleted in both places and the rest
                    ' stay untouched. The Catch then reports the error and skips the caption and
                    ' totals refresh.
                    oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE(CLng(oRow.Cells("dgcImporteLegajo").Value), Integer.Parse(txtCodigo.Text))

                    ' Rows.Find searches by the DataTable's primary key, so dtImporte must have a
                    ' key on the legajo column. Without a primary key, Find throws instead of
                    ' returning a row.
                    dtImporte.Rows.Remove(dtImporte.Rows.Find(CLng(oRow.Cells("dgcImporteLegajo").Value)))
                Next

                ' Example: with 5 rows and the cursor on index 1, deleting that row leaves 4 rows.
                ' Because 3 >= 1, the cursor stays at index 1, which now holds the row that
                ' followed the deleted one.
                If dgImporte.Rows.Count - 1 >= PosicionFila Then
                    dgImporte.CurrentCell = dgImporte.Rows(PosicionFila).Cells(0)
                ElseIf dgImporte.Rows.Count > 0 Then
                    dgImporte.CurrentCell = dgImporte.Rows(dgImporte.Rows.Count - 1).Cells(0)
                End If

                ' The caption shows the remaining row count, for example "Importe (4)". It drops
                ' the parentheses entirely when the table is empty.
                If dtImporte.Rows.Count > 0 Then
                    TabControl1.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
                Else
                    TabControl1.TabPages("TabPageImporte").Text = "Importe"
                End If
                ' Totals are recomputed only after every removal, so they reflect the rows that
                ' remain.
                MuestraTotalesImporte()

                ' One confirmation is shown for the whole batch, not one per row.
                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the Importe delete, but against dgPorcentaje, dtPorcentaje and the PORCENTAJE
    ''' delete call. The legajo is read from column dgcPorcentajeLegajo.
    ''' </summary>
    Private Sub cmdBorrarPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdBorrarPorcentaje.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            If dgPorcentaje.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Está seguro que desea eliminar " & dgPorcentaje.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            Dim PosicionFila As Integer = dgPorcentaje.CurrentRow.Index
            Try
                For Each oRow As DataGridViewRow In dgPorcentaje.SelectedRows
                    ' Both arguments are evaluated before the call. A non-numeric txtCodigo
                    ' therefore throws on the first row before anything is deleted, and the Catch
                    ' reports it.
                    oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE(CLng(oRow.Cells("dgcPorcentajeLegajo").Value), Integer.Parse(txtCodigo.Text))

                    ' Removing the DataRow keeps the in-memory table aligned with the database, so
                    ' the count and totals computed below match what was deleted.
                    dtPorcentaje.Rows.Remove(dtPorcentaje.Rows.Find(CLng(oRow.Cells("dgcPorcentajeLegajo").Value)))
                Next

                If dgPorcentaje.Rows.Count - 1 >= PosicionFila Then
                    dgPorcentaje.CurrentCell = dgPorcentaje.Rows(PosicionFila).Cells(0)
                ElseIf dgPorcentaje.Rows.Count > 0 Then
                    dgPorcentaje.CurrentCell = dgPorcentaje.Rows(dgPorcentaje.Rows.Count - 1).Cells(0)
                End If

                If dtPorcentaje.Rows.Count > 0 Then
                    TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
                Else
                    TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
                End If
                ' Recalculated after the caption, from whatever rows remain in dtPorcentaje.
                MuestraTotalesPorcentaje()

                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Precio variant: same checks and order, keyed on dgcPrecioLegajo, and finishing with
    ''' MuestraTotalesPrecio.
    ''' </summary>
    Private Sub cmdBorrarPrecio_Click(sender As Object, e As EventArgs) Handles cmdBorrarPrecio.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            If dgPrecio.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Está seguro que desea eliminar " & dgPrecio.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            Dim PosicionFila As Integer = dgPrecio.CurrentRow.Index
            Try
                For Each oRow As DataGridViewRow In dgPrecio.SelectedRows
                    ' The legajo cell value must convert with CLng. The same converted value is
                    ' used again to locate the DataRow.
                    oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_PRECIO(CLng(oRow.Cells("dgcPrecioLegajo").Value), Integer.Parse(txtCodigo.Text))

                    dtPrecio.Rows.Remove(dtPrecio.Rows.Find(CLng(oRow.Cells("dgcPrecioLegajo").Value)))
                Next

                If dgPrecio.Rows.Count - 1 >= PosicionFila Then
                    dgPrecio.CurrentCell = dgPrecio.Rows(PosicionFila).Cells(0)
                ElseIf dgPrecio.Rows.Count > 0 Then
                    dgPrecio.CurrentCell = dgPrecio.Rows(dgPrecio.Rows.Count - 1).Cells(0)
                End If

                If dtPrecio.Rows.Count > 0 Then
                    TabControl1.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
                Else
                    TabControl1.TabPages("TabPagePrecio").Text = "Precio"
                End If
                MuestraTotalesPrecio()

                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Cantidad variant of the same delete sequence, using dgCantidad, dtCantidad and the
    ''' TabPageCantidad caption.
    ''' </summary>
    Private Sub cmdBorrarCantidad_Click(sender As Object, e As EventArgs) Handles cmdBorrarCantidad.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            If dgCantidad.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Está seguro que desea eliminar " & dgCantidad.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            Dim PosicionFila As Integer = dgCantidad.CurrentRow.Index
            Try
                For Each oRow As DataGridViewRow In dgCantidad.SelectedRows
                    ' Each selected row produces one database call, so deleting N legajos issues N
                    ' separate deletes.
                    oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD(CLng(oRow.Cells("dgcCantidadLegajo").Value), Integer.Parse(txtCodigo.Text))

                    dtCantidad.Rows.Remove(dtCantidad.Rows.Find(CLng(oRow.Cells("dgcCantidadLegajo").Value)))
                Next

                If dgCantidad.Rows.Count - 1 >= PosicionFila Then
                    dgCantidad.CurrentCell = dgCantidad.Rows(PosicionFila).Cells(0)
                ElseIf dgCantidad.Rows.Count > 0 Then
                    dgCantidad.CurrentCell = dgCantidad.Rows(dgCantidad.Rows.Count - 1).Cells(0)
                End If

                If dtCantidad.Rows.Count > 0 Then
                    TabControl1.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
                Else
                    TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
                End If
                MuestraTotalesCantidad()

                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Monto variant of the same delete sequence, keyed on dgcMontoLegajo.
    ''' </summary>
    Private Sub cmdBorrarMonto_Click(sender As Object, e As EventArgs) Handles cmdBorrarMonto.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            If dgMonto.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Está seguro que desea eliminar " & dgMonto.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            Dim PosicionFila As Integer = dgMonto.CurrentRow.Index
            Try
                For Each oRow As DataGridViewRow In dgMonto.SelectedRows
                    oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_MONTO(CLng(oRow.Cells("dgcMontoLegajo").Value), Integer.Parse(txtCodigo.Text))

                    dtMonto.Rows.Remove(dtMonto.Rows.Find(CLng(oRow.Cells("dgcMontoLegajo").Value)))
                Next

                ' Same cursor rule as the other tabs: keep the saved index if it still exists,
                ' otherwise use the last row, otherwise leave it unset.
                If dgMonto.Rows.Count - 1 >= PosicionFila Then
                    dgMonto.CurrentCell = dgMonto.Rows(PosicionFila).Cells(0)
                ElseIf dgMonto.Rows.Count > 0 Then
                    dgMonto.CurrentCell = dgMonto.Rows(dgMonto.Rows.Count - 1).Cells(0)
                End If

                If dtMonto.Rows.Count > 0 Then
                    TabControl1.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
                Else
                    TabControl1.TabPages("TabPageMonto").Text = "Monto"
                End If
                MuestraTotalesMonto()

                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Valido variant of the same delete sequence, removing rows from dtValido through the VALIDO
    ''' delete call.
    ''' </summary>
    Private Sub cmdBorrarValido_Click(sender As Object, e As EventArgs) Handles cmdBorrarValido.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            If dgValido.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Está seguro que desea eliminar " & dgValido.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            Dim PosicionFila As Integer = dgValido.CurrentRow.Index
            Try
                For Each oRow As DataGridViewRow In dgValido.SelectedRows
                    oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_VALIDO(CLng(oRow.Cells("dgcValidoLegajo").Value), Integer.Parse(txtCodigo.Text))

                    dtValido.Rows.Remove(dtValido.Rows.Find(CLng(oRow.Cells("dgcValidoLegajo").Value)))
                Next

                If dgValido.Rows.Count - 1 >= PosicionFila Then
                    dgValido.CurrentCell = dgValido.Rows(PosicionFila).Cells(0)
                ElseIf dgValido.Rows.Count > 0 Then
                    dgValido.CurrentCell = dgValido.Rows(dgValido.Rows.Count - 1).Cells(0)
                End If

                ' When no rows remain, the caption returns to the plain "Valido".
                If dtValido.Rows.Count > 0 Then
                    TabControl1.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
                Else
                    TabControl1.TabPages("TabPageValido").Text = "Valido"
                End If
                MuestraTotalesValido()

                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Insert and Delete on dgIncluir go to the Vigencia new and delete handlers, not to handlers
    ''' named after dgIncluir. The key arguments are passed through as the EventArgs parameter.
    ''' </summary>
    Private Sub dgIncluir_KeyDown(sender As Object, e As KeyEventArgs) Handles dgIncluir.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoVigencia_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarVigencia_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Pressing Delete here goes through the same permission check and confirmation prompt as the
    ''' button, because it calls cmdBorrarImporte_Click directly.
    ''' </summary>
    Private Sub dgImporte_KeyDown(sender As Object, e As KeyEventArgs) Handles dgImporte.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoImporte_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarImporte_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The Monto, Porcentaje, Precio and Valido grids use the identical mapping, each to its own
    ''' new and delete handlers.
    ''' </summary>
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

    Private Sub dgPrecio_KeyDown(sender As Object, e As KeyEventArgs) Handles dgPrecio.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoPrecio_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarPrecio_Click(sender, e)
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
    ''' Edits the current Vigencia row in the frmLegajosConceptosFijosPorConceptoVigencia dialog and
    ''' saves it with UPDATE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA. It then copies the same values into
    ''' dtVigencia, so the grid updates without a reload. Modify permission is required here, not
    ''' delete permission.
    ''' </summary>
    Private Sub cmdModificarVigencia_Click(sender As Object, e As EventArgs) Handles cmdModificarVigencia.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            ' With no current row, for example an empty grid, there is nothing to edit, so the
            ' handler returns without a message.
            If dgVigencia.CurrentRow Is Nothing Then Exit Sub
            With frmLegajosConceptosFijosPorConceptoVigencia
                ' Tells the dialog which concept is being edited.
                .codigo = Integer.Parse(txtCodigo.Text)

                .txtLegajo.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaLegajo").Value.ToString
                .txtNombre.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaNombre").Value.ToString
                .txtDesde.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaDesde").Value.ToString
                .txtHasta.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaHasta").Value.ToString
                .txtComentarios.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaComentarios").Value.ToString
                ' mensaje is taken from the DataTable row found by legajo, not from a grid cell.
                .txtMensaje.Text = dtVigencia.Rows.Find(dgVigencia.CurrentRow.Cells("dgcVigenciaLegajo").Value).Item("mensaje").ToString

                ' Locking the legajo field and its search button keeps the key unchanged. The
                ' update therefore targets the same record, and the Find further down still
                ' locates the edited row.
                .txtLegajo.Enabled = False
                .cmdBuscarLegajo.Enabled = False

                .ShowDialog()
                ' cancelado is read after ShowDialog returns. When it is True, nothing is saved
                ' and the dialog is simply closed.
                If .cancelado = False Then
                    ' The timestamp is taken once, so the value sent to the database and the
                    ' f_modi written to the local row are identical.
                    Dim fechaGrabacion As Date = Date.Now
                    ' Grabación:
                    Try
                        ' desde and hasta are passed as the dialog's text values. The concept code
                        ' is parsed again from this form's txtCodigo.
                        oLEGAJOS_CONCEPTOS_FIJOS.UPDATE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), .txtDesde.Text, .txtHasta.Text, .txtMensaje.Text, .txtComentarios.Text, fechaGrabacion)

                        ' The local row is looked up only after the update succeeds. If the update
                        ' throws, dtVigencia keeps its old values and the error message is shown
                        ' instead.
                        Dim oFila As DataRow = dtVigencia.Rows.Find(dgVigencia.CurrentRow.Cells("dgcVigenciaLegajo").Value)
                        oFila.Item("nombre") = .txtNombre.Text
                        oFila.Item("desde") = .txtDesde.Text
                        oFila.Item("hasta") = .txtHasta.Text
                        oFila.Item("mensaje") = .txtMensaje.Text
                        oFila.Item("comentarios") = .txtComentarios.Text

                        ' Storing the same fechaGrabacion keeps the grid's modification date equal
                        ' to what was saved, without rereading it.
                        oFila.Item("f_modi") = fechaGrabacion

                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                ' Disposing after each use means a later access to the default form instance
                ' builds a new form, rather than reusing this edit's field values.
                .Close()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Reloads dtVigencia for the concept in txtCodigo and updates the Vigencia tab caption with
    ''' the row count.
    ''' </summary>
    Private Sub FillGridVigencia()
        ' Clearing first turns the Fill into a full replacement, so rows deleted in the database
        ' since the last load do not remain in the grid.
        dtVigencia.Rows.Clear()
        ' Because these are inner joins, a legajo is listed only if it has matching LEGAJOS,
        ' CATEGORIAS, SITUACIONES_REVISTA and AREAS rows. The joins add the name, the category,
        ' situation and area descriptions, and FUNCION to the vigencia columns.
        Using da As New SqlDataAdapter("SELECT LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.*, LEGAJOS.NOMBRE, CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, AREAS.DESCRIPCION AS DESCRIPCION_AREA, LEGAJOS.FUNCION FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA INNER JOIN LEGAJOS ON LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.LEGAJO = LEGAJOS.LEGAJO INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LEGAJOS.CODIGO_SITUACION INNER JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA WHERE LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' The concept code is bound as a parameter rather than concatenated into the SQL. It
            ' is sent as the textbox string.
            da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
            da.Fill(dtVigencia)
        End Using
        ' Same caption rule as the other tabs: the count in parentheses only when at least one row
        ' was loaded.
        If dtVigencia.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageVigencia").Text = "Vigencia (" & dtVigencia.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageVigencia").Text = "Vigencia"
        End If
    End Sub

End Class
