' Deletes and edits the per-employee monthly concept entries shown on the form's tabs, where each
' tab pairs a grid with a DataTable for one kind of value (cantidad, monto, valido, importe,
' precio and others). Each delete or edit handler first checks the user's permission on the
' "CONCEPTOS MENSUALES" option and then calls ValidaDatos. Each record is keyed by its legajo plus
' the year and month taken from txtPeriodo and the concept code in txtCodigo. A change is written
' through the matching data object first, then copied into the local DataTable, and then the tab's
' MuestraTotales routine recalculates its totals. The Insert and Delete keys in the grids reach
' the same button handlers, and leaving the period field clears the chosen concept and the loaded
' data.
Partial Class frmLegajosConceptosMensualesPorCodigo
    Inherits System.Windows.Forms.Form

#Region "Rutinas Generales"

    ''' <summary>
    ''' Deletes every selected row of the Cantidad grid for the current period and concept code.
    ''' Checks run in order: delete permission, ValidaDatos, at least one selected row, then a
    ''' confirmation. The handler simply returns when any check fails.
    ''' </summary>
    Private Sub cmdBorrarCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarCantidad.Click
        Dim vIndice As Integer
        If (oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES")) Then
            If (ValidaDatos()) Then
                If dgCantidad.SelectedRows.Count = 0 Then
                    MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' Button2 ("No") is the default button, so pressing Enter at the prompt cancels
                ' the delete. Only an explicit "Yes" goes on, because the result is compared
                ' against vbNo, whose value is the same as DialogResult.No.
                If MessageBox.Show("Está seguro que desea eliminar " & dgCantidad.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> vbNo Then
                    ' The current row position is saved before any row is removed, so the cursor
                    ' can return to about the same place once the deletions are done.
                    vIndice = dgCantidad.CurrentRow.Index
                    Try
                        Dim oRow As DataGridViewRow
                        For Each oRow In dgCantidad.SelectedRows
                            ' Each selected legajo is deleted in the database before its local row
                            ' is removed. If any call throws partway through, the records already
                            ' handled stay deleted, both in the database and in dtCantidad. The
                            ' cursor, title and total updates below are then skipped, and only the
                            ' error message appears.
                            oLEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD.DELETE_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD(oRow.Cells("dgcCantidadLegajo").Value,
                                                                                                              GetAnioPeriodo(txtPeriodo.Text),
                                                                                                              GetMesPeriodo(txtPeriodo.Text),
                                                                                                              Integer.Parse(txtCodigo.Text))
                            ' Rows.Find searches dtCantidad's primary key, so the table must have
                            ' its legajo column set as the key. CLng turns the cell value into a
                            ' Long so it matches that key's type.
                            dtCantidad.Rows.Remove(dtCantidad.Rows.Find(CLng(oRow.Cells("dgcCantidadLegajo").Value)))
                        Next

                        'Muestra la siguiente linea despues de borrar
                        If dgCantidad.Rows.Count - 1 >= vIndice Then
                            ' The row that slid into the saved position becomes current. Example:
                            ' with 5 rows and the cursor on index 2, deleting that one row leaves
                            ' 4 rows, and index 2 now holds the row that followed it. With the
                            ' cursor on index 4 and rows 3 and 4 deleted, 3 rows remain and 2 >= 4
                            ' is false, so the last row (index 2) is chosen. If every row was
                            ' deleted, no current cell is set.
                            dgCantidad.CurrentCell = dgCantidad.Rows(vIndice).Cells(0)
                        ElseIf dgCantidad.Rows.Count > 0 Then
                            dgCantidad.CurrentCell = dgCantidad.Rows(dgCantidad.Rows.Count - 1).Cells(0)
                        End If
                        'Modifica el titulo para mostrar la cantidad de lineas
                        If dtCantidad.Rows.Count > 0 Then
                            ' The tab caption shows the number of rows left, for example "Cantidad
                            ' (3)". When the table is empty it goes back to the plain caption,
                            ' with no "(0)".
                            TabControl1.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
                        Else
                            TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
                        End If
                        'Totales
                        MuestraTotalesCantidad()
                        'Mensaje
                        MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        ' Any failure (a parse error, a database error, or a failed lookup) is
                        ' reported with its exception text. Rows removed before the failure are
                        ' not put back.
                        MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf &
                                        ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like the Cantidad delete, but against dgMonto, dtMonto and the Monto data object.
    ''' </summary>
    Private Sub cmdBorrarMonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarMonto.Click
        Dim vIndice As Integer
        If (oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES")) Then
            If (ValidaDatos()) Then
                If dgMonto.SelectedRows.Count = 0 Then
                    MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If MessageBox.Show("Está seguro que desea eliminar " & dgMonto.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> vbNo Then
                    vIndice = dgMonto.CurrentRow.Index
                    Try
                        Dim oRow As DataGridViewRow
                        For Each oRow In dgMonto.SelectedRows
                            ' The legajo cell is converted to text and parsed as a Long, both for
                            ' the database call and for the key lookup below. A blank or
                            ' non-numeric cell throws and ends the loop in the Catch.
                            oLEGAJOS_CONCEPTOS_MENSUALES_MONTO.DELETE_LEGAJOS_CONCEPTOS_MENSUALES_MONTO(Long.Parse(oRow.Cells("dgcMontoLegajo").Value.ToString),
                                                                                                        GetAnioPeriodo(txtPeriodo.Text),
                                                                                                        GetMesPeriodo(txtPeriodo.Text),
                                                                                                        Integer.Parse(txtCodigo.Text))
                            dtMonto.Rows.Remove(dtMonto.Rows.Find(Long.Parse(oRow.Cells("dgcMontoLegajo").Value.ToString)))
                        Next

                        'Muestra la siguiente linea despues de borrar
                        If dgMonto.Rows.Count - 1 >= vIndice Then
                            dgMonto.CurrentCell = dgMonto.Rows(vIndice).Cells(0)
                        ElseIf dgMonto.Rows.Count > 0 Then
                            dgMonto.CurrentCell = dgMonto.Rows(dgMonto.Rows.Count - 1).Cells(0)
                        End If
                        'Modifica el titulo para mostrar la cantidad de lineas
                        If dtMonto.Rows.Count > 0 Then
                            ' The caption becomes, for example, "Monto (2)" after the delete. With
                            ' no rows it reads "Monto".
                            TabControl1.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
                        Else
                            TabControl1.TabPages("TabPageMonto").Text = "Monto"
                        End If
                        'Totales
                        MuestraTotalesMonto()
                        'Mensaje
                        MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf &
                                        ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like the other delete handlers, but against dgValido and dtValido. It uses the same
    ''' permission option, so a user allowed to delete on one tab may delete on all of them.
    ''' </summary>
    Private Sub cmdBorrarValido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarValido.Click
        Dim vIndice As Integer
        If (oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES")) Then
            If (ValidaDatos()) Then
                If dgValido.SelectedRows.Count = 0 Then
                    MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If MessageBox.Show("Está seguro que desea eliminar " & dgValido.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> vbNo Then
                    vIndice = dgValido.CurrentRow.Index
                    Try
                        Dim oRow As DataGridViewRow
                        For Each oRow In dgValido.SelectedRows
                            ' A row is removed from dtValido only after its database delete
                            ' returns without throwing, so the local table never loses a row whose
                            ' delete call failed.
                            oLEGAJOS_CONCEPTOS_MENSUALES_VALIDO.DELETE_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO(Long.Parse(oRow.Cells("dgcValidoLegajo").Value.ToString),
                                                                                                          GetAnioPeriodo(txtPeriodo.Text),
                                                                                                          GetMesPeriodo(txtPeriodo.Text),
                                                                                                          Integer.Parse(txtCodigo.Text))
                            dtValido.Rows.Remove(dtValido.Rows.Find(Long.Parse(oRow.Cells("dgcValidoLegajo").Value.ToString)))
                        Next

                        'Muestra la siguiente linea despues de borrar
                        If dgValido.Rows.Count - 1 >= vIndice Then
                            dgValido.CurrentCell = dgValido.Rows(vIndice).Cells(0)
                        ElseIf dgValido.Rows.Count > 0 Then
                            dgValido.CurrentCell = dgValido.Rows(dgValido.Rows.Count - 1).Cells(0)
                        End If
                        'Modifica el titulo para mostrar la cantidad de lineas
                        If dtValido.Rows.Count > 0 Then
                            ' The row count in the caption comes from dtValido, not from the grid,
                            ' so it counts every row in the table whether or not the grid shows
                            ' it.
                            TabControl1.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
                        Else
                            TabControl1.TabPages("TabPageValido").Text = "Valido"
                        End If
                        'Totales
                        MuestraTotalesValido()
                        'Mensaje
                        MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf &
                                        ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closing the form ends the session with no save step, because each delete or edit has already
    ''' been written to the database when it was confirmed.
    ''' </summary>
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Insert opens the new-record handler and Delete runs the delete handler for the Precio grid.
    ''' The KeyEventArgs is passed on as the EventArgs, so the button handlers act the same whether
    ''' they were clicked or reached from the keyboard.
    ''' </summary>
    Private Sub dgPrecio_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgPrecio.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoPrecio_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarPrecio_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Gives the same keyboard shortcuts to the Importe grid: Insert adds and Delete removes the
    ''' selected rows.
    ''' </summary>
    Private Sub dgImporte_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgImporte.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoImporte_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarImporte_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Delete here goes through cmdBorrarMonto_Click, so it still asks for permission and
    ''' confirmation before removing anything.
    ''' </summary>
    Private Sub dgMonto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgMonto.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoMonto_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarMonto_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Same keyboard routing for the Porcentaje grid.
    ''' </summary>
    Private Sub dgPorcentaje_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgPorcentaje.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoPorcentaje_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarPorcentaje_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Same keyboard routing for the Incluir grid.
    ''' </summary>
    Private Sub dgIncluir_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgIncluir.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoIncluir_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarIncluir_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Delete on the Valido grid deletes every selected row, not only the one under the cursor,
    ''' once the prompt is confirmed.
    ''' </summary>
    Private Sub dgValido_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgValido.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoValido_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarValido_Click(sender, e)
        End If
    End Sub

    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        ' Selecting all the text on focus means the first keystroke replaces the whole period
        ' instead of adding to it.
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Every keystroke in the period field is filtered by KeyPressed using the Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        ' This runs whenever focus leaves the period field, even if the text did not change. The
        ' concept code and description are cleared and Limpiar is called, so a code must be chosen
        ' again before any delete or edit passes ValidaDatos with the new period.
        txtCodigo.Text = ""
        txtDescripcion.Text = ""
        Limpiar()
    End Sub

    ''' <summary>
    ''' Edits the current Importe row in a modal dialog and then saves it. This needs modify
    ''' permission, not delete permission, and acts only on the grid's current row, whatever other
    ''' rows are selected.
    ''' </summary>
    Private Sub cmdModificarImporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarImporte.Click
        Dim frmx As frmLegajosConceptosMensualesPorCodigoImporte

        If (oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES")) Then
            If (ValidaDatos()) Then
                ' Uses the dialog form's default instance, referenced by its type name. Since it
                ' is disposed at the end, the next access to that name gives a fresh instance.
                frmx = frmLegajosConceptosMensualesPorCodigoImporte
                frmx.anio = GetAnioPeriodo(txtPeriodo.Text)
                frmx.mes = GetMesPeriodo(txtPeriodo.Text)
                frmx.codigo = Integer.Parse(txtCodigo.Text)
                frmx.txtLegajo.Text = dgImporte.CurrentRow.Cells("dgcImporteLegajo").Value.ToString
                frmx.txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(dgImporte.CurrentRow.Cells("dgcImporteLegajo").Value)
                ' The value is shown with group separators, at least two decimals and up to ten.
                ' For example, 1234.5 shows as "1,234.50" and 0.123456 as "0.123456", using the
                ' current culture's separators. Decimal.Parse later accepts those group separators
                ' when it reads the edited text back.
                frmx.txtImporte.Text = Format(dgImporte.CurrentRow.Cells("dgcImporteImporte").Value, "#,##0.00########")
                frmx.txtComentarios.Text = dgImporte.CurrentRow.Cells("dgcImporteComentarios").Value.ToString
                ' Locking the legajo field and its search button keeps the record key fixed. The
                ' dialog's legajo then matches the grid's current row, and the local lookup after
                ' the save finds the same record that was updated.
                frmx.txtLegajo.Enabled = False
                frmx.cmdBuscarLegajo.Enabled = False
                ' ShowDialog blocks until the dialog closes. Its cancelado flag then decides
                ' whether anything is saved.
                frmx.ShowDialog()
                If Not frmx.cancelado Then
                    ' One timestamp is taken and used for both the database update and the local
                    ' f_modi column, so the two hold the same modification time.
                    Dim dtValue As Date = Date.Now
                    Dim oRow As DataRow
                    Try
                        ' The database is updated first. If this call or either parse throws, the
                        ' local row is left as it was and only the exception text is shown.
                        oLEGAJOS_CONCEPTOS_MENSUALES_IMPORTE.UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE(Long.Parse(frmx.txtLegajo.Text),
                                                                                                        frmx.anio,
                                                                                                        frmx.mes,
                                                                                                        Integer.Parse(txtCodigo.Text),
                                                                                                        Decimal.Parse(frmx.txtImporte.Text),
                                                                                                        frmx.txtComentarios.Text,
                                                                                                        dtValue)

                        ' The row is found by its primary key, the legajo in the current grid row.
                        ' The name, amount, comments and f_modi columns are then overwritten to
                        ' match what was just saved.
                        oRow = dtImporte.Rows.Find(dgImporte.CurrentRow.Cells("dgcImporteLegajo").Value)
                        oRow.Item("nombre") = frmx.txtNombre.Text
                        oRow.Item("importe") = Decimal.Parse(frmx.txtImporte.Text)
                        oRow.Item("comentarios") = frmx.txtComentarios.Text
                        oRow.Item("f_modi") = dtValue
                        ' Totals are recalculated from dtImporte after the row changes, so the
                        ' footer reflects the new amount.
                        MuestraTotalesImporte()
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                ' The dialog is closed and disposed whether the edit was saved or cancelled, so
                ' its fields do not carry over into the next edit.
                frmx.Close()
                frmx.Dispose()
                frmx = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same edit flow as the Importe handler, but for the Cantidad tab. The amount field is
    ''' txtCantidad and the local column is "cantidad".
    ''' </summary>
    Private Sub cmdModificarCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarCantidad.Click
        Dim frmx As frmLegajosConceptosMensualesPorCodigoCantidad

        If (oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES")) Then
            If (ValidaDatos()) Then
                frmx = frmLegajosConceptosMensualesPorCodigoCantidad
                frmx.anio = GetAnioPeriodo(txtPeriodo.Text)
                frmx.mes = GetMesPeriodo(txtPeriodo.Text)
                frmx.codigo = Integer.Parse(txtCodigo.Text)
                frmx.txtLegajo.Text = dgCantidad.CurrentRow.Cells("dgcCantidadLegajo").Value.ToString
                frmx.txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(dgCantidad.CurrentRow.Cells("dgcCantidadLegajo").Value)
                ' The quantity gets the same format as the amounts. For example, 3 appears as
                ' "3.00", and Decimal.Parse later reads it back as 3.
                frmx.txtCantidad.Text = Format(dgCantidad.CurrentRow.Cells("dgcCantidadCantidad").Value, "#,##0.00########")
                frmx.txtComentarios.Text = dgCantidad.CurrentRow.Cells("dgcCantidadComentarios").Value.ToString
                frmx.txtLegajo.Enabled = False
                frmx.cmdBuscarLegajo.Enabled = False
                frmx.ShowDialog()
                If Not frmx.cancelado Then
                    Dim dtValue As Date = Date.Now
                    Dim oRow As DataRow
                    Try
                        ' The year and month come from the dialog's anio and mes, which were set
                        ' from the same period text above. The code is parsed again from
                        ' txtCodigo.
                        oLEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD.UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD(Long.Parse(frmx.txtLegajo.Text),
                                                                                                        frmx.anio,
                                                                                                        frmx.mes,
                                                                                                        Integer.Parse(txtCodigo.Text),
                                                                                                        Decimal.Parse(frmx.txtCantidad.Text),
                                                                                                        frmx.txtComentarios.Text,
                                                                                                        dtValue)

                        ' The grid's current legajo is the lookup key here, which is valid because
                        ' the dialog's legajo field was locked against change.
                        oRow = dtCantidad.Rows.Find(dgCantidad.CurrentRow.Cells("dgcCantidadLegajo").Value)
                        oRow.Item("nombre") = frmx.txtNombre.Text
                        oRow.Item("cantidad") = Decimal.Parse(frmx.txtCantidad.Text)
                        oRow.Item("comentarios") = frmx.txtComentarios.Text
                        oRow.Item("f_modi") = dtValue
                        ' MuestraTotalesCantidad runs only after a successful save. A cancelled or
                        ' failed edit leaves the totals as they were.
                        MuestraTotalesCantidad()
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                frmx.Close()
                frmx.Dispose()
                frmx = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same edit flow for the Precio tab, writing the "precio" column and recalculating with
    ''' MuestraTotalesPrecio.
    ''' </summary>
    Private Sub cmdModificarPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarPrecio.Click
        Dim frmx As frmLegajosConceptosMensualesPorCodigoPrecio

        If (oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES")) Then
            If (ValidaDatos()) Then
                frmx = frmLegajosConceptosMensualesPorCodigoPrecio
                frmx.anio = GetAnioPeriodo(txtPeriodo.Text)
                frmx.mes = GetMesPeriodo(txtPeriodo.Text)
                frmx.codigo = Integer.Parse(txtCodigo.Text)
                frmx.txtLegajo.Text = dgPrecio.CurrentRow.Cells("dgcPrecioLegajo").Value.ToString
                frmx.txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(dgPrecio.CurrentRow.Cells("dgcPrecioLegajo").Value)
                ' The price goes into the dialog formatted with group separators and between two
                ' and ten decimals.
                frmx.txtPrecio.Text = Format(dgPrecio.CurrentRow.Cells("dgcPrecioPrecio").Value, "#,##0.00########")
                frmx.txtComentarios.Text = dgPrecio.CurrentRow.Cells("dgcPrecioComentarios").Value.ToString
                frmx.txtLegajo.Enabled = False
                frmx.cmdBuscarLegajo.Enabled = False
                frmx.ShowDialog()
                If Not frmx.cancelado Then
                    Dim dtValue As Date = Date.Now
                    Dim oRow As DataRow
                    Try
                        ' The saved price is whatever Decimal.Parse reads from the dialog text.
                        ' Text that does not parse sends control to the Catch before anything is
                        ' written.
                        oLEGAJOS_CONCEPTOS_MENSUALES_PRECIO.UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO(Long.Parse(frmx.txtLegajo.Text),
                                                                                                        frmx.anio,
                                                                                                        frmx.mes,
                                                                                                        Integer.Parse(txtCodigo.Text),
                                                                                                        Decimal.Parse(frmx.txtPrecio.Text),
                                                                                                        frmx.txtComentarios.Text,
                                                                                                        dtValue)

                        ' The local row is updated in place and not reloaded, so the grid shows
                        ' the change without another database query.
                        oRow = dtPrecio.Rows.Find(dgPrecio.CurrentRow.Cells("dgcPrecioLegajo").Value)
                        oRow.Item("nombre") = frmx.txtNombre.Text
                        oRow.Item("precio") = Decimal.Parse(frmx.txtPrecio.Text)
                        oRow.Item("comentarios") = frmx.txtComentarios.Text
                        oRow.Item("f_modi") = dtValue
                        MuestraTotalesPrecio()
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                ' The dialog is released after every use, so the next edit starts from a new
                ' default instance.
                frmx.Close()
                frmx.Dispose()
                frmx = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same edit flow for the Monto tab. The dialog is preloaded from dgMonto's current row, and
    ''' the "monto" column is written back after a successful save.
    ''' </summary>
    Private Sub cmdModificarMonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarMonto.Click
        Dim frmx As frmLegajosConceptosMensualesPorCodigoMonto

        If (oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES")) Then
            If (ValidaDatos()) Then
                frmx = frmLegajosConceptosMensualesPorCodigoMonto
                frmx.anio = GetAnioPeriodo(txtPeriodo.Text)
                frmx.mes = GetMesPeriodo(txtPeriodo.Text)
                frmx.codigo = Integer.Parse(txtCodigo.Text)
                frmx.txtLegajo.Text = dgMonto.CurrentRow.Cells("dgcMontoLegajo").Value.ToString
                frmx.txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(dgMonto.CurrentRow.Cells("dgcMontoLegajo").Value)
                ' The monto cell is formatted for editing, for example 1500 as "1,500.00" with the
                ' current culture's separators.
                frmx.txtMonto.Text = Format(dgMonto.CurrentRow.Cells("dgcMontoMonto").Value, "#,##0.00########")
                frmx.txtComentarios.Text = dgMonto.CurrentRow.Cells("dgcMontoComentarios").Value.ToString
                frmx.txtLegajo.Enabled = False
                frmx.cmdBuscarLegajo.Enabled = False
                frmx.ShowDialog()
                If Not frmx.cancelado Then
                    Dim dtValue As Date = Date.Now
                    Dim oRow As DataRow
                    Try
                        ' The update uses the legajo from the locked dialog field, the period from
                        ' the dialog, and the form's concept code, so the key is the same as the
                        ' row being edited.
                        oLEGAJOS_CONCEPTOS_MENSUALES_MONTO.UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_MONTO(Long.Parse(frmx.txtLegajo.Text),
                                                                                                    frmx.anio,
                                                                                                    frmx.mes,
                                                                                                    Integer.Parse(txtCodigo.Text),
                                                                                                    Decimal.Parse(frmx.txtMonto.Text),
                                                                                                    frmx.txtComentarios.Text,
                                                                                                    dtValue)

                        ' f_modi gets the same dtValue that was sent to the database, so the
                        ' grid's modification time matches the stored one.
                        oRow = dtMonto.Rows.Find(dgMonto.CurrentRow.Cells("dgcMontoLegajo").Value)
                        oRow.Item("nombre") = frmx.txtNombre.Text
                        oRow.Item("monto") = Decimal.Parse(frmx.txtMonto.Text)
                        oRow.Item("comentarios") = frmx.txtComentarios.Text
                        oRow.Item("f_modi") = dtValue
                        ' MuestraTotalesMonto refreshes the Monto totals only after both the
                        ' database write and the local row update have succeeded.
                        MuestraTotalesMonto()
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                ' Close and Dispose also run after a cancel, so a cancelled dialog does not remain
                ' in memory.
                frmx.Close()
                frmx.Dispose()
                frmx = Nothing
            End If
        End If
    End Sub


#End Region


End Class
