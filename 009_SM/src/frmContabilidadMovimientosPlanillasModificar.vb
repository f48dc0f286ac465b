' Dialog that takes a whole number and hides itself, leaving the typed text and the cancelado flag
' readable by the code that showed it.
Option Strict Off
Option Explicit On
Public Class frmContabilidadMovimientosPlanillasModificar

#Region "Variabes"

	''' <summary>
	''' Starts True; only Aplicar with numeric text sets it False.
	''' </summary>
	Public cancelado As Boolean = True

#End Region
  
    Private Sub txtNumero_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero.GotFocus
        txtNumero.SelectAll()
    End Sub

    Private Sub txtNumero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdAplicar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAplicar.Click
        ' An empty box fails this check, so the dialog stays open.
        If Not IsNumeric(txtNumero.Text) Then
            MessageBox.Show("Número incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero.Focus()
            Exit Sub
        End If

        cancelado = False
        ' Hiding keeps the instance, so its fields remain readable afterward.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
