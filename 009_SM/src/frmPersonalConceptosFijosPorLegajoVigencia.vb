''' <summary>
''' Dialog that collects a concept code and a from/to period pair for the legajo set by the caller,
''' then checks them before accepting. The caller sets legajo, shows the form, and reads cancelado
''' once the form hides itself. Hide leaves the form and its controls alive rather than closing it.
''' Leaving the code box looks up the concept description. Save reuses that same lookup, so an empty
''' description is the single signal for an unknown code.
''' </summary>
Public Class frmPersonalConceptosFijosPorLegajoVigencia

    ''' <summary>
    ''' Used only by the duplicate check in cmdGrabar_Click, so it must be set before the user
    ''' saves.
    ''' </summary>
    Public legajo As Long
    ''' <summary>
    ''' Starts True and becomes False only after every save check passes.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtCodigo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtDesde_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesde.GotFocus
        txtDesde.SelectAll()
    End Sub

    Private Sub txtHasta_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHasta.GotFocus
        txtHasta.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDesde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtHasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        ' A blank or non-numeric code clears the description, which cmdGrabar_Click then reports
        ' as a missing code.
        If IsNumeric(txtCodigo.Text) Then
            txtDescripcion.Text = BrimeLin.oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
        Else
            txtDescripcion.Text = ""
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        ' Runs the lookup again so the description matches the current code even when focus never
        ' left the code box, as when F12 is pressed while typing.
        txtCodigo_LostFocus(txtCodigo, EventArgs.Empty)
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' The mask is complete only when all six digits of 0000/00 are typed, so an empty or
        ' partly typed period (such as "2032/") is refused.
        If Not txtDesde.MaskCompleted Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If


        If Not txtHasta.MaskCompleted Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If

        ' Disabling the code box skips the duplicate query entirely.
        If txtCodigo.Enabled Then
            If BrimeLin.oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(legajo, Integer.Parse(txtCodigo.Text)) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If

        ' Hide instead of Close lets the caller's ShowDialog return while the form can still be
        ' read.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtMensaje_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMensaje.GotFocus
        txtMensaje.SelectAll()
    End Sub

    Private Sub txtMensaje_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMensaje.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtComentarios_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        ' This is the My.Forms default instance. Disposing it below makes the next access create a
        ' fresh search form.
        Dim frm As frmBuscarConceptos1 = My.Forms.frmBuscarConceptos1
        frm.ShowDialog()
        If Not frm.cancelado Then
            txtCodigo.Text = frm.codigo.ToString()
            txtDescripcion.Text = BrimeLin.oCONCEPTOS.SELECT_DESCRIPCION(frm.codigo)
            txtCodigo.Focus()
        End If
        frm.Close()
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub txtDesde_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesde.LostFocus
        ' A "0000/00" mask with nothing typed reads as four spaces and a slash. Leaving it empty
        ' therefore fills in the active period, which then passes the completeness check.
        If txtDesde.Text = "    /" Then
            txtDesde.Text = PERIODO_ACTIVO()
        End If
    End Sub

    Private Sub txtHasta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHasta.LostFocus
        If txtHasta.Text = "    /" Then
            ' An empty end period becomes the highest value the mask can hold.
            txtHasta.Text = "9999/99"
        End If

    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' F3 opens the same concept search as the button.
            cmdBuscarConcepto_Click(sender, e)
        End If
    End Sub

    Private Sub frmPersonalConceptosFijosVigencia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        'PRESIONA F12 PARA GRABAR
        If e.KeyCode = Keys.F12 Then
            ' Pressing F12 in a period box before it ever loses focus skips the default-filling
            ' above. In that case an empty period is refused as incomplete.
            cmdGrabar_Click(sender, e)
        End If


    End Sub


End Class
