' Deletes and edits a liquidation period's variable payroll concepts, which are kept in separate
' grids and tables for amounts, active concepts, percentages and prices. Every handler first
' checks the user's permission and then checks that the period is not closed. The year, month and
' liquidation number for that check are parsed from txtPeriodo. Each change is written through
' mPeriodosLiquidacionConceptos first and only then copied into the matching DataTable, whose row
' is located by its concept code with Rows.Find. Edits open a modal dialog filled from the current
' grid row, and its cancelado flag decides whether anything is saved. After each change the tab
' caption or the totals are refreshed.
Imports QuaneVan
Imports BrimeLin

Partial Public Class frmMovimientosPeriodosLiquidacionConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes every selected amount row, first from the database and then from dtImporte.
    ''' Afterwards it restores a sensible current cell, updates the tab caption count and recomputes
    ''' the totals. An exception ends the loop: rows handled before it stay removed from both the
    ''' database and the table, and the repositioning, caption and totals steps are skipped.
    ''' </summary>
    Private Sub cmdBorrarImporte_Click(sender As Object, e As EventArgs) Handles cmdBorrarImporte.Click
        Dim indice As Integer

        ' The same module, menu and option strings are used by every handler in this file. A False
        ' result makes the handler return without a message of its own.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then
            Exit Sub
        End If

        ' Year, month and liquidation number are each parsed separately from the same period text.
        ' A closed period blocks the delete before any selection is examined.
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' SelectedRows only counts whole selected rows, so a selection made of individual cells
        ' counts as nothing here.
        If dgImporte.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Button2 makes No the default answer, so pressing Enter on the prompt does not delete
        ' anything.
        If MessageBox.Show("Está seguro que desea eliminar " & dgImporte.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Remembers the current position before rows disappear, so the cursor can return to the
        ' same place or as close to it as the shorter list allows.
        indice = dgImporte.CurrentRow.Index
        Try
            For Each fila As DataGridViewRow In dgImporte.SelectedRows
                ' The database delete runs before the local removal, so a row leaves dtImporte
                ' only after its delete call returned without throwing.
                mPeriodosLiquidacionConceptos.DELETE_LIQUIDACIONES_CONCEPTOS_IMPORTE(GetAnioPeriodo(txtPeriodo.Text),
                                                                                        GetMesPeriodo(txtPeriodo.Text),
                                                                                        GetLiquidacionPeriodo(txtPeriodo.Text),
                                                                                        CInt(fila.Cells("dgcImporteCodigo").Value))
                ' Rows.Find needs dtImporte to have a primary key on the concept code, and the
                ' grid's code cell supplies that key value.
                dtImporte.Rows.Remove(dtImporte.Rows.Find(CInt(fila.Cells("dgcImporteCodigo").Value)))
            Next fila
            ' For example, with five rows, current index 4 and rows 3 and 4 deleted, three rows
            ' remain. Rows.Count - 1 = 2 is less than 4, so the last row (index 2) becomes
            ' current. If nothing remains, no cell is set.
            If dgImporte.Rows.Count - 1 >= indice Then
                dgImporte.CurrentCell = dgImporte.Rows(indice).Cells(0)
            Else
                If dgImporte.Rows.Count > 0 Then
                    dgImporte.CurrentCell = dgImporte.Rows(dgImporte.Rows.Count - 1).Cells(0)
                End If
            End If
            ' The caption reflects the table's remaining row count, for example "Importe (3)", and
            ' falls back to the plain title when the table is empty.
            If dtImporte.Rows.Count > 0 Then
                TabControl1.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPageImporte").Text = "Importe"
            End If
            MuestraTotalesImporte()
            ' The confirmation text is the same whether one row or several were removed.
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the amount delete, but on dgActivo and dtActivo. Here the key column is named
    ''' dgcCodigoActivo, not Codigo-last like the other grids.
    ''' </summary>
    Private Sub cmdBorrarActivo_Click(sender As Object, e As EventArgs) Handles cmdBorrarActivo.Click
        Dim indice As Integer

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If dgActivo.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgActivo.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        indice = dgActivo.CurrentRow.Index
        Try
            For Each fila As DataGridViewRow In dgActivo.SelectedRows
                mPeriodosLiquidacionConceptos.DELETE_LIQUIDACIONES_CONCEPTOS_ACTIVO(GetAnioPeriodo(txtPeriodo.Text),
                                                                                        GetMesPeriodo(txtPeriodo.Text),
                                                                                        GetLiquidacionPeriodo(txtPeriodo.Text),
                                                                                        CInt(fila.Cells("dgcCodigoActivo").Value))
                ' Removes the local row by the same code that was sent to the delete call, which
                ' keeps dtActivo in step with the database row by row.
                dtActivo.Rows.Remove(dtActivo.Rows.Find(CInt(fila.Cells("dgcCodigoActivo").Value)))
            Next fila
            ' Uses the same repositioning rule as the amount grid: keep the old index if it still
            ' exists, otherwise move to the last remaining row.
            If dgActivo.Rows.Count - 1 >= indice Then
                dgActivo.CurrentCell = dgActivo.Rows(indice).Cells(0)
            Else
                If dgActivo.Rows.Count > 0 Then
                    dgActivo.CurrentCell = dgActivo.Rows(dgActivo.Rows.Count - 1).Cells(0)
                End If
            End If
            ' The caption count comes from dtActivo, for example "Activo (2)", or just "Activo"
            ' once it is empty.
            If dtActivo.Rows.Count > 0 Then
                TabControl1.TabPages("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPageActivo").Text = "Activo"
            End If
            ' Totals are recomputed only after all selected rows are gone, so they reflect the
            ' final contents.
            MuestraTotalesActivo()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Closes this form; no pending state is saved here because each change is written to the
    ''' database as soon as it is made.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the selected percentage rows with the same checks, order and repositioning as the
    ''' amount and active handlers, working on dgPorcentaje and dtPorcentaje.
    ''' </summary>
    Private Sub cmdBorrarPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdBorrarPorcentaje.Click
        Dim indice As Integer

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If dgPorcentaje.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgPorcentaje.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        indice = dgPorcentaje.CurrentRow.Index
        Try
            For Each fila As DataGridViewRow In dgPorcentaje.SelectedRows
                mPeriodosLiquidacionConceptos.DELETE_LIQUIDACIONES_CONCEPTOS_PORCENTAJE(GetAnioPeriodo(txtPeriodo.Text),
                                                                                        GetMesPeriodo(txtPeriodo.Text),
                                                                                        GetLiquidacionPeriodo(txtPeriodo.Text),
                                                                                        CInt(fila.Cells("dgcPorcentajeCodigo").Value))
                ' dtPorcentaje must also be keyed on the concept code for this lookup, and the row
                ' is removed only after its database delete succeeded.
                dtPorcentaje.Rows.Remove(dtPorcentaje.Rows.Find(CInt(fila.Cells("dgcPorcentajeCodigo").Value)))
            Next fila
            ' After deletion the same index is kept if it is still in range; otherwise the last
            ' row becomes current, or nothing when the grid is empty.
            If dgPorcentaje.Rows.Count - 1 >= indice Then
                dgPorcentaje.CurrentCell = dgPorcentaje.Rows(indice).Cells(0)
            Else
                If dgPorcentaje.Rows.Count > 0 Then
                    dgPorcentaje.CurrentCell = dgPorcentaje.Rows(dgPorcentaje.Rows.Count - 1).Cells(0)
                End If
            End If
            ' Shows the remaining count in the tab caption, for example "Porcentaje (4)", or the
            ' bare title when no rows are left.
            If dtPorcentaje.Rows.Count > 0 Then
                TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
            End If
            MuestraTotalesPorcentaje()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Edits the amount and comments of the current amount row through a modal dialog. The code
    ''' field and concept search are disabled, so the code read back afterwards is the key of the
    ''' row being edited.
    ''' </summary>
    Private Sub cmdModificarImporte_Click(sender As Object, e As EventArgs) Handles cmdModificarImporte.Click
        Dim f As frmMovimientosPeriodosLiquidacionConceptosImporte
        Dim fecha_hora_actual As DateTime

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' With no current row there is nothing to edit, so the handler returns quietly.
        If IsNothing(dgImporte.CurrentRow) Then
            Exit Sub
        End If

        ' Uses the dialog form's default instance. It is closed and disposed at the end, so the
        ' next edit works on a fresh instance.
        f = frmMovimientosPeriodosLiquidacionConceptosImporte
        f.txtCodigo.Text = dgImporte.CurrentRow.Cells("dgcImporteCodigo").Value.ToString
        f.txtDescripcion.Text = dgImporte.CurrentRow.Cells("dgcImporteDescripcion").Value.ToString
        ' The format pattern gives group separators, at least two decimals and up to ten, for
        ' example 1234.5 shows as "1,234.50". Decimal.Parse later accepts the separators in the
        ' same current culture.
        f.txtImporte.Text = Format(dgImporte.CurrentRow.Cells("dgcImporteImporte").Value, "#,##0.00########")
        f.txtComentarios.Text = dgImporte.CurrentRow.Cells("dgcImporteComentarios").Value.ToString
        f.txtCodigo.Enabled = False
        f.cmdBuscarConcepto.Enabled = False
        ' ShowDialog blocks until the dialog closes; the dialog's cancelado field then decides
        ' whether to save.
        f.ShowDialog()
        If Not f.cancelado Then
            ' One timestamp is taken and used for both the database update and the local f_modi
            ' value, so the two stay identical.
            fecha_hora_actual = Date.Now()
            Try
                ' A parse failure of the code or amount text, or a failed update, throws inside
                ' the Try and is reported. In that case the local row is left unchanged.
                mPeriodosLiquidacionConceptos.UPDATE_LIQUIDACIONES_CONCEPTOS_IMPORTE(GetAnioPeriodo(txtPeriodo.Text),
                                                                                        GetMesPeriodo(txtPeriodo.Text),
                                                                                        GetLiquidacionPeriodo(txtPeriodo.Text),
                                                                                        Integer.Parse(f.txtCodigo.Text),
                                                                                        Decimal.Parse(f.txtImporte.Text),
                                                                                        f.txtComentarios.Text,
                                                                                        fecha_hora_actual)
                ' The local row is found by the same code sent to the update and is changed only
                ' after the update returned, so dtImporte shows what was stored.
                With dtImporte.Rows.Find(Integer.Parse(f.txtCodigo.Text))
                    .Item("importe") = Decimal.Parse(f.txtImporte.Text)
                    .Item("comentarios") = f.txtComentarios.Text
                    .Item("f_modi") = fecha_hora_actual
                End With
                ' Totals are recomputed because the amount may have changed.
                Call MuestraTotalesImporte()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ' Runs whether the edit was saved or cancelled, releasing the dialog so the next edit
        ' starts from new values.
        f.Close()
        f.Dispose()
        f = Nothing
    End Sub

    ''' <summary>
    ''' Edits only the comments of an active concept. The dialog has no value field, so the database
    ''' update and the local row change just comments and f_modi.
    ''' </summary>
    Private Sub cmdModificarActivo_Click(sender As Object, e As EventArgs) Handles cmdModificarActivo.Click
        Dim f As frmMovimientosPeriodosLiquidacionConceptosActivo
        Dim fecha_hora_actual As DateTime

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If IsNothing(dgActivo.CurrentRow) Then
            Exit Sub
        End If

        ' Default dialog instance, filled with code, description and comments; the code stays
        ' locked so it can be used as the lookup key below.
        f = frmMovimientosPeriodosLiquidacionConceptosActivo
        f.txtCodigo.Text = dgActivo.CurrentRow.Cells("dgcCodigoActivo").Value.ToString
        f.txtDescripcion.Text = dgActivo.CurrentRow.Cells("dgcDescripcionActivo").Value.ToString
        f.txtComentarios.Text = dgActivo.CurrentRow.Cells("dgcComentariosActivo").Value.ToString
        f.txtCodigo.Enabled = False
        f.cmdBuscarConcepto.Enabled = False
        f.ShowDialog()
        If Not f.cancelado Then
            ' The same timestamp goes to the database and to the local row's f_modi.
            fecha_hora_actual = Date.Now()
            Try
                mPeriodosLiquidacionConceptos.UPDATE_LIQUIDACIONES_CONCEPTOS_ACTIVO(GetAnioPeriodo(txtPeriodo.Text),
                                                                                        GetMesPeriodo(txtPeriodo.Text),
                                                                                        GetLiquidacionPeriodo(txtPeriodo.Text),
                                                                                        Integer.Parse(f.txtCodigo.Text),
                                                                                        f.txtComentarios.Text,
                                                                                        fecha_hora_actual)
                ' Finds the row by its unchanged code and copies the saved comments and timestamp
                ' into dtActivo.
                With dtActivo.Rows.Find(Integer.Parse(f.txtCodigo.Text))
                    .Item("comentarios") = f.txtComentarios.Text
                    .Item("f_modi") = fecha_hora_actual
                End With
                ' Totals are recomputed here too, although only comments and the timestamp
                ' changed.
                Call MuestraTotalesActivo()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ' The dialog is closed and disposed in both the saved and cancelled paths.
        f.Close()
        f.Dispose()
        f = Nothing
    End Sub

    ''' <summary>
    ''' Edits a percentage concept's value and comments, following the same permission,
    ''' closed-period and dialog steps as the amount edit, with dgPorcentaje and dtPorcentaje.
    ''' </summary>
    Private Sub cmdModificarPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdModificarPorcentaje.Click
        Dim f As frmMovimientosPeriodosLiquidacionConceptosPorcentaje
        Dim fecha_hora_actual As DateTime

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If IsNothing(dgPorcentaje.CurrentRow) Then
            Exit Sub
        End If

        f = frmMovimientosPeriodosLiquidacionConceptosPorcentaje
        f.txtCodigo.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeCodigo").Value.ToString
        f.txtDescripcion.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeDescripcion").Value.ToString
        ' Uses the same pattern as the amount field: for example, a value of 12.5 appears as
        ' "12.50" and a value of 0.125 keeps all three decimals.
        f.txtPorcentaje.Text = Format(dgPorcentaje.CurrentRow.Cells("dgcPorcentajePorcentaje").Value, "#,##0.00########")
        f.txtComentarios.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeComentarios").Value.ToString
        f.txtCodigo.Enabled = False
        f.cmdBuscarConcepto.Enabled = False
        f.ShowDialog()
        If Not f.cancelado Then
            fecha_hora_actual = Date.Now()
            Try
                ' The update receives the value parsed from the dialog text, so whatever the user
                ' typed must parse as a Decimal in the current culture or the Try reports the
                ' error.
                mPeriodosLiquidacionConceptos.UPDATE_LIQUIDACIONES_CONCEPTOS_PORCENTAJE(GetAnioPeriodo(txtPeriodo.Text),
                                                                                        GetMesPeriodo(txtPeriodo.Text),
                                                                                        GetLiquidacionPeriodo(txtPeriodo.Text),
                                                                                        Integer.Parse(f.txtCodigo.Text),
                                                                                        Decimal.Parse(f.txtPorcentaje.Text),
                                                                                        f.txtComentarios.Text,
                                                                                        fecha_hora_actual)
                ' The local percentage, comments and timestamp are copied only after the database
                ' accepted them.
                With dtPorcentaje.Rows.Find(Integer.Parse(f.txtCodigo.Text))
                    .Item("porcentaje") = Decimal.Parse(f.txtPorcentaje.Text)
                    .Item("comentarios") = f.txtComentarios.Text
                    .Item("f_modi") = fecha_hora_actual
                End With
                ' Percentage totals are refreshed from the updated table.
                Call MuestraTotalesPorcentaje()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        f.Close()
        f.Dispose()
        f = Nothing
    End Sub

    ''' <summary>
    ''' Edits a price concept's value and comments through its own dialog. The steps match the
    ''' amount and percentage edits, working on dgPrecio and dtPrecio.
    ''' </summary>
    Private Sub cmdModificarPrecio_Click(sender As Object, e As EventArgs) Handles cmdModificarPrecio.Click
        Dim f As frmMovimientosPeriodosLiquidacionConceptosPrecio
        Dim fecha_hora_actual As DateTime

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If IsNothing(dgPrecio.CurrentRow) Then
            Exit Sub
        End If

        f = frmMovimientosPeriodosLiquidacionConceptosPrecio
        f.txtCodigo.Text = dgPrecio.CurrentRow.Cells("dgcPrecioCodigo").Value.ToString
        f.txtDescripcion.Text = dgPrecio.CurrentRow.Cells("dgcPrecioDescripcion").Value.ToString
        ' Uses the same format as the other value fields, for example 1500 appears as "1,500.00",
        ' which Decimal.Parse reads back in the same culture.
        f.txtPrecio.Text = Format(dgPrecio.CurrentRow.Cells("dgcPrecioPrecio").Value, "#,##0.00########")
        f.txtComentarios.Text = dgPrecio.CurrentRow.Cells("dgcPrecioComentarios").Value.ToString
        f.txtCodigo.Enabled = False
        f.cmdBuscarConcepto.Enabled = False
        f.ShowDialog()
        If Not f.cancelado Then
            fecha_hora_actual = Date.Now()
            Try
                ' The concept code comes from the locked dialog field, so it matches the row that
                ' was opened for editing.
                mPeriodosLiquidacionConceptos.UPDATE_LIQUIDACIONES_CONCEPTOS_PRECIO(GetAnioPeriodo(txtPeriodo.Text),
                                                                                        GetMesPeriodo(txtPeriodo.Text),
                                                                                        GetLiquidacionPeriodo(txtPeriodo.Text),
                                                                                        Integer.Parse(f.txtCodigo.Text),
                                                                                        Decimal.Parse(f.txtPrecio.Text),
                                                                                        f.txtComentarios.Text,
                                                                                        fecha_hora_actual)
                ' dtPrecio needs a primary key on the concept code for this Find, and the local
                ' values are set only after the update succeeded.
                With dtPrecio.Rows.Find(Integer.Parse(f.txtCodigo.Text))
                    .Item("precio") = Decimal.Parse(f.txtPrecio.Text)
                    .Item("comentarios") = f.txtComentarios.Text
                    .Item("f_modi") = fecha_hora_actual
                End With
                ' Price totals are recomputed because the price may have changed.
                Call MuestraTotalesPrecio()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ' The dialog is released whether or not a price was saved.
        f.Close()
        f.Dispose()
        f = Nothing
    End Sub
End Class
