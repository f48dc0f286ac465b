Imports System.Data.SqlClient
Imports BrimeLin

''' <summary>
''' Renumbers a legajo: every listed table that holds rows of the old number (or loans it pays) gets the new one,
''' then the LEGAJOS row itself, all in one transaction.
''' </summary>
Public Class frmHerramientasCambioLegajo

    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        ' Employees in the history are searched too: a number can be changed for them as well.
        Dim LegajoBuscado As Long = BuscarLegajo(True, True)
        ' A result of 0 leaves both boxes as they were.
        If LegajoBuscado <> 0 Then
            txtLegajo_original.Text = LegajoBuscado.ToString()
            txtNombre_original.Text = oLEGAJOS.SELECT_NOMBRE(LegajoBuscado)
            txtLegajo_original.Focus()
            SendTab()
        End If
    End Sub

    ''' <summary>
    ''' Both legajo boxes share this key filter.
    ''' </summary>
    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo_original.KeyPress, txtLegajo_nuevo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' F3 opens the same search as the button.
    ''' </summary>
    Private Sub txtLegajo_original_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo_original.KeyDown
        If e.KeyCode = Keys.F3 Then cmdBuscarLegajo_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The name is cleared first, so text that does not parse, or a number with no LEGAJOS row,
    ''' leaves it blank. For example, "abc" or an unused number shows nothing.
    ''' </summary>
    Private Sub txtLegajo_original_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo_original.LostFocus
        Dim legajo As Long
        txtNombre_original.Text = ""
        If Long.TryParse(txtLegajo_original.Text, legajo) AndAlso oLEGAJOS.EXISTE(legajo) Then
            txtNombre_original.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
        End If
    End Sub

    ''' <summary>
    ''' Here a shown name is a warning that the number is taken. A blank box is the state the change
    ''' needs.
    ''' </summary>
    Private Sub txtLegajo_nuevo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo_nuevo.LostFocus
        Dim legajo As Long
        txtNombre_nuevo.Text = ""
        If Long.TryParse(txtLegajo_nuevo.Text, legajo) AndAlso oLEGAJOS.EXISTE(legajo) Then
            txtNombre_nuevo.Text = "Ya existe: " & oLEGAJOS.SELECT_NOMBRE(legajo)
        End If
    End Sub

    ''' <summary>
    ''' The checks run in this order: the old number must parse, the new one must parse and be above
    ''' zero, the old one must exist and the new one must not. Only then is the change confirmed,
    ''' with No as the default button.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        Dim iLegajo_original, iLegajo_nuevo As Long

        If Long.TryParse(txtLegajo_original.Text, iLegajo_original) = False Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo_original.Focus()
            Exit Sub
        End If
        ' The old number gets no sign check here, because the EXISTE check below rejects any
        ' number without a LEGAJOS row.
        If Long.TryParse(txtLegajo_nuevo.Text, iLegajo_nuevo) = False OrElse iLegajo_nuevo <= 0 Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo_nuevo.Focus()
            Exit Sub
        End If
        If oLEGAJOS.EXISTE(iLegajo_original) = False Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo_original.Focus()
            Exit Sub
        End If
        ' The new number must be unused, or the renumbered rows would join another legajo.
        If oLEGAJOS.EXISTE(iLegajo_nuevo) = True Then
            MessageBox.Show("Legajo existente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo_nuevo.Focus()
            Exit Sub
        End If

        If MessageBox.Show("Ejecute esta tarea únicamente si comprende los alcances técnicos de lo que está a punto de producir." & vbNewLine & vbNewLine & "Está seguro que desea modificar el legajo indicado?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The ticks are cleared so that they show only the tables handled in this run.
        For Each oItem As ListViewItem In lv.Items
            oItem.Checked = False
        Next

        Cursor = Cursors.WaitCursor
        Try
            Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                oConn.Open()
                ' Nothing is committed until every table has been updated.
                Dim oTransa As SqlTransaction = oConn.BeginTransaction

                ' Tables are handled in the order of the list, and LEGAJOS itself only after all
                ' of them.
                For Each oItem As ListViewItem In lv.Items
                    ' The current table is scrolled into view and selected, so the list shows the
                    ' progress.
                    oItem.EnsureVisible()
                    oItem.Selected = True
                    ' Tables that some installations never created (annual forms, clock imports)
                    ' are skipped.
                    Dim existeTabla As Boolean
                    ' The lookup is given the open transaction, because SqlClient rejects a
                    ' command on a connection with a pending transaction unless it is enlisted.
                    Using oCommand As New SqlCommand("SELECT OBJECT_ID(@TABLA)", oConn, oTransa)
                        oCommand.Parameters.AddWithValue("@TABLA", oItem.SubItems(1).Text)
                        ' OBJECT_ID gives NULL for a name with no matching object, and
                        ' ExecuteScalar returns that as DBNull.
                        existeTabla = Not IsDBNull(oCommand.ExecuteScalar())
                    End Using
                    If existeTabla Then
                        ' The table name comes from the fixed list of this form, not from the user.
                        Using oCommand As New SqlCommand("UPDATE " & oItem.SubItems(1).Text & " SET LEGAJO = @LEGAJO_NUEVO WHERE LEGAJO = @LEGAJO_ORIGINAL", oConn, oTransa)
                            oCommand.Parameters.AddWithValue("@LEGAJO_NUEVO", iLegajo_nuevo)
                            oCommand.Parameters.AddWithValue("@LEGAJO_ORIGINAL", iLegajo_original)
                            oCommand.ExecuteNonQuery()
                        End Using
                        ' Loans also name, by legajo, the employee who pays them.
                        If oItem.SubItems(1).Text.EndsWith("_PRESTAMOS_MACRO") Then
                            ' On these loan tables a row whose LEGAJO and LEGAJO_PAGADOR both held
                            ' the old number gets both columns changed, one by each UPDATE.
                            Using oCommand As New SqlCommand("UPDATE " & oItem.SubItems(1).Text & " SET LEGAJO_PAGADOR = @LEGAJO_NUEVO WHERE LEGAJO_PAGADOR = @LEGAJO_ORIGINAL", oConn, oTransa)
                                oCommand.Parameters.AddWithValue("@LEGAJO_NUEVO", iLegajo_nuevo)
                                oCommand.Parameters.AddWithValue("@LEGAJO_ORIGINAL", iLegajo_original)
                                oCommand.ExecuteNonQuery()
                            End Using
                        End If
                        ' Only tables that exist get a tick. Skipped ones stay unticked, even when
                        ' the whole run succeeds.
                        oItem.Checked = True
                    End If
                    ' The loop runs on the UI thread, so the list is repainted here. Without it,
                    ' the ticks would appear only after the last table.
                    lv.Refresh()
                Next

                ' The LEGAJOS row goes inside the same transaction as the other tables, so the
                ' number is never changed there alone.
                Using oCommand As New SqlCommand("UPDATE LEGAJOS SET LEGAJO = @LEGAJO_NUEVO WHERE LEGAJO = @LEGAJO_ORIGINAL", oConn, oTransa)
                    oCommand.Parameters.AddWithValue("@LEGAJO_NUEVO", iLegajo_nuevo)
                    oCommand.Parameters.AddWithValue("@LEGAJO_ORIGINAL", iLegajo_original)
                    oCommand.ExecuteNonQuery()
                End Using

                ' If any command threw, the transaction is rolled back when the connection closes.
                oTransa.Commit()
            End Using
        Catch ex As Exception
            ' The transaction was rolled back, so no item stays ticked.
            For Each oItem As ListViewItem In lv.Items
                oItem.Checked = False
            Next
            ' The cursor is restored here because Exit Sub skips the reset at the end.
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Cursor = Cursors.Default
        ' The old number no longer exists, so its name is cleared. Both number boxes keep what was
        ' typed.
        txtNombre_original.Text = ""
        MessageBox.Show("El proceso ha concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Closes the form without touching the database.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
