' Backs up and restores the concepts table, and inserts functions into formula text boxes. A
' backup finds the highest REGISTRO in BACKUP_CONCEPTOS1, writes a header row numbered one higher,
' then copies every CONCEPTOS row into BACKUP_CONCEPTOS2 under that number. A restore lists the
' headers in a dialog and asks for confirmation twice. It then replaces all CONCEPTOS rows with
' the chosen backup's rows in one transaction. The formula buttons open a function-search dialog
' and splice the chosen function into their text box. The last handlers delegate keystroke
' filtering to the shared KeyPressed helper.
Imports System.Data.SqlClient
Imports BrimeLin
Imports BrimeLin.Module1

Partial Public Class frmArchivosConceptos
    Inherits System.Windows.Forms.Form

    Private Sub BackupToolStripButton_Click(sender As Object, e As EventArgs) Handles BackupToolStripButton.Click
        ' The dialog's cancelado flag and its txtNombre and txtComentarios boxes are read after
        ' ShowDialog returns, so the form is disposed only at the end of this method.
        Dim frm = frmArchivosConceptos_Backup
        frm.ShowDialog()
        If frm.cancelado = False Then
            Dim Registro As Integer
            ' Computes the next backup number. If MAX(REGISTRO) is 7, the new backup is 8. On an
            ' empty table MAX returns NULL, so Registro becomes 0 and the first backup is 1.
            Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnx.Open()
                Using cmd As New SqlCommand("SELECT MAX(REGISTRO) FROM BACKUP_CONCEPTOS1", cnx)
                    Using rd = cmd.ExecuteReader
                        If rd.Read = True Then
                            If IsDBNull(rd(0)) = False Then
                                Registro = CInt(rd(0))
                            Else
                                Registro = 0
                            End If
                        Else
                            Registro = 0
                        End If
                    End Using
                End Using
            End Using
            ' Records whether the header row was written, so that a failure while copying rows
            ' removes that header. Without this, a header would be left with no rows behind it. If
            ' the header insert itself throws, the flag stays False and nothing is deleted.
            Dim cabeceraInsertada As Boolean = False
            Try
                oCONCEPTOS.INSERT_CONCEPTOS_BACKUP1(Registro + 1, frm.txtNombre.Text, frm.txtComentarios.Text)
                cabeceraInsertada = True
                Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cnx.Open()
                    ' Copies all of CONCEPTOS in a single INSERT ... SELECT, stamping each row
                    ' with the new number as REGISTRO. The column list must stay in step with the
                    ' restore insert further down, which copies the same columns back.
                    Using cmd As New SqlCommand("INSERT INTO BACKUP_CONCEPTOS2 (REGISTRO, CODIGO, DESCRIPCION, FORMULA_MONTO, FORMULA_VALIDO, MENSAJE_VALIDO, FORMULA_IMPORTE, FORMULA_PORCENTAJE, FORMULA_PRECIO, FORMULA_CANTIDAD, FORMULA_INCLUIR, TIPO, SAC, REDONDEAR_MONTO, CODIGO_CUENTA, DESDE, HASTA, PRINT_CANTIDAD, PRINT_PORCENTAJE, PRINT_PRECIO, RESOLUCION, COMENTARIOS, TIPO_DEJOS, TIPO_SICOSS, SICOSS_TIPOREMT, SICOSS_TIPOREM1, SICOSS_TIPOREM2, SICOSS_TIPOREM3, SICOSS_TIPOREM4, SICOSS_TIPOREM5, SICOSS_TIPOREM6, SICOSS_TIPOREM7, SICOSS_TIPOREM8, SICOSS_TIPOREM9, SICOSS_CANTIDAD, TIPO_GANANCIAS, PRORRATEAR_GANANCIAS, F_ALTA, F_MODI, USUARIO) SELECT " & Registro + 1 & ", CODIGO, DESCRIPCION, FORMULA_MONTO, FORMULA_VALIDO, MENSAJE_VALIDO, FORMULA_IMPORTE, FORMULA_PORCENTAJE, FORMULA_PRECIO, FORMULA_CANTIDAD, FORMULA_INCLUIR, TIPO, SAC, REDONDEAR_MONTO, CODIGO_CUENTA, DESDE, HASTA, PRINT_CANTIDAD, PRINT_PORCENTAJE, PRINT_PRECIO, RESOLUCION, COMENTARIOS, TIPO_DEJOS, TIPO_SICOSS, SICOSS_TIPOREMT, SICOSS_TIPOREM1, SICOSS_TIPOREM2, SICOSS_TIPOREM3, SICOSS_TIPOREM4, SICOSS_TIPOREM5, SICOSS_TIPOREM6, SICOSS_TIPOREM7, SICOSS_TIPOREM8, SICOSS_TIPOREM9, SICOSS_CANTIDAD, TIPO_GANANCIAS, PRORRATEAR_GANANCIAS, F_ALTA, F_MODI, USUARIO FROM CONCEPTOS", cnx)
                        cmd.ExecuteNonQuery()
                    End Using
                End Using
                MessageBox.Show("Se han copiado los conceptos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' As one statement, the failed INSERT ... SELECT leaves no rows for this number,
                ' so only the header row needs to be deleted. It is deleted on a fresh connection
                ' because the earlier one is already closed.
                If cabeceraInsertada Then
                    ' The cleanup has its own Try, so a second failure is reported and not thrown
                    ' out of the click handler.
                    Try
                        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                            cnx.Open()
                            Using cmd As New SqlCommand("DELETE FROM BACKUP_CONCEPTOS1 WHERE REGISTRO = @REGISTRO", cnx)
                                cmd.Parameters.AddWithValue("@REGISTRO", Registro + 1)
                                cmd.ExecuteNonQuery()
                            End Using
                        End Using
                    Catch ex2 As Exception
                        MessageBox.Show(ex2.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End Try
        End If
        ' Runs whether the backup dialog was cancelled or not.
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles RestaurarToolStripButton.Click
        Dim dt As New DataTable
        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            ' Loads every header, oldest number first, to fill the selection list.
            Using da As New SqlDataAdapter("SELECT * FROM BACKUP_CONCEPTOS1 ORDER BY REGISTRO", cnx)
                da.Fill(dt)
            End Using
        End Using
        ' With no backups there is nothing to choose from, so the method exits before warning
        ' about or opening the dialog.
        If dt.Rows.Count = 0 Then
            MessageBox.Show("No hay respaldos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' First confirmation. The default button is No, so pressing Enter cancels.
        If MessageBox.Show("El proceso de restauración reemplaza todos los conceptos actuales por otros que se han guardado anteriormente. Si ud. restaura perderá la tabla de conceptos que actualmente tiene cargada." & vbNewLine & "Utilice esta opción únicamente si comprende los alcances del proceso.", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Dim frm = frmArchivosConceptos_restaurar_backup
        For Each row As DataRow In dt.Rows
            ' The first column is left blank. SubItems(1) holds the backup number that is read
            ' back when the restore runs, and items 2 to 4 show date, name and comments.
            With frm.lv.Items.Add("")
                .SubItems.Add(row("registro").ToString)
                .SubItems.Add(Format(row("fecha"), "dd/MM/yyyy HH:mm:ss"))
                .SubItems.Add(row("nombre").ToString)
                .SubItems.Add(row("comentarios").ToString)
            End With
        Next
        frm.ShowDialog()
        If frm.cancelado = False Then
            ' Second confirmation. The dialog is disposed here because this exit skips the Dispose
            ' at the end of the method.
            If MessageBox.Show("El contenido completo de la tabla actual de conceptos y sus fórmulas serán reemplazadas por su elección." & vbNewLine & vbNewLine & "Está realmente seguro que desea continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                frm.Dispose()
                Exit Sub
            End If
            'inserto los conceptos del backup en la tabla de conceptos
            Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnx.Open()
                ' The delete and the insert share one transaction, so the table is never left
                ' empty or half-filled. If either throws, Commit is skipped. Closing the
                ' connection at End Using then rolls back the open transaction, and the old
                ' concepts stay in place.
                Dim tr = cnx.BeginTransaction
                Try
                    Using cmd As New SqlCommand("DELETE FROM CONCEPTOS", cnx, tr)
                        cmd.ExecuteNonQuery()
                    End Using
                    Using cmd As New SqlCommand("INSERT INTO CONCEPTOS (CODIGO, DESCRIPCION, FORMULA_MONTO, FORMULA_VALIDO, MENSAJE_VALIDO, FORMULA_IMPORTE, FORMULA_PORCENTAJE, FORMULA_PRECIO, FORMULA_CANTIDAD, FORMULA_INCLUIR, TIPO, SAC, REDONDEAR_MONTO, CODIGO_CUENTA, DESDE, HASTA, PRINT_CANTIDAD, PRINT_PORCENTAJE, PRINT_PRECIO, RESOLUCION, COMENTARIOS, TIPO_DEJOS, TIPO_SICOSS, SICOSS_TIPOREMT, SICOSS_TIPOREM1, SICOSS_TIPOREM2, SICOSS_TIPOREM3, SICOSS_TIPOREM4, SICOSS_TIPOREM5, SICOSS_TIPOREM6, SICOSS_TIPOREM7, SICOSS_TIPOREM8, SICOSS_TIPOREM9, SICOSS_CANTIDAD, TIPO_GANANCIAS, PRORRATEAR_GANANCIAS, F_ALTA, F_MODI, USUARIO) SELECT CODIGO, DESCRIPCION, FORMULA_MONTO, FORMULA_VALIDO, MENSAJE_VALIDO, FORMULA_IMPORTE, FORMULA_PORCENTAJE, FORMULA_PRECIO, FORMULA_CANTIDAD, FORMULA_INCLUIR, TIPO, SAC, REDONDEAR_MONTO, CODIGO_CUENTA, DESDE, HASTA, PRINT_CANTIDAD, PRINT_PORCENTAJE, PRINT_PRECIO, RESOLUCION, COMENTARIOS, TIPO_DEJOS, TIPO_SICOSS, SICOSS_TIPOREMT, SICOSS_TIPOREM1, SICOSS_TIPOREM2, SICOSS_TIPOREM3, SICOSS_TIPOREM4, SICOSS_TIPOREM5, SICOSS_TIPOREM6, SICOSS_TIPOREM7, SICOSS_TIPOREM8, SICOSS_TIPOREM9, SICOSS_CANTIDAD, TIPO_GANANCIAS, PRORRATEAR_GANANCIAS, F_ALTA, F_MODI, USUARIO FROM BACKUP_CONCEPTOS2 WHERE BACKUP_CONCEPTOS2.REGISTRO = @REGISTRO", cnx, tr)
                        ' Assumes a row is selected whenever the dialog was not cancelled. The
                        ' number is passed as the list item's text and compared with REGISTRO by
                        ' the server.
                        cmd.Parameters.AddWithValue("@REGISTRO", frm.lv.SelectedItems(0).SubItems(1).Text)
                        cmd.ExecuteNonQuery()
                    End Using
                    tr.Commit()
                    ' Runs only after a successful commit, so a failed restore leaves the form's
                    ' Codigo and grid as they were.
                    Me.Codigo = 0
                    FillGrid()
                    MessageBox.Show("Proceso concluído. Los registros han sido restaurados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End Using
        End If
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub cmdBuscarFuncionImporte_Click(sender As Object, e As EventArgs) Handles cmdBuscarFuncionImporte.Click
        ' Inserts the function chosen in the search dialog into the amount formula at the caret,
        ' replacing any selection. An empty funcion means nothing was chosen, and the text is left
        ' alone.
        Dim frm = frmBuscarFuncion
        frm.modulo = "CONCEPTOS"
        frm.ShowDialog()
        If frm.funcion <> "" Then
            If txtFormula_importe.SelectionLength > 0 Then
                ' SelectionStart is zero-based while Mid is one-based, hence the +1. Example: text
                ' "A+B" with "B" selected (start 2, length 1) and funcion "F()" gives Left = "A+",
                ' then Mid from 4 = "" (past the end), so the result is "A+F()".
                txtFormula_importe.Text = Strings.Left(txtFormula_importe.Text, txtFormula_importe.SelectionStart) & frm.funcion & Mid(txtFormula_importe.Text, txtFormula_importe.SelectionStart + txtFormula_importe.SelectionLength + 1)
            Else
                ' With no selection, a caret at 1 in "A+B" gives "A" & "F()" & Mid from 2 = "+B",
                ' so the result is "AF()+B". This equals the branch above with a length of 0.
                txtFormula_importe.Text = Strings.Left(txtFormula_importe.Text, txtFormula_importe.SelectionStart) & frm.funcion & Mid(txtFormula_importe.Text, txtFormula_importe.SelectionStart + 1)
            End If
        End If
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub cmdBuscarFuncionCantidad_Click(sender As Object, e As EventArgs) Handles cmdBuscarFuncionCantidad.Click
        ' Same splice as the amount handler, applied to the quantity formula box.
        Dim frm = frmBuscarFuncion
        frm.modulo = "CONCEPTOS"
        frm.ShowDialog()
        If frm.funcion <> "" Then
            If txtFormula_cantidad.SelectionLength > 0 Then
                txtFormula_cantidad.Text = Strings.Left(txtFormula_cantidad.Text, txtFormula_cantidad.SelectionStart) & frm.funcion & Mid(txtFormula_cantidad.Text, txtFormula_cantidad.SelectionStart + txtFormula_cantidad.SelectionLength + 1)
            Else
                txtFormula_cantidad.Text = Strings.Left(txtFormula_cantidad.Text, txtFormula_cantidad.SelectionStart) & frm.funcion & Mid(txtFormula_cantidad.Text, txtFormula_cantidad.SelectionStart + 1)
            End If
        End If
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub cmdBuscarFuncionMonto_Click(sender As Object, e As EventArgs) Handles cmdBuscarFuncionMonto.Click
        ' Same splice as the amount handler, applied to the monto formula box.
        Dim frm = frmBuscarFuncion
        frm.modulo = "CONCEPTOS"
        frm.ShowDialog()
        If frm.funcion <> "" Then
            If txtFormula_monto.SelectionLength > 0 Then
                txtFormula_monto.Text = Strings.Left(txtFormula_monto.Text, txtFormula_monto.SelectionStart) & frm.funcion & Mid(txtFormula_monto.Text, txtFormula_monto.SelectionStart + txtFormula_monto.SelectionLength + 1)
            Else
                txtFormula_monto.Text = Strings.Left(txtFormula_monto.Text, txtFormula_monto.SelectionStart) & frm.funcion & Mid(txtFormula_monto.Text, txtFormula_monto.SelectionStart + 1)
            End If
        End If
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub cmdBuscarFuncionPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdBuscarFuncionPorcentaje.Click
        ' Same splice as the amount handler, applied to the percentage formula box.
        Dim frm = frmBuscarFuncion
        frm.modulo = "CONCEPTOS"
        frm.ShowDialog()
        If frm.funcion <> "" Then
            If txtFormula_porcentaje.SelectionLength > 0 Then
                txtFormula_porcentaje.Text = Strings.Left(txtFormula_porcentaje.Text, txtFormula_porcentaje.SelectionStart) & frm.funcion & Mid(txtFormula_porcentaje.Text, txtFormula_porcentaje.SelectionStart + txtFormula_porcentaje.SelectionLength + 1)
            Else
                txtFormula_porcentaje.Text = Strings.Left(txtFormula_porcentaje.Text, txtFormula_porcentaje.SelectionStart) & frm.funcion & Mid(txtFormula_porcentaje.Text, txtFormula_porcentaje.SelectionStart + 1)
            End If
        End If
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub cmdBuscarFuncionPrecio_Click(sender As Object, e As EventArgs) Handles cmdBuscarFuncionPrecio.Click
        ' Same splice as the amount handler, applied to the price formula box.
        Dim frm = frmBuscarFuncion
        frm.modulo = "CONCEPTOS"
        frm.ShowDialog()
        If frm.funcion <> "" Then
            If txtFormula_precio.SelectionLength > 0 Then
                txtFormula_precio.Text = Strings.Left(txtFormula_precio.Text, txtFormula_precio.SelectionStart) & frm.funcion & Mid(txtFormula_precio.Text, txtFormula_precio.SelectionStart + txtFormula_precio.SelectionLength + 1)
            Else
                txtFormula_precio.Text = Strings.Left(txtFormula_precio.Text, txtFormula_precio.SelectionStart) & frm.funcion & Mid(txtFormula_precio.Text, txtFormula_precio.SelectionStart + 1)
            End If
        End If
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub cmdBuscarFuncionIncluir_Click(sender As Object, e As EventArgs) Handles cmdBuscarFuncionIncluir.Click
        ' Same splice as the amount handler, applied to the inclusion formula box.
        Dim frm = frmBuscarFuncion
        frm.modulo = "CONCEPTOS"
        frm.ShowDialog()
        If frm.funcion <> "" Then
            If txtFormula_incluir.SelectionLength > 0 Then
                txtFormula_incluir.Text = Strings.Left(txtFormula_incluir.Text, txtFormula_incluir.SelectionStart) & frm.funcion & Mid(txtFormula_incluir.Text, txtFormula_incluir.SelectionStart + txtFormula_incluir.SelectionLength + 1)
            Else
                txtFormula_incluir.Text = Strings.Left(txtFormula_incluir.Text, txtFormula_incluir.SelectionStart) & frm.funcion & Mid(txtFormula_incluir.Text, txtFormula_incluir.SelectionStart + 1)
            End If
        End If
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub cmdBuscarFuncionValido_Click(sender As Object, e As EventArgs) Handles cmdBuscarFuncionValido.Click
        ' Same splice as the amount handler, applied to the validity formula box.
        Dim frm = frmBuscarFuncion
        frm.modulo = "CONCEPTOS"
        frm.ShowDialog()
        If frm.funcion <> "" Then
            If txtFormula_valido.SelectionLength > 0 Then
                txtFormula_valido.Text = Strings.Left(txtFormula_valido.Text, txtFormula_valido.SelectionStart) & frm.funcion & Mid(txtFormula_valido.Text, txtFormula_valido.SelectionStart + txtFormula_valido.SelectionLength + 1)
            Else
                txtFormula_valido.Text = Strings.Left(txtFormula_valido.Text, txtFormula_valido.SelectionStart) & frm.funcion & Mid(txtFormula_valido.Text, txtFormula_valido.SelectionStart + 1)
            End If
        End If
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub txtTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtTipo.SelectedIndexChanged
        ' The rounding checkbox is enabled only for type indexes 8, 9 and 11. When Panel2 is
        ' hidden, the checkbox keeps whatever Enabled state it already had.
        If Panel2.Visible Then
            If txtTipo.SelectedIndex <> 8 And txtTipo.SelectedIndex <> 9 And txtTipo.SelectedIndex <> 11 Then
                chkRedondear_monto.Enabled = False
            Else
                chkRedondear_monto.Enabled = True
            End If
        End If

    End Sub

    Private Sub txtCuenta_judicial_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCuenta_judicial.KeyPress
        ' Passes each keystroke to the shared KeyPressed helper in its Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNombre_judicial_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre_judicial.KeyPress
        ' Passes each keystroke to the shared KeyPressed helper in its Mayusculas mode.
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtCbu_judicial_GotFocus(sender As Object, e As EventArgs) Handles txtCbu_judicial.GotFocus
        ' Selects the whole contents on focus, so typing replaces the value.
        txtCbu_judicial.SelectAll()
    End Sub

    Private Sub txtCbu_judicial_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCbu_judicial.KeyPress
        ' Uses the same Entero filtering as the account box.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

End Class
