' A modal dialog that collects one concept code for the record held in legajo. The caller reads
' cancelado after the dialog closes. Keystrokes are limited to integers, and F3 opens the concept
' search. Leaving the code box fills in the description from oCONCEPTOS. Accepting needs a
' description and, while the code box is enabled, a numeric code not already stored for that
' legajo.
Imports BrimeLin

Public Class frmListadosMovimientosEmitirEnviarMesListadosPorConceptoNuevo

    ''' <summary>
    ''' The caller must set legajo before the user accepts, because the duplicate check reads it.
    ''' </summary>
    Public legajo As Long
    ''' <summary>
    ''' Starts True, so any exit other than a successful accept reports the dialog as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodigo.GotFocus

        Me.txtCodigo.SelectAll()

    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtCodigo.KeyDown

        ' F3 runs the search button's handler directly.
        If e.KeyCode = Keys.F3 Then

            Me.cmdBuscarConcepto_Click(sender, e)

        End If

    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodigo.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodigo.LostFocus

        ' Non-numeric text leaves the previous description in place.
        If IsNumeric(Me.txtCodigo.Text) Then

            Me.txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(Me.txtCodigo.Text))

        End If

    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdGrabar.Click

        ' An empty description means no code was looked up or the lookup returned nothing, so the
        ' entry is rejected.
        If Me.txtDescripcion.Text = "" Then

            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtCodigo.Focus()

        Else

            ' With the code box disabled, the numeric and duplicate checks are skipped and only
            ' the description is required.
            If Me.txtCodigo.Enabled Then

                If Not IsNumeric(Me.txtCodigo.Text) Then

                    MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.txtCodigo.Focus()
                    Exit Sub

                End If

                If oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD(Me.legajo, Integer.Parse(Me.txtCodigo.Text)) Then

                    MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.txtCodigo.Focus()
                    Exit Sub

                End If

            End If

            Me.cancelado = False

            ' Hide rather than Close keeps the form's values readable by the caller.
            Me.Hide()

        End If

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancelar.Click

        Me.cancelado = True

        Me.Hide()

    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBuscarConcepto.Click

        With frmBuscarConceptos1

            .ShowDialog()

            ' The code is copied only on a confirmed pick. The search form is closed and disposed
            ' either way.
            If Not .cancelado Then

                Me.txtCodigo.Text = .codigo.ToString
                Me.txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                Me.txtCodigo.Focus()

            End If

            .Close()
            .Dispose()

        End With

    End Sub
End Class
