''' <summary>
''' Search conditions for the service-provider table. SQL_WHERE is the condition the caller puts
''' after WHERE; every value in it is a checked number or an escaped text literal.
''' </summary>
Public Class frmTablaPrestadoresBuscar
    Public CANCELADO As Boolean = True
    Public SQL_WHERE As String = "ACTIVO = 1"

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNumero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCuit.KeyPress, txtDocumento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Function TextoLike(texto As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In texto
            ' %, _ and [ are wildcards in a SQL Server LIKE; inside brackets they match themselves.
            If c = "%"c OrElse c = "_"c OrElse c = "["c Then
                sb.Append("[").Append(c).Append("]")
            Else
                sb.Append(c)
            End If
        Next
        Return "N'%" & sb.ToString.Replace("'", "''") & "%'"
    End Function

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim condiciones As New List(Of String)

        If optActivos.Checked Then
            condiciones.Add("ACTIVO = 1")
        ElseIf optBajas.Checked Then
            condiciones.Add("ACTIVO = 0")
        End If

        If txtNombre.Text.Trim <> "" Then
            condiciones.Add("NOMBRE LIKE " & TextoLike(txtNombre.Text.Trim))
        End If

        ' CUIT and document are digits only (11 at most), so they go in as plain literals.
        If txtCuit.Text <> "" Then
            If Not System.Text.RegularExpressions.Regex.IsMatch(txtCuit.Text, "^[0-9]{1,11}$") Then
                MessageBox.Show("CUIT incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCuit.Focus()
                Exit Sub
            End If
            condiciones.Add("CUIT LIKE N'%" & txtCuit.Text & "%'")
        End If
        If txtDocumento.Text <> "" Then
            If Not System.Text.RegularExpressions.Regex.IsMatch(txtDocumento.Text, "^[0-9]{1,11}$") Then
                MessageBox.Show("Documento incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtDocumento.Focus()
                Exit Sub
            End If
            condiciones.Add("NUMERO_DOCUMENTO LIKE N'%" & txtDocumento.Text & "%'")
        End If

        If condiciones.Count = 0 Then
            SQL_WHERE = "1 = 1"
        Else
            SQL_WHERE = String.Join(" AND ", condiciones)
        End If
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
