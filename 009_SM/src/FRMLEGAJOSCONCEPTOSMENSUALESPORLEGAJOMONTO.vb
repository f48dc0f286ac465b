''' <summary>
''' Dialog that collects a period range and an amount for the legajo and codigo fields, and reports
''' the outcome through cancelado. Grabar checks that both periods are valid and in order, and that
''' the amount is numeric. When txtDesde is enabled, Grabar also rejects any month in the range
''' already stored for that legajo and codigo, so both fields must be set before it runs. Both
''' buttons hide the form instead of closing it, so its controls stay readable afterwards, and F12
''' runs the same checks as Grabar.
''' </summary>
Public Class frmLegajosConceptosMensualesPorLegajoMonto
    Public legajo As Long
    Public codigo As Integer
    ''' <summary>
    ''' Starts True, so any exit other than a Grabar that passes every check leaves it True.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtDesde_GotFocus(sender As Object, e As EventArgs) Handles txtDesde.GotFocus
        ' Selecting on focus lets typing replace the whole period instead of adding to it.
        txtDesde.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtMonto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMonto.GotFocus
        txtMonto.SelectAll()
    End Sub

    Private Sub txtMonto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMonto.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        If Not PeriodoOk(txtDesde.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If
        ' The periods are compared as strings, so the order checked here is textual, and the hasta
        ' field is only checked while txtDesde is enabled.
        If txtDesde.Enabled AndAlso (Not PeriodoOk(txtHasta.Text) OrElse txtHasta.Text < txtDesde.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtMonto.Text) Then
            MessageBox.Show("No es un valor válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMonto.Focus()
            Exit Sub
        End If
        '
        Dim desdeA As Short
        Dim desdeM As Short
        Dim hastaA As Short
        Dim hastaM As Short
        '
        If txtDesde.Enabled Then
            desdeA = GetAnioPeriodo(txtDesde.Text)
            desdeM = GetMesPeriodo(txtDesde.Text)
            hastaA = GetAnioPeriodo(txtHasta.Text)
            hastaM = GetMesPeriodo(txtHasta.Text)
            ' Counts both ends of the range: from month 11 to month 2 of the next year, DateDiff
            ' gives 3, so 4 months are checked.
            Dim cantMeses As Short = DateDiff(Microsoft.VisualBasic.DateInterval.Month, DateSerial(desdeA, desdeM, 1), DateSerial(hastaA, hastaM, 1)) + 1
            For i As Int16 = 1 To cantMeses
                ' DateSerial carries month overflow into the year: desdeM 11 with i 3 gives month
                ' 13, read back as month 1 of the next year.
                Dim iAnio As Int16 = Year(DateSerial(desdeA, desdeM + i - 1, 1))
                Dim iMes As Int16 = Month(DateSerial(desdeA, desdeM + i - 1, 1))
                '
                If BrimeLin.oLEGAJOS_CONCEPTOS_MENSUALES_MONTO.EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_MONTO(legajo, iAnio, iMes, codigo) Then
                    ' Stops at the first duplicate month and leaves cancelado as it was, so the
                    ' caller still sees a cancelled dialog.
                    MessageBox.Show("Registro " & Format(DateSerial(iAnio, iMes, 1), "yyyy/MM") & " duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtDesde.Focus()
                    Exit Sub
                End If
            Next
        End If
        '
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub frmLegajosConceptosMensualesPorLegajoMonto_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F12 Then
            ' The key event arguments are passed on as plain EventArgs, which the Grabar handler
            ' never reads.
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtHasta_GotFocus(sender As Object, e As EventArgs) Handles txtHasta.GotFocus
        txtHasta.SelectAll()
    End Sub

    Private Sub txtHasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDesde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDesde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
End Class
