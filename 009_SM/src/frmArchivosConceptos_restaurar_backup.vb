' Shows a list of concept backups and lets the user pick one to restore or delete. Restore and
' cancel only set cancelado and hide the form, leaving the selection in place for the code that
' showed it. Delete removes the selected backup's rows from two backup tables in one transaction,
' keyed on the list's second column.
Imports System.Data.SqlClient
Imports BrimeLin

Public Class frmArchivosConceptos_restaurar_backup
    ''' <summary>
    ''' Starts True, so closing the form any way other than through restore counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    Private Sub cmdRestaurar_Click(sender As Object, e As EventArgs) Handles cmdRestaurar.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        cancelado = False
        ' Hiding rather than closing keeps the form and its selected item readable after the
        ' dialog returns.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If MessageBox.Show("Está seguro que desea eliminar el backup?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Dim tr As SqlClient.SqlTransaction
            ' Both deletes share this transaction, so a failure in either leaves both tables
            ' unchanged.
            tr = cn.BeginTransaction
            Try
                'tabla1
                Using cmd As New SqlClient.SqlCommand("DELETE FROM BACKUP_CONCEPTOS1 WHERE REGISTRO = @REGISTRO", cn, tr)
                    ' The key is the text of the selected row's second column.
                    cmd.Parameters.AddWithValue("@REGISTRO", lv.SelectedItems(0).SubItems(1).Text)
                    cmd.ExecuteNonQuery()
                End Using


                'tabla2
                Using cmd As New SqlClient.SqlCommand("DELETE FROM BACKUP_CONCEPTOS2 WHERE REGISTRO = @REGISTRO", cn, tr)
                    cmd.Parameters.AddWithValue("@REGISTRO", lv.SelectedItems(0).SubItems(1).Text)
                    cmd.ExecuteNonQuery()
                End Using

                tr.Commit()
                ' The list item is removed only after the commit succeeds.
                lv.Items.Remove(lv.SelectedItems(0))
                MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' A failing rollback is ignored, so the original error stays the one shown.
                Try
                    tr.Rollback()
                Catch ex2 As Exception
                End Try
            End Try
        End Using
    End Sub
End Class
