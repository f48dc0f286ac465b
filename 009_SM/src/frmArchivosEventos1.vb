' Lists, adds and deletes rows of the EVENTOS table through a grid. Adding opens
' frmArchivosEventos2 modally, then inserts the date and detail read from it; deleting removes the
' grid's current row by its "dgcRegistro" cell. Each change needs a user permission, and FillDG
' reloads the grid on load and after each successful change.
Imports System.Data.SqlClient
Imports QuaneVan
Imports BrimeLin

Public Class frmArchivosEventos1

    Private Sub cmdNuevoEvento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoEvento.Click

        ' If the add permission is denied, nothing happens and no message is shown.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") Then
            With frmArchivosEventos2
                .ShowDialog()
                ' cancelado is False only after the dialog's validation passed, so the date text
                ' has already passed IsDate.
                If Not .cancelado Then
                    Try
                        INSERT_EVENTOS(DateTime.Parse(.txtFecha.Text), .txtDetalle.Text)
                        ' If the insert fails, the grid is not reloaded and the error is shown
                        ' instead.
                        FillDG()
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                .Close()
            End With
        End If

    End Sub

    Private Sub cmdBorrarEvento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarEvento.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") Then
            If Not IsNothing(dgEventos.CurrentRow) Then
                ' With Yes/No buttons, any answer other than No means Yes.
                If MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
                    Try
                        DELETE_EVENTOS(CInt(dgEventos.CurrentRow.Cells("dgcRegistro").Value))
                        FillDG()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        End If

    End Sub

    Private Sub frmLegajos71_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FillDG()

    End Sub

    Private Sub FillDG()

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using da As New SqlDataAdapter("SELECT * FROM EVENTOS ORDER BY FECHA DESC", cnn)
                Dim dt As New DataTable
                da.Fill(dt)
                ' With auto-generation off, only the columns defined on the grid appear, each
                ' bound by its data property name.
                dgEventos.AutoGenerateColumns = False
                dgEventos.DataSource = dt
            End Using
        End Using

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
