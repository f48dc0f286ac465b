Imports BrimeLin

Public Class frmBuscarRangosCategoria
    ''' <summary>
    ''' Stays True until Aceptar passes all three checks; Cancelar sets it back to True, so after
    ''' the form hides it reflects the last button pressed.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Not filled in this class; both search buttons bind it as the data source of the picker's
    ''' grid.
    ''' </summary>
    Public dt As DataTable

    ''' <summary>
    ''' Clears the description first, so a code that is not a whole number leaves it empty, which
    ''' cmdAceptar_Click then reports as a nonexistent code.
    ''' </summary>
    Private Sub txtCodigo_desde_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo_desde.LostFocus
        txtDescripcion_desde.Text = ""
        Dim codigo As Integer
        If Integer.TryParse(txtCodigo_desde.Text, codigo) Then
            txtDescripcion_desde.Text = oCATEGORIAS.SELECT_DESCRIPCION(codigo)
        End If
    End Sub
    Private Sub txtCodigo_hasta_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo_hasta.LostFocus
        txtDescripcion_hasta.Text = ""
        Dim codigo As Integer
        If Integer.TryParse(txtCodigo_hasta.Text, codigo) Then
            txtDescripcion_hasta.Text = oCATEGORIAS.SELECT_DESCRIPCION(codigo)
        End If
    End Sub

    Private Sub txtCodigo_desde_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo_desde.GotFocus
        txtCodigo_desde.SelectAll()
    End Sub
    Private Sub txtCodigo_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_hasta_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo_hasta.GotFocus
        txtCodigo_hasta.SelectAll()
    End Sub
    Private Sub txtCodigo_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_hasta_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo_hasta.KeyDown
        ' F3 opens the same picker as the search button; setting Handled keeps the key from being
        ' processed further by the text box.
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarHasta_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_desde_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo_desde.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarDesde_Click(sender, e)
        End If
    End Sub

    Private Sub cmdBuscarDesde_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarDesde.Click
        ' Turning off column generation shows only the grid's predefined columns over dt; a
        ' confirmed choice fills both code and description before focus returns to the code box.
        With frmBuscarCategoria2
            .dg.AutoGenerateColumns = False
            .dg.DataSource = dt
            .ShowDialog()
            If Not .Cancelado Then
                txtCodigo_desde.Text = .Codigo.ToString
                txtDescripcion_desde.Text = oCATEGORIAS.SELECT_DESCRIPCION(.Codigo)
                txtCodigo_desde.Focus()
            End If
            ' Disposing the default instance means the next search, from either button, gets a
            ' freshly created picker.
            .Dispose()
        End With
    End Sub

    Private Sub cmdBuscarHasta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarHasta.Click
        With frmBuscarCategoria2
            .dg.AutoGenerateColumns = False
            .dg.DataSource = dt
            .ShowDialog()
            If Not .Cancelado Then
                txtCodigo_hasta.Text = .Codigo.ToString
                txtDescripcion_hasta.Text = oCATEGORIAS.SELECT_DESCRIPCION(.Codigo)
                txtCodigo_hasta.Focus()
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' An empty description serves as the existence check, since it is filled only after the
        ' code parses as an integer and is looked up.
        If txtDescripcion_desde.Text = "" Then
            MessageBox.Show("Código desde inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_desde.Focus()
            Exit Sub
        End If
        If txtDescripcion_hasta.Text = "" Then
            MessageBox.Show("Código hasta inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_hasta.Focus()
            Exit Sub
        End If
        ' Compares the codes as numbers rather than text, so a range of 9 to 10 passes even though
        ' the string "9" sorts after "10".
        If Short.Parse(txtCodigo_desde.Text) > Short.Parse(txtCodigo_hasta.Text) Then
            MessageBox.Show("El código desde no puede superar al código hasta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_desde.Focus()
            Exit Sub
        End If

        cancelado = False
        ' Hide rather than Close keeps the form and its fields in place for whoever showed it.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
