''' <summary>
''' Collects a from/to range of area codes. Each bound has a code box that takes integer keys and
''' looks up its description when it loses focus. F3 or a search button opens a lookup dialog filled
''' from dt. Aceptar requires both descriptions to be non-empty and from not above to, then sets
''' cancelado to False and hides the form so the caller can read the fields.
''' </summary>
Public Class frmBuscarRangosArea

    ''' <summary>
    ''' Starts True, so the form reads as cancelled unless Aceptar passes every check.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Rows shown in the lookup grid; it must be assigned before either search button is used.
    ''' </summary>
    Public dt As DataTable

    Private Sub txtCodigo_desde_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_desde.KeyDown

        ' F3 opens the same lookup as the search button, and Handled keeps the key from reaching
        ' the text box.
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarDesde_Click(sender, e)
        End If

    End Sub
    Private Sub txtCodigo_desde_LostFocus(sender As Object, e As System.EventArgs) Handles txtCodigo_desde.LostFocus

        ' Clearing first means a blank, non-numeric, out-of-range (e.g. 40000) or unknown code
        ' leaves the description empty, which Aceptar then rejects.
        txtDescripcion_desde.Text = ""

        Dim codigo As Short
        If IsNumeric(txtCodigo_desde.Text) AndAlso Short.TryParse(txtCodigo_desde.Text, codigo) Then
            txtDescripcion_desde.Text = oAREAS.SELECT_DESCRIPCION(codigo)
        End If

    End Sub

    Private Sub txtCodigo_hasta_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_hasta.KeyDown

        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarHasta_Click(sender, e)
        End If

    End Sub
    Private Sub txtCodigo_hasta_LostFocus(sender As Object, e As System.EventArgs) Handles txtCodigo_hasta.LostFocus

        txtDescripcion_hasta.Text = ""

        Dim codigo As Short
        If IsNumeric(txtCodigo_hasta.Text) AndAlso Short.TryParse(txtCodigo_hasta.Text, codigo) Then
            txtDescripcion_hasta.Text = oAREAS.SELECT_DESCRIPCION(codigo)
        End If

    End Sub

    Private Sub txtCodigo_desde_GotFocus(sender As Object, e As System.EventArgs) Handles txtCodigo_desde.GotFocus
        txtCodigo_desde.SelectAll()
    End Sub
    Private Sub txtCodigo_desde_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_hasta_GotFocus(sender As Object, e As System.EventArgs) Handles txtCodigo_hasta.GotFocus
        txtCodigo_hasta.SelectAll()
    End Sub
    Private Sub txtCodigo_hasta_KeyPress(sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdBuscarDesde_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarDesde.Click

        With frmBuscarArea2

            ' Columns come from the dialog grid's own definitions, not from dt's schema.
            .dg.AutoGenerateColumns = False
            .dg.DataSource = dt
            .ShowDialog()
            ' Only an accepted pick fills the box, and the description is fetched here because
            ' setting Text does not raise LostFocus.
            If Not .Cancelado Then
                txtCodigo_desde.Text = .Codigo.ToString()
                txtDescripcion_desde.Text = oAREAS.SELECT_DESCRIPCION(.Codigo)
                txtCodigo_desde.Focus()
            End If
            .Dispose()

        End With

    End Sub
    Private Sub cmdBuscarHasta_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarHasta.Click

        With frmBuscarArea2

            .dg.AutoGenerateColumns = False
            .dg.DataSource = dt
            .ShowDialog()
            If Not .Cancelado Then
                txtCodigo_hasta.Text = .Codigo.ToString()
                txtDescripcion_hasta.Text = oAREAS.SELECT_DESCRIPCION(.Codigo)
                txtCodigo_hasta.Focus()
            End If
            .Dispose()

        End With

    End Sub

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click

        ' An empty description marks an unresolved code.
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
        ' Equal bounds pass; from 5 with to 3 is refused and focus returns to the from box.
        If Short.Parse(txtCodigo_desde.Text) > Short.Parse(txtCodigo_hasta.Text) Then
            MessageBox.Show("El código desde no puede superar al código hasta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_desde.Focus()
            Exit Sub
        End If

        cancelado = False
        ' Hiding rather than closing keeps the fields readable by whoever showed the form.
        Me.Hide()

    End Sub
    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click

        cancelado = True
        Me.Hide()

    End Sub

End Class
