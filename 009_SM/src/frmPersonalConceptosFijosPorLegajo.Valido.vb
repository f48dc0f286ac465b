Imports BrimeLin
Imports QuaneVan

Partial Public Class frmPersonalConceptosFijosPorLegajo
    Inherits System.Windows.Forms.Form

    Private Sub cmdCopiarDesde_Click(sender As Object, e As EventArgs) Handles cmdCopiarDesde.Click
        ' The permission check runs before any validation, so a user without the add permission
        ' for this concept gets no further messages. The same order is used in every handler here.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        ' This check must pass before the Long.Parse calls below, because Long.Parse throws on
        ' text that is not a whole number.
        If ValidaDatos() = False Then Exit Sub

        ' The legajo counts as in the histórico when SELECT_ACTIVO returns False. Focus goes back
        ' to txtLegajo so the user can enter another one.
        If oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
            '/// en el historico
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' Default button is No (Button2), so pressing Enter cancels instead of wiping the current
        ' concepts. The text shows the active period because that value overwrites DESDE in the
        ' vigencia copy below.
        If MessageBox.Show("Este proceso copia los valores de un Legajo en otro eliminado antes los que tenía configurado." + vbNewLine + vbNewLine + "El período de vigencia de cada concepto copiado inicia en el período activo (" + PERIODO_ACTIVO() + ")" + vbNewLine + vbNewLine + "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        ' BuscarLegajo returns the legajo the user picks as the copy source.
        Dim Ret As Long = mBusarLegajo.BuscarLegajo(True, False)
        ' A Long used with AndAlso is converted to Boolean, so this branch runs only when Ret is
        ' non-zero and differs from the legajo on screen. Copying a legajo onto itself would
        ' delete its rows and then find nothing left to copy.
        If Ret AndAlso Ret <> Long.Parse(txtLegajo.Text) Then
            Using SQLConnection1 As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                SQLConnection1.Open()
                ' All deletes and inserts share this transaction. If any command throws before
                ' Commit, disposing Tran rolls everything back and the exception leaves the
                ' handler. The target legajo is therefore never left half-cleared.
                Using Tran As SqlClient.SqlTransaction = SQLConnection1.BeginTransaction()

                ' The eight deletes run before any insert, so the target ends up with exactly the
                ' source's rows for each table. Duplicate codes from old rows cannot collide with
                ' copied ones.
                Using SQLCommand1 As New SqlClient.SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE LEGAJO = " + txtLegajo.Text, SQLConnection1, Tran)
                    SQLCommand1.ExecuteNonQuery()
                End Using

                Using SQLCommand2 As New SqlClient.SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE LEGAJO = " + txtLegajo.Text, SQLConnection1, Tran)
                    SQLCommand2.ExecuteNonQuery()
                End Using

                Using SQLCommand3 As New SqlClient.SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE LEGAJO = " + txtLegajo.Text, SQLConnection1, Tran)
                    SQLCommand3.ExecuteNonQuery()
                End Using

                Using SQLCommand4 As New SqlClient.SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE LEGAJO = " + txtLegajo.Text, SQLConnection1, Tran)
                    SQLCommand4.ExecuteNonQuery()
                End Using

                Using SQLCommand5 As New SqlClient.SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE LEGAJO = " + txtLegajo.Text, SQLConnection1, Tran)
                    SQLCommand5.ExecuteNonQuery()
                End Using

                Using SQLCommand6 As New SqlClient.SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE LEGAJO = " + txtLegajo.Text, SQLConnection1, Tran)
                    SQLCommand6.ExecuteNonQuery()
                End Using

                Using SQLCommand7 As New SqlClient.SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_VALIDO WHERE LEGAJO = " + txtLegajo.Text, SQLConnection1, Tran)
                    SQLCommand7.ExecuteNonQuery()
                End Using

                Using SQLCommand8 As New SqlClient.SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE LEGAJO = " + txtLegajo.Text, SQLConnection1, Tran)
                    SQLCommand8.ExecuteNonQuery()
                End Using

                ' Each INSERT…SELECT writes the target legajo number as a literal in place of the
                ' source's LEGAJO and keeps CODIGO, the value column and COMENTARIOS. F_ALTA is
                ' today's date as a yyyyMMdd string literal and F_MODI is NULL, so copied rows
                ' look newly added. USUARIO has each single quote doubled, so a quote in the user
                ' name stays inside the SQL string literal.
                Using SQLCommand9 As New SqlClient.SqlCommand("INSERT LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD (LEGAJO, CODIGO, CANTIDAD, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT " + txtLegajo.Text + ", CODIGO, CANTIDAD, COMENTARIOS, '" + Format(Date.Now, "yyyyMMdd") + "', NULL, '" + Replace(USUARIO, "'", "''") + "' FROM LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE LEGAJO = " + Ret.ToString, SQLConnection1, Tran)
                    SQLCommand9.ExecuteNonQuery()
                End Using

                ' Same pattern as the cantidad copy: only the IMPORTE column differs.
                Using SQLCommand10 As New SqlClient.SqlCommand("INSERT LEGAJOS_CONCEPTOS_FIJOS_IMPORTE (LEGAJO, CODIGO, IMPORTE, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT " + txtLegajo.Text + ", CODIGO, IMPORTE, COMENTARIOS, '" + Format(Date.Now, "yyyyMMdd") + "', NULL, '" + Replace(USUARIO, "'", "''") + "' FROM LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE LEGAJO = " + Ret.ToString, SQLConnection1, Tran)
                    SQLCommand10.ExecuteNonQuery()
                End Using

                ' Same copy for the incluir flags, carrying INCLUIR across unchanged.
                Using SQLCommand11 As New SqlClient.SqlCommand("INSERT LEGAJOS_CONCEPTOS_FIJOS_INCLUIR (LEGAJO, CODIGO, INCLUIR, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT " + txtLegajo.Text + ", CODIGO, INCLUIR, COMENTARIOS, '" + Format(Date.Now, "yyyyMMdd") + "', NULL, '" + Replace(USUARIO, "'", "''") + "' FROM LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE LEGAJO = " + Ret.ToString, SQLConnection1, Tran)
                    SQLCommand11.ExecuteNonQuery()
                End Using

                ' Same copy for MONTO. Without it the monto rows deleted above would stay empty on
                ' the target.
                Using SQLCommand12 As New SqlClient.SqlCommand("INSERT LEGAJOS_CONCEPTOS_FIJOS_MONTO (LEGAJO, CODIGO, MONTO, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT " + txtLegajo.Text + ", CODIGO, MONTO, COMENTARIOS, '" + Format(Date.Now, "yyyyMMdd") + "', NULL, '" + Replace(USUARIO, "'", "''") + "' FROM LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE LEGAJO = " + Ret.ToString, SQLConnection1, Tran)
                    SQLCommand12.ExecuteNonQuery()
                End Using

                ' Same copy for PORCENTAJE.
                Using SQLCommand13 As New SqlClient.SqlCommand("INSERT LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE (LEGAJO, CODIGO, PORCENTAJE, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT " + txtLegajo.Text + ", CODIGO, PORCENTAJE, COMENTARIOS, '" + Format(Date.Now, "yyyyMMdd") + "', NULL, '" + Replace(USUARIO, "'", "''") + "' FROM LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE LEGAJO = " + Ret.ToString, SQLConnection1, Tran)
                    SQLCommand13.ExecuteNonQuery()
                End Using

                ' Same copy for PRECIO.
                Using SQLCommand14 As New SqlClient.SqlCommand("INSERT LEGAJOS_CONCEPTOS_FIJOS_PRECIO (LEGAJO, CODIGO, PRECIO, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT " + txtLegajo.Text + ", CODIGO, PRECIO, COMENTARIOS, '" + Format(Date.Now, "yyyyMMdd") + "', NULL, '" + Replace(USUARIO, "'", "''") + "' FROM LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE LEGAJO = " + Ret.ToString, SQLConnection1, Tran)
                    SQLCommand14.ExecuteNonQuery()
                End Using

                ' Same copy for the valido flags.
                Using SQLCommand15 As New SqlClient.SqlCommand("INSERT LEGAJOS_CONCEPTOS_FIJOS_VALIDO (LEGAJO, CODIGO, VALIDO, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT " + txtLegajo.Text + ", CODIGO, VALIDO, COMENTARIOS, '" + Format(Date.Now, "yyyyMMdd") + "', NULL, '" + Replace(USUARIO, "'", "''") + "' FROM LEGAJOS_CONCEPTOS_FIJOS_VALIDO WHERE LEGAJO = " + Ret.ToString, SQLConnection1, Tran)
                    SQLCommand15.ExecuteNonQuery()
                End Using

                ' Unlike the other copies, DESDE is not taken from the source: every copied
                ' vigencia starts at PERIODO_ACTIVO(), as the confirmation warned. HASTA is kept
                ' from the source row. The name SQLCommand9 is reused, which compiles because each
                ' Using block has its own scope.
                Using SQLCommand9 As New SqlClient.SqlCommand("INSERT LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA (LEGAJO, CODIGO, DESDE, HASTA, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT " + txtLegajo.Text + ", CODIGO, '" + PERIODO_ACTIVO() + "', HASTA, COMENTARIOS, '" + Format(Date.Now, "yyyyMMdd") + "', NULL, '" + Replace(USUARIO, "'", "''") + "' FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE LEGAJO = " + Ret.ToString, SQLConnection1, Tran)
                    SQLCommand9.ExecuteNonQuery()
                End Using

                ' Nothing written above is visible to other connections until this Commit
                ' succeeds.
                Tran.Commit()
                End Using
            End Using

            '/// presenta la informacion
            txtLegajo_LostFocus(sender, e)

            ' Shown only when a different legajo was chosen. Cancelling the search or picking the
            ' same legajo ends the handler silently after the confirmation.
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Adds one valido row through a dialog, writes it to the database, then appends the same
    ''' values to dtValido. The grid updates without a reload.
    ''' </summary>
    Private Sub cmdNuevoValido_Click(sender As Object, e As EventArgs) Handles cmdNuevoValido.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        If oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
            '/// en el historico
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' My.Forms returns the project's default instance of the dialog. Close and Dispose at the
        ' end make the next access build a fresh form, so fields typed here do not reappear next
        ' time.
        With My.Forms.frmPersonalConceptosFijosPorLegajoValido
            .legajo = Long.Parse(txtLegajo.Text)

            '/// mostramos el formulario
            .ShowDialog()

            '/// si no esta cancelado
            If .cancelado = False Then
                ' A single timestamp is captured so the database row and the in-memory row carry
                ' the same F_ALTA.
                Dim F_MODI As Date

                F_MODI = Date.Now

                Try
                    ' The combo maps index 1 to True and any other index to False. For example,
                    ' index 2 saves False. If the INSERT throws, control jumps to the Catch before
                    ' any DataRow is created, so the grid never shows a row that was not saved.
                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_VALIDO(Long.Parse(txtLegajo.Text), Integer.Parse(.txtCodigo.Text), IIf(.txtValido.SelectedIndex = 1, True, False), .txtComentarios.Text, F_MODI)

                    '/// agregamos la fila
                    Dim dr As DataRow = dtValido.NewRow
                    dr.Item("codigo") = .txtCodigo.Text
                    dr.Item("descripcion") = .txtDescripcion.Text
                    dr.Item("valido") = IIf(.txtValido.SelectedIndex = 1, True, False)
                    dr.Item("comentarios") = .txtComentarios.Text
                    dr.Item("f_alta") = F_MODI
                    ' New rows have no modification date, matching what the copy process writes.
                    dr.Item("f_modi") = DBNull.Value
                    dtValido.Rows.Add(dr)

                    '/// nos posicionamos en el
                    bsValido.Position = bsValido.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

                    ' The tab caption shows the row count. For example, after adding a third row
                    ' it reads "Valido (3)".
                    TabControl1.TabPages("TabPageValido").Text = "Valido (" + dtValido.Rows.Count.ToString + ")"

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    ' Only the exception text is shown here. The dialog is still closed and
                    ' disposed after the Try.
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            ' This runs whether the dialog was cancelled or not.
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Deletes every selected valido row, first in the database and then from dtValido, and keeps
    ''' the cursor near where it was.
    ''' </summary>
    Private Sub cmdBorrarValido_Click(sender As Object, e As EventArgs) Handles cmdBorrarValido.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        ' Checked before the histórico query, so an empty selection is reported without touching
        ' the database.
        If dgValido.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
            '/// en el historico
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' The count in the question comes from the grid selection. Defaulting to No keeps Enter
        ' from deleting.
        If MessageBox.Show("Está seguro que desea eliminar " + dgValido.SelectedRows.Count.ToString + " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        '/// guardamos la posicion
        Dim n As Integer = dgValido.CurrentRow.Index

        ' n is the row index before deletion. If the grid had 5 rows, the current index was 4 and
        ' 2 rows are deleted, 3 rows remain and 2 >= 4 fails, so the cursor moves to the last row
        ' (index 2).
        Try
            For Each row As DataGridViewRow In dgValido.SelectedRows
                ' The database delete comes first. If it throws, that code stays in dtValido, and
                ' rows already handled in earlier iterations stay deleted in both places.
                oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_VALIDO(Long.Parse(txtLegajo.Text), row.Cells("dgcValidoCodigo").Value)

                '/// eliminamos la fila
                dtValido.Rows.Remove(dtValido.Rows.Find(CInt(row.Cells("dgcValidoCodigo").Value)))
            Next

            '/// nos reposicionamos en el anterior o en el ultimo
            If dgValido.Rows.Count - 1 >= n Then
                ' Cells(0) is used because setting CurrentCell is what moves the grid's current
                ' row.
                dgValido.CurrentCell = dgValido.Rows(n).Cells(0)
            ElseIf dgValido.Rows.Count > 0 Then
                dgValido.CurrentCell = dgValido.Rows(dgValido.Rows.Count - 1).Cells(0)
            End If

            ' With no rows left, the caption drops the count instead of showing "(0)".
            If dtValido.Rows.Count > 0 Then
                TabControl1.TabPages("TabPageValido").Text = "Valido (" + dtValido.Rows.Count.ToString + ")"
            Else
                TabControl1.TabPages("TabPageValido").Text = "Valido"
            End If

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' The error text adds context to the exception message, unlike the add and modify
            ' handlers.
            MessageBox.Show("Error al intentar eliminar el registro." + vbNewLine + vbNewLine + ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Edits the current valido row through the same dialog used for adding, prefilled from the
    ''' grid.
    ''' </summary>
    Private Sub cmdModificarValido_Click(sender As Object, e As EventArgs) Handles cmdModificarValido.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        ' CurrentRow is Nothing when the grid is empty, so the dialog is never opened without a
        ' row to edit.
        If IsNothing(dgValido.CurrentRow) Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
            '/// en el historico
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        With My.Forms.frmPersonalConceptosFijosPorLegajoValido
            .legajo = Long.Parse(txtLegajo.Text)
            ' The dialog is filled from the grid's current row. The grid columns are read by name,
            ' so renaming them breaks these lines.
            .txtCodigo.Text = dgValido.CurrentRow.Cells("dgcValidoCodigo").Value.ToString
            .txtDescripcion.Text = dgValido.CurrentRow.Cells("dgcValidoDescripcion").Value.ToString
            ' True maps to index 1 and False to index 2. Saving reverses the mapping at the UPDATE
            ' below, so an unchanged combo writes back the same value.
            .txtValido.SelectedIndex = IIf(dgValido.CurrentRow.Cells("dgcValidoValido").Value, 1, 2)
            .txtComentarios.Text = dgValido.CurrentRow.Cells("dgcValidoComentarios").Value.ToString

            '/// propiedades
            .txtCodigo.Enabled = False
            ' Locking the code and the concept search keeps the key fixed. The UPDATE and the
            ' Rows.Find below both use the code from the dialog, and they must target the row that
            ' was opened.
            .cmdBuscarConcepto.Enabled = False

            '/// mostramos el formulario
            .ShowDialog()

            '/// si no esta cancelado
            If .cancelado = False Then
                Dim F_MODI As Date

                F_MODI = Date.Now

                Try
                    ' As with adding, one timestamp feeds both the database F_MODI and the grid's
                    ' f_modi.
                    oLEGAJOS_CONCEPTOS_FIJOS.UPDATE_LEGAJOS_CONCEPTOS_FIJOS_VALIDO(Long.Parse(txtLegajo.Text), Integer.Parse(.txtCodigo.Text), IIf(.txtValido.SelectedIndex = 1, True, False), .txtComentarios.Text, F_MODI)

                    '/// modificamos la fila de la tabla
                    Dim dr As DataRow = dtValido.Rows.Find(Integer.Parse(.txtCodigo.Text))
                    ' Only valido, comentarios and f_modi change. Codigo, descripcion and f_alta
                    ' keep their values because the key cannot be edited.
                    dr.Item("valido") = IIf(.txtValido.SelectedIndex = 1, True, False)
                    dr.Item("comentarios") = .txtComentarios.Text
                    dr.Item("f_modi") = F_MODI

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            ' Disposing the default instance keeps the disabled code field and prefilled values
            ' from carrying into a later add.
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Empties the concept tables and resets each tab caption to its plain name, with no count.
    ''' </summary>
    Private Sub Limpiar()
        dtVigencia.Rows.Clear()
        dtImporte.Rows.Clear()
        dtPorcentaje.Rows.Clear()
        dtPrecio.Rows.Clear()
        dtCantidad.Rows.Clear()
        dtIncluir.Rows.Clear()
        dtValido.Rows.Clear()

        ' Captions are reset separately because the handlers only rewrite a caption when they
        ' change that tab's rows.
        TabControl1.TabPages("TabPageVigencia").Text = "Vigencia"
        TabControl1.TabPages("TabPageImporte").Text = "Importe"
        TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        TabControl1.TabPages("TabPagePrecio").Text = "Precio"
        TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
        TabControl1.TabPages("TabPageMonto").Text = "Monto"
        TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
        TabControl1.TabPages("TabPageValido").Text = "Valido"
    End Sub

    ''' <summary>
    ''' Same edit flow as the valido modify, applied to the incluir grid, its dialog and
    ''' UPDATE_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.
    ''' </summary>
    Private Sub cmdModificarIncluir_Click(sender As Object, e As EventArgs) Handles cmdModificarIncluir.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        ' Stops here when the incluir grid has no current row, before any dialog is shown.
        If IsNothing(dgIncluir.CurrentRow) Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
            '/// en el historico
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        With My.Forms.frmPersonalConceptosFijosPorLegajoIncluir
            .legajo = Long.Parse(txtLegajo.Text)
            .txtCodigo.Text = dgIncluir.CurrentRow.Cells("dgcIncluirCodigo").Value.ToString
            .txtDescripcion.Text = dgIncluir.CurrentRow.Cells("dgcIncluirDescripcion").Value.ToString
            ' The incluir flag uses the same index mapping as valido: True is 1 and False is 2.
            .txtIncluir.SelectedIndex = IIf(dgIncluir.CurrentRow.Cells("dgcIncluirIncluir").Value, 1, 2)
            .txtComentarios.Text = dgIncluir.CurrentRow.Cells("dgcIncluirComentarios").Value.ToString

            '/// propiedades
            .txtCodigo.Enabled = False
            ' Locking the code keeps the UPDATE and the dtIncluir lookup below on the same key.
            .cmdBuscarConcepto.Enabled = False

            '/// mostramos el formulario
            .ShowDialog()

            '/// si no esta cancelado
            If .cancelado = False Then
                Dim F_MODI As Date

                F_MODI = Date.Now

                Try
                    ' Index 1 saves True and any other index saves False. If this throws,
                    ' dtIncluir is left unchanged.
                    oLEGAJOS_CONCEPTOS_FIJOS.UPDATE_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR(Long.Parse(txtLegajo.Text), Integer.Parse(.txtCodigo.Text), IIf(.txtIncluir.SelectedIndex = 1, True, False), .txtComentarios.Text, F_MODI)

                    '/// modificamos la fila de la tabla
                    Dim dr As DataRow = dtIncluir.Rows.Find(Integer.Parse(.txtCodigo.Text))
                    ' The row is found by primary key in dtIncluir, so the grid reflects the saved
                    ' values without a reload.
                    dr.Item("incluir") = IIf(.txtIncluir.SelectedIndex = 1, True, False)
                    dr.Item("comentarios") = .txtComentarios.Text
                    dr.Item("f_modi") = F_MODI

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            ' Closing and disposing here resets the default dialog instance for the next add or
            ' modify.
            .Close()
            .Dispose()
        End With
    End Sub
End Class
