' Dialog for entering a payment list's number and detail for a period that the caller supplies
' through the PARAMETRO fields. The caller sets the year, month and list number, shows the form,
' and after it hides reads CANCELADO and the text boxes. Accept checks for a duplicate number in
' that period and requires a detail. When the caption is "ALTA DE LISTA", it also parses the typed
' number and rejects it if that number is already used.
Imports BrimeLin
Imports Sylania_Mensajes_Pantalla.oMessageBox

Public Class frmMovimientosListasAcreditacionPrestadoresNuevaLista
    ''' <summary>
    ''' Stays True until Accept passes every check; Cancel also hides the form, so the caller must
    ''' test this flag rather than rely on the form closing.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short
    Public PARAMETRO_NUMERO_LISTA As Short

    Private Sub txtDetalle_GotFocus(sender As Object, e As EventArgs) Handles txtDetalle.GotFocus
        txtDetalle.SelectAll()
    End Sub

    Private Sub txtDetalle_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDetalle.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click

        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub cmdAcetar_Click(sender As Object, e As EventArgs) Handles cmdAcetar.Click


        ' While the number box is editable, the list given by the PARAMETRO fields must not
        ' already exist for that year and month.
        If txtNumero.Enabled Then
            If oLISTA_PAGO_PRESTADORES1.EXISTE(PARAMETRO_ANIO, PARAMETRO_MES, PARAMETRO_NUMERO_LISTA) Then
                MessageBox.Show("Numero de lista repetido en el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNumero.Focus()
                Exit Sub
            End If
        End If
        If txtDetalle.Text = "" Then
            MessageBox.Show("Debe ingresar un detalle que describa el pago.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDetalle.Focus()
            Exit Sub
        End If

        ' The caption check ignores case. TryParse fails for blank text or values outside the
        ' Short range (for example 40000), so those are rejected before the lookup.
        If Text.ToUpper = "ALTA DE LISTA" Then
            Dim numeroLista As Short
            If Not Short.TryParse(txtNumero.Text, numeroLista) Then
                MostrarError("Número de lista incorrecto.", "MOVIMIENTOS > LISTAS DE ACREDITACION DE PRESTADORES", "Ingrese un número de lista.", Nothing)
                txtNumero.Focus()
                Exit Sub
            End If
            If oLISTA_PAGO_PRESTADORES1.EXISTE(PARAMETRO_ANIO, PARAMETRO_MES, numeroLista) Then

                MostrarError("El número de lista ya existe.", "MOVIMIENTOS > LISTAS DE ACREDITACION DE PRESTADORES", "Intente con otro número de lista.", Nothing)
                txtNumero.Focus()
                Exit Sub

            End If
        End If

        CANCELADO = False
        Me.Hide()

    End Sub

    Private Sub txtNumero_GotFocus(sender As Object, e As EventArgs) Handles txtNumero.GotFocus
        txtNumero.SelectAll()
    End Sub

    Private Sub txtNumero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
End Class
