' Lets the user pick a period, either by typing it or by choosing it in a search dialog, and shows
' that period's description. Accept checks that the text is well formed and that the period
' exists. Only then does it clear CANCELADO and hide the form. Cancel and the close box set
' CANCELADO instead. The caller reads CANCELADO and txtPeriodo once the dialog returns.
Imports BrimeLin
Imports Fenix_Mensajes_Pantalla

Public Class frmHerramientasMoverRecibosDonde

    Public CANCELADO As Boolean

    Private Sub cmdBuscarPeriodo_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarPeriodo.Click

        With frmBuscarLiquidacion

            Call .ShowDialog()


            If .cancelado = False Then

                ' Builds anio/mes-liquidacion with two-digit parts; mes 3 and liquidacion 7 give
                ' anio/03-07.
                Me.txtPeriodo.Text = .anio.ToString & "/" & _
                                Format(.mes, "00") & "-" & _
                                Format(.liquidacion, "00")

                Me.txtDescripcion.Text = oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text))

                Me.txtPeriodo.Focus()

                ' Focusing the box and then tabbing out also raises its LostFocus handler.
                Call SendTab()

            End If

            ' Runs only after the search dialog's values have been read.
            .Dispose()
        End With

    End Sub

    Private Sub txtPeriodo_LostFocus(sender As Object, e As System.EventArgs) Handles txtPeriodo.LostFocus

        ' A malformed period clears the description rather than querying with it.
        If PeriodoOk(Me.txtPeriodo.Text) = False Then
            Me.txtDescripcion.Text = ""
        Else

            Me.txtDescripcion.Text = oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text))
        End If

    End Sub

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click

        If PeriodoOk(Me.txtPeriodo.Text) = False Then
            Call oMessageBox.MostrarError("Período inválido.",
                                    "HERRAMIENTAS MOVIER RECIBOS > Dialogo donde",
                                    "", Nothing)

            Call Me.txtPeriodo.Focus()
            Exit Sub
        End If

        ' Existence is checked only after the format passes, since the period parts come from
        ' parsing the text.
        If oLIQUIDACIONES.EXISTE(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text)) = False Then
            Call oMessageBox.MostrarError("Período inexistente.",
                                "HERRAMIENTAS MOVIER RECIBOS > Dialogo donde",
                                "", Nothing)

            Call Me.txtPeriodo.Focus()
            Exit Sub
        End If

        Me.CANCELADO = False

        ' Hides rather than closes, so the caller can still read the chosen period.
        Call Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        Me.CANCELADO = True
        Call Me.Hide()
    End Sub

    Private Sub frmHerramientasMoverRecibosDonde_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the visible dialog with the close box counts as cancelling.
        If Me.Visible Then
            Me.CANCELADO = True
        End If
    End Sub

End Class
