' The caller shows this form and, once it is hidden, reads Cancelado and Codigo. cmdBuscar_Click,
' also run by F12, builds the filter, fills a DataTable from AREAS and binds it to the
' frmBuscarArea2 default instance. The row chosen there is copied back here. Cancelado stays True
' unless a row is accepted in frmBuscarArea2, so closing or cancelling either form leaves it set.
Imports System.Data.SqlClient
Imports BrimeLin
''' <summary>
''' Search by code or by the start of the description in AREAS; the rows found are shown in
''' frmBuscarArea2. The caller reads Cancelado and Codigo.
''' </summary>
Public Class frmBuscarArea1
    Public Codigo As Short = 0
    Public Cancelado As Boolean = True
    Private Sub txtCodigo_GotFocus(sender As Object, e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub
    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtDescripcion_GotFocus(sender As Object, e As System.EventArgs) Handles txtDescripcion.GotFocus
        txtDescripcion.SelectAll()
    End Sub
    Private Sub txtDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub
    Private Sub cmdCancelar_Click(sender As Object, e As System.EventArgs) Handles cmdCancelar.Click
        Cancelado = True
        Me.Hide()
    End Sub
    Private Sub cmdBuscar_Click(sender As Object, e As System.EventArgs) Handles cmdBuscar.Click
        ' With both boxes empty every row is listed; a code takes precedence over the description.
        Dim WHERE As String = "1=1"
        Dim codigoBuscado As Integer
        If txtCodigo.Text <> "" Then
            If Not Integer.TryParse(txtCodigo.Text, codigoBuscado) Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
            ' For example, "12" becomes CODIGO = 12 and the description is ignored.
            WHERE = "CODIGO = @CODIGO"
        ElseIf txtDescripcion.Text <> "" Then
            ' A prefix match: "AD" finds every description beginning with AD.
            WHERE = "DESCRIPCION LIKE @DESCRIPCION + '%'"
        End If
        Dim dt As New DataTable
        Using C As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Using cmd As New SqlDataAdapter("SELECT CODIGO AS CODIGO, DESCRIPCION FROM AREAS WHERE " & WHERE & " ORDER BY CODIGO", C)
                ' Both parameters are always added, even when the filter does not use them.
                ' codigoBuscado stays 0 when no code was typed.
                cmd.SelectCommand.Parameters.AddWithValue("@CODIGO", codigoBuscado)
                cmd.SelectCommand.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
                C.Open()
                cmd.Fill(dt)
            End Using
        End Using
        ' The form stays open on an empty result, so the user can change the filter and search
        ' again.
        If dt.Rows.Count = 0 Then
            MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        With frmBuscarArea2
            .dg.AutoGenerateColumns = False
            .dg.DataSource = dt
            .ShowDialog()
            ' After a cancel in frmBuscarArea2 this form stays shown and the user can search
            ' again.
            If Not .Cancelado Then
                Codigo = .Codigo
                Cancelado = False
                ' Hidden, not closed, so the caller can still read Codigo and Cancelado.
                Me.Hide()
            End If
            ' Disposing the default instance means the next search gets a fresh frmBuscarArea2,
            ' with its Cancelado back at False.
            .Close()
            .Dispose()
        End With
    End Sub
    Private Sub frmBuscarArea1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            Call cmdBuscar_Click(sender, e)
        End If
    End Sub
End Class
