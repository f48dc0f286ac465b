''' <summary>
''' Validates a contract's start date and optional end date in a dialog that only hides, never
''' closes, and reports the outcome through cancelado. Accepting requires a valid Desde, plus a
''' valid Hasta not earlier than Desde when Hasta is filled, then clears cancelado. Cancelling sets
''' it.
''' </summary>
Public Class frmPersonalLegajosContratos2

    ''' <summary>
    ''' Starts True, so the form reads as cancelled until cmdGrabar_Click passes every check.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtDesde_GotFocus(sender As Object, e As System.EventArgs) Handles txtDesde.GotFocus

        txtDesde.SelectAll()

    End Sub

    Private Sub txtDesde_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesde.KeyPress

        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)

    End Sub


    Private Sub txtHasta_GotFocus(sender As Object, e As System.EventArgs) Handles txtHasta.GotFocus

        txtHasta.SelectAll()

    End Sub

    Private Sub txtHasta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtHasta.KeyPress

        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)

    End Sub

    Private Sub cmdGrabar_Click(sender As System.Object, e As System.EventArgs) Handles cmdGrabar.Click

        If Not IsDate(txtDesde.Text) Then

            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtDesde.Focus()

            Exit Sub

        End If

        ' Hasta is optional: text equal to the blank pattern "  /  /" skips all checks on it.
        If txtHasta.Text <> "  /  /" Then

            If Not IsDate(txtHasta.Text) Then

                MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                txtHasta.Focus()

                Exit Sub

            End If

            ' Only a strictly earlier Hasta is rejected, so a one-day contract with Desde equal to
            ' Hasta passes.
            If CDate(txtDesde.Text) > CDate(txtHasta.Text) Then

                MessageBox.Show("La fecha Hasta del contrato debe ser posterior a la fecha de Desde.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                txtHasta.Focus()

                Exit Sub

            End If

        End If

        Me.cancelado = False

        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click

        Me.cancelado = True

        Me.Hide()

    End Sub


End Class
