Imports BrimeLin

''' <summary>
''' Dialog that gathers a period range and a Valido choice for one legajo and concept, validates
''' them, and signals the result through cancelado; it writes nothing itself.
''' </summary>
Public Class frmLegajosConceptosMensualesPorLegajoValido
    ''' <summary>
    ''' Together with codigo, this is the key for the duplicate lookup in cmdGrabar_Click, so the
    ''' caller must set both before showing the form.
    ''' </summary>
    Public legajo As Long
    Public codigo As Integer
    ''' <summary>
    ''' True unless Grabar passes every check; the caller writes nothing while it is True.
    ''' </summary>
    Public cancelado As Boolean = True

    ''' <summary>
    ''' Selecting all the text on focus lets a typed period replace the old one instead of being
    ''' appended to it.
    ''' </summary>
    Private Sub txtDesde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesde.GotFocus
        txtDesde.SelectAll()
    End Sub

    Private Sub txtDesde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesde.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtValido_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValido.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order, and the first failure shows a message, focuses its box and
    ''' returns with cancelado untouched.
    ''' </summary>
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

        ' The first item of the list is blank: nothing chosen yet.
        If txtValido.Text = "" Then
            MessageBox.Show("Seleccione un valor para el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtValido.Focus()
            Exit Sub
        End If

        Dim anio, mes, anio_hasta, mes_hasta As Short
        anio = GetAnioPeriodo(txtDesde.Text)
        mes = GetMesPeriodo(txtDesde.Text)
        anio_hasta = GetAnioPeriodo(txtHasta.Text)
        mes_hasta = GetMesPeriodo(txtHasta.Text)

        ' A new range (txtDesde enabled) must not repeat a month already loaded for the concept;
        ' when modifying, the caller fixes the range to existing months and disables it.
        If txtDesde.Enabled Then
            ' Both dates fall on the first of their month, so equal periods pass as a one-month
            ' range.
            If DateSerial(anio_hasta, mes_hasta, 1) < DateSerial(anio, mes, 1) Then
                MessageBox.Show("El período hasta no puede ser anterior al período desde.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtHasta.Focus()
                Exit Sub
            End If
            ' The count is inclusive: from month 12 of year Y to month 2 of Y+1, DateDiff gives 2
            ' and the loop runs 3 times.
            For x As Integer = 1 To DateDiff(DateInterval.Month, DateSerial(anio, mes, 1), DateSerial(anio_hasta, mes_hasta, 1)) + 1
                ' DateSerial rolls an overflowing month into the next year: mes 12 with x 2 builds
                ' month 13 of Y, which reads back as month 1 of Y+1.
                Dim cAnio As Short = Year(DateSerial(anio, mes + x - 1, 1))
                Dim cMes As Short = Month(DateSerial(anio, mes + x - 1, 1))
                ' The first month already present stops the loop, so the message names only that
                ' month and the months after it go unchecked.
                If oLEGAJOS_CONCEPTOS_MENSUALES_VALIDO.EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO(legajo, cAnio, cMes, codigo) Then
                    MessageBox.Show("Registro " & Format(DateSerial(cAnio, cMes, 1), "yyyy/MM") & " duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtDesde.Focus()
                    Exit Sub
                End If
            Next
        End If

        ' When txtDesde is disabled, this line is reached without the order check or the duplicate
        ' check.
        cancelado = False
        ' Hidden, not closed: the caller still reads the fields.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' The form is hidden rather than closed, so the caller can show the same instance again.
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub frmLegajosConceptosMensualesPorLegajoValido_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 runs the same validation as the Grabar button.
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
