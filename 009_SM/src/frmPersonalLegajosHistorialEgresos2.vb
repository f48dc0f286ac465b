' Form for recording or editing one exit period of an employee file: a start date, an end date and
' a comment, stored in LEGAJOS_EGRESOS under the number in legajo. The save handler validates both
' dates and their order, then queries for any overlapping period of the same legajo. If there is
' none, it inserts or updates the row inside a transaction. The outcome reaches the code that
' shows the form through cancelado, and the form hides instead of closing so that value stays
' readable.
Imports BrimeLin

Public Class frmPersonalLegajosHistorialEgresos2
    Public legajo As Long
    ''' <summary>
    ''' Zero means the save inserts a new row. Any other value is the REGISTRO of the row to update,
    ''' and that row is left out of the overlap check.
    ''' </summary>
    Public registro_historial As Integer
    ''' <summary>
    ''' Starts True and becomes False only after a commit succeeds. Leaving the form any other way
    ''' therefore reports a cancellation.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtComentarios_baja_GotFocus(sender As Object, e As EventArgs) Handles txtComentarios_baja.GotFocus
        txtComentarios_baja.SelectAll()
    End Sub

    Private Sub txtComentarios_baja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios_baja.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        If Not IsDate(txtIngreso.Text) Then
            MessageBox.Show("Fecha desde incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtIngreso.Focus()
            Exit Sub
        End If

        If Not IsDate(txtEgreso.Text) Then
            MessageBox.Show("Fecha hasta incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEgreso.Focus()
            Exit Sub
        End If

        ' Only a strictly earlier end date is rejected, so a one-day period such as 10/05 to 10/05
        ' passes.
        If Date.Parse(txtEgreso.Text) < Date.Parse(txtIngreso.Text) Then
            MessageBox.Show("La fecha hasta no puede ser anterior a la fecha desde.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEgreso.Focus()
            Exit Sub
        End If

        If registro_historial = 0 Then
            Dim hay_conflictos As Boolean
            Using sql_conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                sql_conn.Open()
                ' Two inclusive ranges overlap when each one starts no later than the other ends.
                ' For example, an existing 01/03–31/03 row and a new 15/03–10/04 range give 01/03
                ' <= 10/04 and 31/03 >= 15/03, so the count is 1 and the save is refused. Ranges
                ' that only share a boundary day also count.
                Using sql_comm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_EGRESOS WHERE LEGAJO = @legajo AND INGRESO <= @egreso AND EGRESO >= @ingreso", sql_conn)
                    sql_comm.Parameters.AddWithValue("@legajo", legajo)
                    sql_comm.Parameters.AddWithValue("@egreso", Date.Parse(txtEgreso.Text))
                    sql_comm.Parameters.AddWithValue("@ingreso", Date.Parse(txtIngreso.Text))
                    hay_conflictos = CInt(sql_comm.ExecuteScalar()) > 0
                End Using
            End Using
            If hay_conflictos Then
                MessageBox.Show("El rango de fechas entra en conflicto con otros egresos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Else
            Dim hay_conflictos As Boolean
            Using sql_conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                sql_conn.Open()
                ' Same overlap test, but the row being edited is excluded. Without that exclusion,
                ' its own stored dates would conflict with almost any edit of it.
                Using sql_comm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_EGRESOS WHERE LEGAJO = @legajo AND INGRESO <= @egreso AND EGRESO >= @ingreso AND REGISTRO <> @registro", sql_conn)
                    sql_comm.Parameters.AddWithValue("@legajo", legajo)
                    sql_comm.Parameters.AddWithValue("@egreso", Date.Parse(txtEgreso.Text))
                    sql_comm.Parameters.AddWithValue("@ingreso", Date.Parse(txtIngreso.Text))
                    sql_comm.Parameters.AddWithValue("@registro", registro_historial)
                    hay_conflictos = CInt(sql_comm.ExecuteScalar()) > 0
                End Using
            End Using
            If hay_conflictos Then
                MessageBox.Show("El rango de fechas entra en conflicto con otros períodos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        If registro_historial = 0 Then
            Using sql_conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                sql_conn.Open()
                Dim sql_trans As SqlClient.SqlTransaction = sql_conn.BeginTransaction
                Try
                    ' The new REGISTRO is one more than MAX_REGISTRO for this legajo. For example,
                    ' rows 1 to 3 give 4.
                    oLEGAJOS_EGRESOS.INSERT(sql_trans, legajo, Date.Parse(txtIngreso.Text), Date.Parse(txtEgreso.Text), txtComentarios_baja.Text, oLEGAJOS_EGRESOS.MAX_REGISTRO(legajo) + 1, False)
                    sql_trans.Commit()
                    cancelado = False
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Hiding keeps the instance alive so cancelado can still be read after the
                    ' dialog returns.
                    Me.Hide()
                Catch ex As Exception
                    Try
                        ' Rollback has its own Try so that a failure there cannot replace the
                        ' original error, which is the one shown to the user.
                        sql_trans.Rollback()
                    Catch ex2 As Exception
                    End Try
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End Using
        Else
            Using sql_conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                sql_conn.Open()
                Dim sql_trans As SqlClient.SqlTransaction = sql_conn.BeginTransaction
                Try
                    ' Rewrites the dates and comment of the existing row identified by legajo and
                    ' registro_historial. Its REGISTRO number is not changed.
                    oLEGAJOS_EGRESOS.UPDATE(sql_trans, legajo, registro_historial, Date.Parse(txtIngreso.Text), Date.Parse(txtEgreso.Text), txtComentarios_baja.Text, False)
                    sql_trans.Commit()
                    cancelado = False
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Hide()
                Catch ex As Exception
                    Try
                        sql_trans.Rollback()
                    Catch ex2 As Exception
                    End Try
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End Using
        End If
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Set explicitly because an earlier successful save on the same hidden instance may have
        ' left it False.
        cancelado = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The handler names say txtHasta, but they are wired to txtEgreso, the end-date box.
    ''' </summary>
    Private Sub txtHasta_GotFocus(sender As Object, e As EventArgs) Handles txtEgreso.GotFocus
        txtEgreso.SelectAll()
    End Sub

    Private Sub txtHasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEgreso.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtIngreso_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIngreso.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtIngreso_GotFocus(sender As Object, e As EventArgs) Handles txtIngreso.GotFocus
        txtIngreso.SelectAll()
    End Sub
End Class
