' Collects a from/to range of numeric codes and shows the description of each code, looked up
' through oSITUACIONES_REVISTA. A code can be typed (KeyPressed limits input to integers) or
' picked in frmBuscarSituacion2, opened by its button or F3, whose grid shows dt. Accept needs
' both descriptions to be non-empty and desde not to exceed hasta. It then clears cancelado and
' hides the form. Cancel sets the flag and hides. Hiding rather than closing keeps cancelado and
' the text boxes readable on the instance after ShowDialog returns.
Imports SM
Imports BrimeLin

Public Class frmBuscarRangosSituacion
    ''' <summary>
    ''' Starts True, so closing the window any way other than Aceptar reads as cancelled; only a
    ''' passing cmdAceptar_Click sets it False.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Rows offered by both search dialogs; it is bound as their grid source as is, so it has to be
    ''' assigned from outside before a search is opened.
    ''' </summary>
    Public dt As DataTable

    Private Sub txtCodigo_desde_LostFocus(sender As Object, e As System.EventArgs) Handles txtCodigo_desde.LostFocus
        ' Clearing first means text that fails Short.TryParse, such as "40000" or an empty box,
        ' leaves no description. cmdAceptar_Click later rejects that as a nonexistent code.
        txtDescripcion_desde.Text = ""
        Dim codigo As Short
        If (Short.TryParse(txtCodigo_desde.Text, codigo)) Then
            txtDescripcion_desde.Text = oSITUACIONES_REVISTA.SELECT_SITUACIONES_REVISTA_DESCRIPCION(codigo)
        End If
    End Sub

    Private Sub txtCodigo_hasta_LostFocus(sender As Object, e As System.EventArgs) Handles txtCodigo_hasta.LostFocus
        txtDescripcion_hasta.Text = ""
        Dim codigo As Short
        If (Short.TryParse(txtCodigo_hasta.Text, codigo)) Then
            txtDescripcion_hasta.Text = oSITUACIONES_REVISTA.SELECT_SITUACIONES_REVISTA_DESCRIPCION(codigo)
        End If

    End Sub

    Private Sub txtCodigo_desde_GotFocus(sender As Object, e As System.EventArgs) Handles txtCodigo_desde.GotFocus
        txtCodigo_desde.SelectAll()
    End Sub

    Private Sub txtCodigo_desde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_hasta_GotFocus(sender As Object, e As System.EventArgs) Handles txtCodigo_hasta.GotFocus
        txtCodigo_hasta.SelectAll()
    End Sub

    Private Sub txtCodigo_hasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_hasta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_hasta.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' Marks F3 as consumed before reusing the button handler, which gives the keyboard the
            ' same search path as the mouse.
            e.Handled = True
            cmdBuscarHasta_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_desde_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_desde.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarDesde_Click(sender, e)
        End If
    End Sub

    Private Sub cmdBuscarDesde_Click(sender As Object, e As System.EventArgs) Handles cmdBuscarDesde.Click
        ' Uses the default form instance. Disposing it at the end means the next search works on a
        ' freshly created dialog.
        With frmBuscarSituacion2
            ' With generation off, only the columns already defined on the grid are shown for dt.
            .dg.AutoGenerateColumns = False
            .dg.DataSource = dt
            .ShowDialog()
            If (Not .Cancelado) Then
                txtCodigo_desde.Text = .Codigo.ToString
                ' Fetches the description the same way LostFocus does, so a picked code and a
                ' typed code fill the box identically.
                txtDescripcion_desde.Text = oSITUACIONES_REVISTA.SELECT_SITUACIONES_REVISTA_DESCRIPCION(.Codigo)
                txtCodigo_desde.Focus()
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmdBuscarHasta_Click(sender As Object, e As System.EventArgs) Handles cmdBuscarHasta.Click
        With frmBuscarSituacion2

            .dg.AutoGenerateColumns = False
            .dg.DataSource = dt
            .ShowDialog()
            If (Not .Cancelado) Then
                txtCodigo_hasta.Text = .Codigo.ToString
                txtDescripcion_hasta.Text = oSITUACIONES_REVISTA.SELECT_SITUACIONES_REVISTA_DESCRIPCION(.Codigo)
                txtCodigo_hasta.Focus()
            End If
            .Dispose()
        End With
    End Sub


    Private Sub cmdAceptar_Click(sender As Object, e As System.EventArgs) Handles cmdAceptar.Click
        ' Descriptions are only filled when a code parsed and a lookup returned text, so an empty
        ' one marks a bad or unknown code.
        If (txtDescripcion_desde.Text = "") Then
            MessageBox.Show("Código desde inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_desde.Focus()
            Exit Sub
        End If
        If (txtDescripcion_hasta.Text = "") Then
            MessageBox.Show("Código hasta inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_hasta.Focus()
            Exit Sub
        End If

        ' Compares the codes as numbers, not text. For example, "9" against "10" gives 9 > 10,
        ' which is False, so that range passes.
        If (Short.Parse(txtCodigo_desde.Text) > Short.Parse(txtCodigo_hasta.Text)) Then
            MessageBox.Show("El código desde no puede superar al código hasta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_desde.Focus()
            Exit Sub
        End If

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub


End Class
