''' <summary>
''' Dialog that collects a fixed-concept code and a validity choice for the record number in
''' `legajo`, which the caller sets before showing it. Typing a code, or picking one through the
''' search dialog, fills the description from the concept table. A blank description then marks the
''' code as unknown. `cmdGrabar` checks the code, the validity selection and, while the code box is
''' enabled, duplicates for this `legajo`. Only after those checks does it clear `cancelado`. Both
''' buttons hide rather than close the form, so the caller can still read `cancelado` and the fields
''' afterwards.
''' </summary>
Public Class frmPersonalConceptosFijosPorLegajoValido

    ''---------------------------------------------------------------------------------------------------
    '' Campos del formulario
    ''---------------------------------------------------------------------------------------------------
    Public legajo As Long
    ''' <summary>
    ''' Starts as True, so a form dismissed without passing every check in `cmdGrabar` reports a
    ''' cancel. Only `cmdGrabar` sets it to False.
    ''' </summary>
    Public cancelado As Boolean = True

#Region "Código"
    Private Sub txtCodigo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        Me.txtCodigo.SelectAll()
    End Sub
    Private Sub txtCodigo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        Call KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub
    Private Sub txtCodigo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        ' The description box doubles as the existence flag: `cmdGrabar` treats an empty
        ' description as an unknown code.
        If IsNumeric(txtCodigo.Text) Then
            txtDescripcion.Text = BrimeLin.oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
        Else
            txtDescripcion.Text = ""
        End If
    End Sub
#End Region

#Region "Campos"

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        ' Either test catches a stale state, such as a code that never resolved or text left blank
        ' after a lookup.
        If txtDescripcion.Text = "" OrElse Not IsNumeric(txtCodigo.Text) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtCodigo.Focus()
            Exit Sub
        End If

        ' Index 0 counts as "nothing chosen", so the first list entry can never be saved.
        If txtValido.SelectedIndex = 0 Then
            MessageBox.Show("Seleccione un valor para el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtValido.Focus()
            Exit Sub
        End If

        ' The duplicate lookup runs only while the code box is enabled. With it disabled, the
        ' current code is accepted without this check.
        If txtCodigo.Enabled Then
            If BrimeLin.oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_VALIDO(legajo, Integer.Parse(txtCodigo.Text)) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If
        cancelado = False

        ' `Hide` keeps the instance alive so the caller can read its fields after `ShowDialog`
        ' returns.
        Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
    Private Sub txtComentarios_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComentarios.GotFocus
        Me.txtComentarios.SelectAll()
    End Sub
    Private Sub txtComentarios_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
#End Region


    Private Sub frmPersonalConceptosFijosIncluir_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            ' F12 goes through the same validations as clicking the save button.
            Me.cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub frmPersonalConceptosFijosInclusion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub txtInclusion_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValido.KeyPress
        Call KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        With frmBuscarConceptos1
            .ShowDialog()
            ' The chosen code is copied only when the search was confirmed. The search form is
            ' closed and disposed either way.
            If Not .cancelado Then
                txtCodigo.Text = .codigo.ToString
                txtDescripcion.Text = BrimeLin.oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                txtCodigo.Focus()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        ' F3 in the code box opens the concept search.
        If e.KeyCode = Keys.F3 Then
            Me.cmdBuscarConcepto_Click(sender, e)
        End If
    End Sub
End Class
