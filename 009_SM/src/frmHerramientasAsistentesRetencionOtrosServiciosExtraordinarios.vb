''' <summary>
''' Lets the user view and edit seven concept codes and one amount, the sueldo mínimo vital móvil,
''' all read from and written back through BrimeLin.oORGANIZACION. On load, each stored value fills
''' its text box, and Integer.MinValue marks a code that is not set, which leaves the box empty. On
''' save, every filled code must parse as an integer and pass BrimeLin.oCONCEPTOS.EXISTE, and the
''' amount must parse as a Decimal. Only after all checks pass is anything written, so a rejected
''' entry never leaves a partial update. Empty code boxes are stored back as Integer.MinValue.
''' </summary>
Public Class frmHerramientasAsistentesRetencionOtrosServiciosExtraordinarios

    ''' <summary>
    ''' Fills the boxes from stored configuration so the user edits the current values, not blanks.
    ''' </summary>
    Private Sub frmHerramientasAsistentesRetencionOtros_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The amount is always shown, formatted with two decimals; for example, 1234.5 appears as
        ' "1234.50".
        Me.txtSueldo_minimo_vital_movil.Text = Format(BrimeLin.oORGANIZACION.SELECT_SUELDO_MINIMO_VITAL_MOVIL(), "0.00")

        ' Integer.MinValue is the "no code set" marker, so a code box is filled only when a real
        ' code is stored. Each guard reads the value once to test it and again to show it.
        If BrimeLin.oORGANIZACION.SELECT_CODIGO_HSSIM <> Integer.MinValue Then
            Me.txtCodigo_hs_sim.Text = BrimeLin.oORGANIZACION.SELECT_CODIGO_HSSIM().ToString().Trim()
        End If
        If BrimeLin.oORGANIZACION.SELECT_CODIGO_HS50 <> Integer.MinValue Then
            Me.txtCodigo_hs_50.Text = BrimeLin.oORGANIZACION.SELECT_CODIGO_HS50().ToString().Trim()
        End If
        If BrimeLin.oORGANIZACION.SELECT_CODIGO_HS100 <> Integer.MinValue Then
            Me.txtCodigo_hs_100.Text = BrimeLin.oORGANIZACION.SELECT_CODIGO_HS100().ToString().Trim()
        End If
        If BrimeLin.oORGANIZACION.SELECT_CODIGO_TAREA_RIESGOSA <> Integer.MinValue Then
            Me.txtCodigo_tareas_riesgosas.Text = BrimeLin.oORGANIZACION.SELECT_CODIGO_TAREA_RIESGOSA().ToString().Trim()
        End If
        If BrimeLin.oORGANIZACION.SELECT_CODIGO_SAC_SERV_EX <> Integer.MinValue Then
            Me.txtCodigo_sac_serv_ex.Text = BrimeLin.oORGANIZACION.SELECT_CODIGO_SAC_SERV_EX().ToString().Trim()
        End If

        ' The two subrogancia codes follow the same rule as the five codes above.
        If BrimeLin.oORGANIZACION.SELECT_CODIGO_SUBROGANCIA <> Integer.MinValue Then
            Me.txtCodigo_subrogancia.Text = BrimeLin.oORGANIZACION.SELECT_CODIGO_SUBROGANCIA().ToString().Trim()
        End If
        If BrimeLin.oORGANIZACION.SELECT_CODIGO_SUBROGANCIA_NO_REM <> Integer.MinValue Then
            Me.txtCodigo_subrogancia_no_rem.Text = BrimeLin.oORGANIZACION.SELECT_CODIGO_SUBROGANCIA_NO_REM().ToString().Trim()
        End If

    End Sub

    ''' <summary>
    ''' Validates every field first, in screen order, and stops at the first bad one by showing a
    ''' message and focusing that box. Only then does it write all eight values and close the form.
    ''' A failure in any check exits before the first UPDATE call.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        ' The codes start at the Integer.MinValue marker. The parsed values are used only for the
        ' EXISTE checks, because the save step parses the text again.
        Dim nCodigo_hs_sim As Integer = Integer.MinValue
        Dim nCodigo_hs_50 As Integer = Integer.MinValue
        Dim nCodigo_hs_100 As Integer = Integer.MinValue
        Dim nCodigo_tareas_riesgosas As Integer = Integer.MinValue
        Dim nCodigo_sac_serv_ex As Integer = Integer.MinValue
        Dim nCodigo_subrogancia As Integer = Integer.MinValue
        Dim nCodigo_subrogancia_no_rem As Integer = Integer.MinValue
        ' No marker is needed for the amount, since it must always parse before anything is saved.
        Dim nSueldo_minimo_vital_movil As Decimal

        ' An empty box means "no code" and skips both checks. Text with only spaces is not empty,
        ' so it fails TryParse and gets "Código inválido."
        If Me.txtCodigo_hs_sim.Text <> "" Then
            ' Parsing is checked before existence, so EXISTE receives only a number that actually
            ' came from the box.
            If Integer.TryParse(Me.txtCodigo_hs_sim.Text, nCodigo_hs_sim) = False Then
                MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtCodigo_hs_sim.Focus()
                Exit Sub
            Else
                ' A well-formed number is still rejected unless EXISTE accepts it as a concept
                ' code. For example, "150" with no matching concept shows "Código inexistente."
                If BrimeLin.oCONCEPTOS.EXISTE(nCodigo_hs_sim) = False Then
                    MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.txtCodigo_hs_sim.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' The remaining code boxes repeat the same two-step check: first the number format, then
        ' existence.
        If Me.txtCodigo_hs_50.Text <> "" Then
            If Integer.TryParse(Me.txtCodigo_hs_50.Text, nCodigo_hs_50) = False Then
                MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtCodigo_hs_50.Focus()
                Exit Sub
            Else
                If BrimeLin.oCONCEPTOS.EXISTE(nCodigo_hs_50) = False Then
                    MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.txtCodigo_hs_50.Focus()
                    Exit Sub
                End If
            End If
        End If

        If Me.txtCodigo_hs_100.Text <> "" Then
            If Integer.TryParse(Me.txtCodigo_hs_100.Text, nCodigo_hs_100) = False Then
                MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtCodigo_hs_100.Focus()
                Exit Sub
            Else
                If BrimeLin.oCONCEPTOS.EXISTE(nCodigo_hs_100) = False Then
                    MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.txtCodigo_hs_100.Focus()
                    Exit Sub
                End If
            End If
        End If

        If Me.txtCodigo_tareas_riesgosas.Text <> "" Then
            If Integer.TryParse(Me.txtCodigo_tareas_riesgosas.Text, nCodigo_tareas_riesgosas) = False Then
                MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtCodigo_tareas_riesgosas.Focus()
                Exit Sub
            Else
                If BrimeLin.oCONCEPTOS.EXISTE(nCodigo_tareas_riesgosas) = False Then
                    MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.txtCodigo_tareas_riesgosas.Focus()
                    Exit Sub
                End If
            End If
        End If

        If Me.txtCodigo_sac_serv_ex.Text <> "" Then
            If Integer.TryParse(Me.txtCodigo_sac_serv_ex.Text, nCodigo_sac_serv_ex) = False Then
                MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtCodigo_sac_serv_ex.Focus()
                Exit Sub
            Else
                If BrimeLin.oCONCEPTOS.EXISTE(nCodigo_sac_serv_ex) = False Then
                    MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.txtCodigo_sac_serv_ex.Focus()
                    Exit Sub
                End If
            End If
        End If

        If Me.txtCodigo_subrogancia.Text <> "" Then
            If Integer.TryParse(Me.txtCodigo_subrogancia.Text, nCodigo_subrogancia) = False Then
                MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtCodigo_subrogancia.Focus()
                Exit Sub
            Else
                If BrimeLin.oCONCEPTOS.EXISTE(nCodigo_subrogancia) = False Then
                    MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.txtCodigo_subrogancia.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' This is the last code check. Once it passes, every non-empty code box is known to hold
        ' an integer accepted by EXISTE.
        If Me.txtCodigo_subrogancia_no_rem.Text <> "" Then
            If Integer.TryParse(Me.txtCodigo_subrogancia_no_rem.Text, nCodigo_subrogancia_no_rem) = False Then
                MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtCodigo_subrogancia_no_rem.Focus()
                Exit Sub
            Else
                If BrimeLin.oCONCEPTOS.EXISTE(nCodigo_subrogancia_no_rem) = False Then
                    MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.txtCodigo_subrogancia_no_rem.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' Unlike the codes, the amount is not optional. An empty box fails Decimal.TryParse and
        ' shows "Importe inválido."
        If Decimal.TryParse(Me.txtSueldo_minimo_vital_movil.Text, nSueldo_minimo_vital_movil) = False Then
            MessageBox.Show("Importe inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtSueldo_minimo_vital_movil.Focus()
            Exit Sub
        End If

        ' Writes begin only here, after all validation. Each non-empty box has already passed
        ' Integer.TryParse, so Integer.Parse reads text that has already parsed.
        If Me.txtCodigo_hs_sim.Text <> "" Then
            BrimeLin.oORGANIZACION.UPDATE_CODIGO_HSSIM(Integer.Parse(Me.txtCodigo_hs_sim.Text))
        Else
            ' Clearing a box stores the Integer.MinValue marker, which is the same value the load
            ' step treats as "not set". The code then comes back empty the next time the form
            ' opens.
            BrimeLin.oORGANIZACION.UPDATE_CODIGO_HSSIM(Integer.MinValue)
        End If
        If Me.txtCodigo_hs_50.Text <> "" Then
            BrimeLin.oORGANIZACION.UPDATE_CODIGO_HS50(Integer.Parse(Me.txtCodigo_hs_50.Text))
        Else
            BrimeLin.oORGANIZACION.UPDATE_CODIGO_HS50(Integer.MinValue)
        End If
        If Me.txtCodigo_hs_100.Text <> "" Then
            BrimeLin.oORGANIZACION.UPDATE_CODIGO_HS100(Integer.Parse(Me.txtCodigo_hs_100.Text))
        Else
            BrimeLin.oORGANIZACION.UPDATE_CODIGO_HS100(Integer.MinValue)
        End If
        If Me.txtCodigo_tareas_riesgosas.Text <> "" Then
            BrimeLin.oORGANIZACION.UPDATE_CODIGO_TAREA_RIESGOSA(Integer.Parse(Me.txtCodigo_tareas_riesgosas.Text))
        Else
            BrimeLin.oORGANIZACION.UPDATE_CODIGO_TAREA_RIESGOSA(Integer.MinValue)
        End If
        If Me.txtCodigo_sac_serv_ex.Text <> "" Then
            BrimeLin.oORGANIZACION.UPDATE_CODIGO_SAC_SERV_EX(Integer.Parse(Me.txtCodigo_sac_serv_ex.Text))
        Else
            BrimeLin.oORGANIZACION.UPDATE_CODIGO_SAC_SERV_EX(Integer.MinValue)
        End If
        If Me.txtCodigo_subrogancia.Text <> "" Then
            BrimeLin.oORGANIZACION.UPDATE_CODIGO_SUBROGANCIA(Integer.Parse(Me.txtCodigo_subrogancia.Text))
        Else
            BrimeLin.oORGANIZACION.UPDATE_CODIGO_SUBROGANCIA(Integer.MinValue)
        End If
        If Me.txtCodigo_subrogancia_no_rem.Text <> "" Then
            BrimeLin.oORGANIZACION.UPDATE_CODIGO_SUBROGANCIA_NO_REM(Integer.Parse(Me.txtCodigo_subrogancia_no_rem.Text))
        Else
            BrimeLin.oORGANIZACION.UPDATE_CODIGO_SUBROGANCIA_NO_REM(Integer.MinValue)
        End If

        ' The amount is saved last. It uses the value already parsed during validation instead of
        ' reading the box again.
        BrimeLin.oORGANIZACION.UPDATE_SUELDO_MINIMO_VITAL_MOVIL(nSueldo_minimo_vital_movil)

        ' The confirmation is shown only after all eight updates have been called. The form then
        ' closes, so a new edit means reopening it and loading fresh values.
        MessageBox.Show("Se guardó el registro de configuración de conceptos para el asistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()

    End Sub

    ''' <summary>
    ''' Key filtering goes through Comunes.KeyPressed with the Entero mode for code boxes.
    ''' cmdGrabar_Click still validates with TryParse whatever text ends up in the box.
    ''' </summary>
    Private Sub txtCodigo_hs_100_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_hs_100.KeyPress

        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)

    End Sub

    Private Sub txtCodigo_hs_50_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_hs_50.KeyPress

        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)

    End Sub

    Private Sub txtCodigo_hs_sim_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_hs_sim.KeyPress

        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)

    End Sub

    Private Sub txtCodigo_sac_serv_ex_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_sac_serv_ex.KeyPress

        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)

    End Sub

    Private Sub txtCodigo_tareas_riesgosas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_tareas_riesgosas.KeyPress

        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)

    End Sub

    ''' <summary>
    ''' The amount box uses the Dec mode of Comunes.KeyPressed instead of Entero, which matches the
    ''' Decimal.TryParse check done on save.
    ''' </summary>
    Private Sub txtSueldo_minimo_vital_movil_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSueldo_minimo_vital_movil.KeyPress

        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)

    End Sub

End Class
