Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports BrimeLin
Imports Melrilia.SM.Reportes
Imports Melrilia.SM.Tipos

Partial Public Class frmPersonalLegajosHistorico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A form-level handler sees keys before the focused control only when KeyPreview is on.
    ''' SuppressKeyPress keeps F3 from reaching that control.
    ''' </summary>
    Private Sub frmPersonalLegajos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F3 runs the same search as the search button. The key event arguments are passed on as
        ' the click arguments.
        If e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            cmdBuscar_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Load only prepares the screen. No record is shown until a search returns a nonzero legajo.
    ''' </summary>
    Private Sub frmLegajos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The situation code box is kept read-only on this screen.
        txtSICOSS_Codigo_situacion.Enabled = False

        ' Setting Top and Left to 0 moves the form to coordinates 0,0 every time it loads,
        ' overriding any start position.
        Me.Top = 0
        Me.Left = 0
    End Sub
    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click

        ' legajo is overwritten even when the search returns 0, but the record is shown only for a
        ' nonzero number.
        legajo = BuscarLegajo(False, True)
        If legajo <> 0 Then
            ' Mostrar takes no argument, so in this call the record number reaches it only through
            ' the legajo field set above.
            Mostrar()
        End If

    End Sub
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' Closing goes straight through Close without running ValidaDatos, so edits in the boxes
        ' are not checked on exit.
        Me.Close()
    End Sub

    Private Sub txtNombre_GotFocus(sender As Object, e As EventArgs) Handles txtNombre.GotFocus
        ' Selecting all the text on focus means a name typed over the old one replaces it rather
        ' than being appended.
        txtNombre.SelectAll()
    End Sub
    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        ' Letters are forced to upper case as they are typed.
        KeyPressed(e, KeyPressedEnum.Mayusculas)

    End Sub
    ''' <summary>
    ''' LTrim of RTrim strips spaces from both ends, the same result Trim gives for spaces.
    ''' </summary>
    Private Sub txtNombre_LostFocus(sender As Object, e As EventArgs) Handles txtNombre.LostFocus
        ' Leading and trailing spaces are removed when focus leaves, so the saved name never
        ' carries them.
        txtNombre.Text = LTrim(RTrim(txtNombre.Text))
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, which shows a message, usually
    ''' switches to the tab holding the field, focuses it and returns False. Two checks write
    ''' defaults back into the form, so a call can change what is saved even when it returns False.
    ''' </summary>
    Private Function ValidaDatos() As Boolean
        'VERIFICO EL ESTADO DE LOS CAMPOS
        If Trim(txtNombre.Text) = "" Then
            ' Index 0 is the first tab. The tab is switched before Focus so the field is visible,
            ' since Focus has no effect on a control that is not visible.
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Nombre incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNombre.Focus()
            Return False
        ElseIf txtTipo_documento.Text = "" Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Tipo de Documento incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_documento.Focus()
            Return False
        ElseIf Not IsNumeric(txtNumero_documento.Text) Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Número de documento incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_documento.Focus()
            Return False
        ElseIf Trim(txtNombre.Text) = "" Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Nombre incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl1.SelectedIndex = 0
            txtNombre.Focus()
            Return False
        ElseIf txtNacimiento.Text <> "__/__/____" AndAlso Not IsDate(txtNacimiento.Text) Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("La fecha de nacimiento es incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNacimiento.Focus()
            Return False
        ElseIf Trim(txtSexo.Text) = "" Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Sexo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSexo.Focus()
            Return False

        ElseIf Trim(txtEstado_civil.Text) = "" Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Estado civil incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEstado_civil.Focus()
            Return False
        ElseIf txtProvincia.Text = "" Then
            MessageBox.Show("Seleccione una provincia.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtProvincia.Focus()
            Return False
        ElseIf txtCuil.Text <> "  -        -" AndAlso Not BrimeLin.Module1.ValidaCUIL(Microsoft.VisualBasic.Left(txtCuil.Text, 2) & Mid(txtCuil.Text, 4, 8) & Microsoft.VisualBasic.Right(txtCuil.Text, 1)) Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("CUIL inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCuil.Focus()
            Return False
        ElseIf Not IsDate(txtIngreso.Text) Then
            MessageBox.Show("Fecha de ingreso inválida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtIngreso.Focus()
            Return False
        ElseIf txtEgreso.Text <> "  /  /" AndAlso Not IsDate(txtEgreso.Text) Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("La fecha de egreso es incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEgreso.Focus()
            Return False
        ElseIf IsNothing(txtCondicion.SelectedValue) Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Condición incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCondicion.Focus()
            Return False
        End If

        ' An empty value is stored as "0" before the numeric test, so blank passes.
        If txtAntiguedad_acumulada.Text = "" Then txtAntiguedad_acumulada.Text = "0"
        ' The text was already set to "0" if it was blank. IsNumeric also accepts signed and
        ' decimal text, so a value such as "-3" passes here.
        If Not IsNumeric(txtAntiguedad_acumulada.Text) Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Antiguedad acumulada incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAntiguedad_acumulada.Focus()
            Return False

        ElseIf Not IsNumeric(Microsoft.VisualBasic.Left(txtArea.Text, 2)) Then
            MessageBox.Show("Código de área inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtArea.Focus()
            Return False
        ElseIf oAREAS.SELECT_DESCRIPCION(Short.Parse(Microsoft.VisualBasic.Left(txtArea.Text, 2))) = "" Then
            MessageBox.Show("Código de área inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtArea.Focus()
            Return False
        ElseIf Not IsNumeric(Microsoft.VisualBasic.Left(txtParticion.Text, 2)) Then
            MessageBox.Show("Código de partición inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtParticion.Focus()
            Return False
        ElseIf oAREAS_PARTICIONES.SELECT_DESCRIPCION(Short.Parse(Microsoft.VisualBasic.Left(txtArea.Text, 2)), Short.Parse(Microsoft.VisualBasic.Left(txtParticion.Text, 2))) = "" Then
            MessageBox.Show("Código de partición de área inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtParticion.Focus()
            Return False
        ElseIf txtSituacion.Text = "" Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Situación de revista incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSituacion.Focus()
            Return False
        ElseIf txtFecha_situacion.Text <> "  /  /" AndAlso Not IsDate(txtFecha_situacion.Text) Then
            MessageBox.Show("Fecha de situación incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_situacion.Focus()
            Return False
        ElseIf txtDescripcion_categoria.Text = "" Then
            MessageBox.Show("Código de categoría inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl1.SelectedIndex = 1
            txtCodigo_categoria.Focus()
            Return False
        Else
            ' A missing category date is only a warning. No is the default button, so pressing
            ' Enter cancels the save.
            If txtFecha_categoria.Text = "  /  /" Then
                ' Answering Yes skips the date check entirely and falls through to the group and
                ' later checks with the date left blank.
                If MessageBox.Show("No ha ingresado la fecha de vigencia de la categoría." & vbCrLf & vbCrLf & "Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    TabControl1.SelectedIndex = 1
                    txtFecha_categoria.Focus()
                    Return False
                End If
            ElseIf Not IsDate(txtFecha_categoria.Text) Then
                MessageBox.Show("Fecha de categoría incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                TabControl1.SelectedIndex = 1
                txtFecha_categoria.Focus()
                Return False
            End If

            ' Zero checked groups is allowed after confirming. No is again the default.
            If lbxGrupos.CheckedItems.Count = 0 Then
                If MessageBox.Show("No ha establecido la pertenencia a un grupo de liquidación. Recuerde que todos los legajos pertenecen de igual forma al grupo TODOS." & vbCrLf & vbCrLf & "Ingnora esta advertencia y continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    ' Tab index 2 is shown, but no control is given focus, because the user must
                    ' tick items in lbxGrupos.
                    TabControl1.SelectedIndex = 2
                    Return False
                End If
            End If

            ' From here the DEJOS fields on tab index 3 are checked first, then the SICOSS codes
            ' on tab index 4, then the percentages on tab index 5.
            If txtDEJOS_Codigo_funcion1.Text = "" Then
                TabControl1.SelectedIndex = 3
                MessageBox.Show("Código de función (Dejos) incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtDEJOS_Codigo_funcion1.Focus()
                Return False
            ElseIf txtDejos_lugar_pago2.Text = "" Then
                TabControl1.SelectedIndex = 3
                MessageBox.Show("Número de lugar de pago (Dejos) incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtDejos_lugar_pago1.Focus()
                Return False
            ElseIf Microsoft.VisualBasic.Left(txtDejos_regjub.Text, 1) <> "1" And Microsoft.VisualBasic.Left(txtDejos_regjub.Text, 1) <> "6" Then
                TabControl1.SelectedIndex = 3
                MessageBox.Show("Código de régimen de jubilación incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtDejos_regjub.Focus()
                Return False
            ElseIf Not IsNumeric(txtSICOSS_Codigo_condicion.Text) Then
                TabControl1.SelectedIndex = 4
                MessageBox.Show("Código de condición (SICOSS) no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtSICOSS_Codigo_condicion.Focus()
                Return False
            ElseIf Not IsNumeric(txtSICOSS_Codigo_siniestrado.Text) Then
                TabControl1.SelectedIndex = 4
                MessageBox.Show("Código de siniestrado (SICOSS) no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtSICOSS_Codigo_siniestrado.Focus()
                Return False
            ElseIf Not IsNumeric(txtSICOSS_Codigo_actividad.Text) Then
                TabControl1.SelectedIndex = 4
                MessageBox.Show("Código de actividad (SICOSS) no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtSICOSS_Codigo_actividad.Focus()
                Return False
            ElseIf Not IsNumeric(txtSICOSS_codigo_contratacion.Text) Then
                TabControl1.SelectedIndex = 4
                MessageBox.Show("Código de contratación (SICOSS) no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtSICOSS_codigo_contratacion.Focus()
                Return False
            ElseIf txtSICOSS_Trabajador_convencionado.Text = "" Then
                TabControl1.SelectedIndex = 4
                MessageBox.Show("Trabajador convencionado (SICOSS) ?.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtSICOSS_Trabajador_convencionado.Focus()
                Return False
            Else
                ' A blank percentage is filled with 0.00 in the current number format. The
                ' additional contribution percentage below gets no such default, so blank fails.
                If txtSICOSS_porc_td.Text = "" Then
                    ' Format with "0.00" uses the current culture's decimal separator, so the
                    ' IsNumeric test just below, which also follows the current culture, accepts
                    ' the value written here.
                    txtSICOSS_porc_td.Text = Format(0, "0.00")
                End If
                If Not IsNumeric(txtSICOSS_porc_td.Text) Then
                    TabControl1.SelectedIndex = 5
                    MessageBox.Show("Porcentaje de tarea diferencia incorrecta (SICOSS) ?.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtSICOSS_porc_td.Focus()
                    Return False
                ElseIf Not IsNumeric(txtSICOSS_porc_aporte_adicional_ss.Text) Then
                    TabControl1.SelectedIndex = 5
                    MessageBox.Show("Porcentaje adicional no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtSICOSS_porc_aporte_adicional_ss.Focus()
                    Return False
                Else
                    ' True is reached only after every check has passed, or after the user
                    ' answered Yes to both warnings. By then the seniority and percentage defaults
                    ' may already have been written into the form.
                    Return True
                End If
            End If
        End If
    End Function
End Class
