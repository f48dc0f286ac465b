''' <summary>
''' Dialog that collects a fixed concept to be included for the employee record in `legajo`, with
''' its description, an inclusion choice and comments. The caller sets `legajo`, shows the form, and
''' then reads `cancelado` and the controls once the form hides itself. Saving (button or F12)
''' checks that a description was resolved, that an inclusion value was picked and, while the code
''' box is enabled, that the pair is not already stored. Searching (button or F3) fills the code and
''' description from the concept search dialog.
''' </summary>
Public Class frmPersonalConceptosFijosPorLegajoIncluir

    ''' <summary>
    ''' Used only in the duplicate check; the caller must set it before the user saves.
    ''' </summary>
    Public legajo As Long
    ''' <summary>
    ''' Starts True, so the result reads as cancelled unless a save passes every check.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus

        txtCodigo.SelectAll()

    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress

        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)

    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus

        ' Resolves the description on leaving the box; clearing it for non-numeric text makes the
        ' save check reject the entry.
        If IsNumeric(txtCodigo.Text) Then
            txtDescripcion.Text = BrimeLin.oCONCEPTOS.SELECT_DESCRIPCION(Int32.Parse(txtCodigo.Text))
        Else
            txtDescripcion.Text = ""
        End If

    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        ' An empty description covers both unknown and unresolved codes; the numeric test only
        ' applies while the code box is enabled.
        If txtDescripcion.Text = "" OrElse (txtCodigo.Enabled AndAlso Not IsNumeric(txtCodigo.Text)) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' Index 0 counts as no selection, so a real choice must come after it.
        If txtIncluir.SelectedIndex = 0 Then
            MessageBox.Show("Seleccione un valor para el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtIncluir.Focus()
            Exit Sub
        End If

        ' The duplicate check is skipped while the code box is disabled.
        If txtCodigo.Enabled Then
            If BrimeLin.oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR(legajo, Int32.Parse(txtCodigo.Text)) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If

        cancelado = False

        ' Hides rather than closes, so the caller can still read `cancelado` and the controls.
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        cancelado = True

        Me.Hide()

    End Sub

    Private Sub txtComentarios_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress

        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)

    End Sub

    Private Sub frmPersonalConceptosFijosIncluir_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F12 Then
            Call cmdGrabar_Click(sender, e)
        End If

    End Sub

    Private Sub frmPersonalConceptosFijosInclusion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub txtInclusion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIncluir.KeyPress

        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)

    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        With frmBuscarConceptos1
            .ShowDialog()

            ' Only a confirmed selection replaces the code and looks its description up again.
            If Not .cancelado Then
                txtCodigo.Text = .codigo.ToString
                txtDescripcion.Text = BrimeLin.oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                txtCodigo.Focus()
            End If

            ' The search form is closed and disposed after every use.
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown

        If e.KeyCode = Keys.F3 Then

            Call cmdBuscarConcepto_Click(sender, e)

        End If

    End Sub

End Class
