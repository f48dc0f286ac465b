' Dialog that collects a from/to period and a decimal quantity for one monthly concept of a
' legajo. The caller sets legajo and codigo, shows the form, and reads cancelado once the form
' hides itself. Saving checks both periods and the quantity. While txtDesde is enabled, it also
' checks that the range runs forward and that no month in it already has a stored record. Both
' buttons hide the form instead of closing it, so the instance and its fields stay readable
' afterwards.
Imports BrimeLin

Public Class frmLegajosConceptosMensualesPorLegajoCantidad
    Public legajo As Long
    Public codigo As Integer
    ''' <summary>
    ''' Starts True and is cleared only when cmdGrabar_Click gets through every check, so any other
    ''' way out reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    ''' <summary>
    ''' Despite its name, this handler is wired to txtDesde.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesde.GotFocus
        txtDesde.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesde.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCantidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.GotFocus
        txtCantidad.SelectAll()
    End Sub

    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        If Not PeriodoOk(txtDesde.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If

        If Not PeriodoOk(txtHasta.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If

        Dim cantidad As Decimal
        ' TryParse fails on empty text as well as on malformed numbers, so a blank quantity is
        ' rejected here.
        If Not Decimal.TryParse(txtCantidad.Text, cantidad) Then
            MessageBox.Show("No es un valor válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCantidad.Focus()
            Exit Sub
        End If

        Dim anio, mes, anio_hasta, mes_hasta As Short
        ' Each period is read by position, characters 1–4 as the year and 6–7 as the month, so
        ' "2023/11" gives 2023 and 11.
        anio = CShort(Val(Mid(txtDesde.Text, 1, 4)))
        mes = CShort(Val(Mid(txtDesde.Text, 6, 2)))
        anio_hasta = CShort(Val(Mid(txtHasta.Text, 1, 4)))
        mes_hasta = CShort(Val(Mid(txtHasta.Text, 6, 2)))
        ' With txtDesde disabled, the range-order check and the duplicate check are both skipped.
        If txtDesde.Enabled Then
            If DateSerial(anio_hasta, mes_hasta, 1) < DateSerial(anio, mes, 1) Then
                MessageBox.Show("El período hasta no puede ser anterior al período desde.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtHasta.Focus()
                Exit Sub
            End If
            ' Runs once per month in the range, both ends included: month 11 through month 2 of
            ' the next year gives 3 + 1 = 4 passes. A Hasta earlier than Desde is rejected above,
            ' so at least one month is checked.
            For x As Short = 1 To DateDiff(DateInterval.Month, DateSerial(anio, mes, 1), DateSerial(anio_hasta, mes_hasta, 1)) + 1
                ' mes + x - 1 can pass 12, and DateSerial rolls it into the next year. Starting at
                ' 2023/11, pass x = 3 asks for month 13 and yields 2024/01.
                Dim cAnio As Short = Year(DateSerial(anio, mes + x - 1, 1))
                Dim cMes As Short = Month(DateSerial(anio, mes + x - 1, 1))
                ' The first month already stored for this legajo and codigo stops the save and
                ' names that month.
                If oLEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD.EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD(legajo, cAnio, cMes, codigo) Then
                    MessageBox.Show("Registro " & Format(DateSerial(cAnio, cMes, 1), "yyyy/MM") & " duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtDesde.Focus()
                    Exit Sub
                End If
            Next
        End If

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub frmLegajosConceptosMensualesPorLegajoCantidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 calls the same handler as the save button, so the keyboard path gets identical
        ' validation.
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtHasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHasta.GotFocus
        txtHasta.SelectAll()
    End Sub

    Private Sub txtHasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHasta.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
End Class
