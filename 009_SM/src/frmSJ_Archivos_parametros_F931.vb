' Edits minimum and maximum remuneration limits for slots 1 to 5, 8 and 9, which are held in the
' SICOSS_REMUNERACION_MINIMO and SICOSS_REMUNERACION_MAXIMO arrays. On load, the form copies each
' of those slots that does not hold Decimal.MinValue into its text box. On save, it parses all
' fourteen boxes, maps blank boxes back to Decimal.MinValue and writes the whole set through
' UPDATE_SIJP_TOPES inside one SQL Server transaction. Per-box handlers select the text on focus,
' pass key presses to KeyPressed and reformat parseable input when the box is left. The form only
' hides itself, so cancelado stays readable afterwards.
Imports BrimeLin.oPARAMETROS
Imports BrimeLin.Module1
Imports System.Data.SqlClient

Public Class frmSJ_Archivos_parametros_F931
    ''' <summary>
    ''' Starts True. cmdGrabar_Click sets it to False only after the commit and the confirmation
    ''' message, and cmdCancelar_Click sets it back to True, so reading it once the form is hidden
    ''' tells a save from a cancel. A save that returns early on bad input leaves it unchanged.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Decimal.MinValue acts as the "no value" marker here. A slot holding it leaves its box as
    ''' designed, and any other value is written with CONST_FORMATO_DOS_DECIMALES. Slots 6 and 7
    ''' have no boxes and are not read. This handler runs once per form instance, before the form is
    ''' first displayed.
    ''' </summary>
    Private Sub frmSM_Archivos_parametros_sicoss_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Del 1 al 5, del 8 y el 9 son los que pueden tener rangos de remuneraciones

        If SICOSS_REMUNERACION_MINIMO(1) <> Decimal.MinValue Then
            txtRemuneracion_minimo1.Text = Format(SICOSS_REMUNERACION_MINIMO(1), CONST_FORMATO_DOS_DECIMALES)
        End If
        If SICOSS_REMUNERACION_MINIMO(2) <> Decimal.MinValue Then
            txtRemuneracion_minimo2.Text = Format(SICOSS_REMUNERACION_MINIMO(2), CONST_FORMATO_DOS_DECIMALES)
        End If
        If SICOSS_REMUNERACION_MINIMO(3) <> Decimal.MinValue Then
            txtRemuneracion_minimo3.Text = Format(SICOSS_REMUNERACION_MINIMO(3), CONST_FORMATO_DOS_DECIMALES)
        End If
        If SICOSS_REMUNERACION_MINIMO(4) <> Decimal.MinValue Then
            txtRemuneracion_minimo4.Text = Format(SICOSS_REMUNERACION_MINIMO(4), CONST_FORMATO_DOS_DECIMALES)
        End If
        If SICOSS_REMUNERACION_MINIMO(5) <> Decimal.MinValue Then
            txtRemuneracion_minimo5.Text = Format(SICOSS_REMUNERACION_MINIMO(5), CONST_FORMATO_DOS_DECIMALES)
        End If
        If SICOSS_REMUNERACION_MINIMO(8) <> Decimal.MinValue Then
            txtRemuneracion_minimo8.Text = Format(SICOSS_REMUNERACION_MINIMO(8), CONST_FORMATO_DOS_DECIMALES)
        End If
        If SICOSS_REMUNERACION_MINIMO(9) <> Decimal.MinValue Then
            txtRemuneracion_minimo9.Text = Format(SICOSS_REMUNERACION_MINIMO(9), CONST_FORMATO_DOS_DECIMALES)
        End If

        ' Maximums are loaded independently of the minimums, so a slot can show a minimum without
        ' a maximum, or the reverse. No pairing check is made when loading.
        If SICOSS_REMUNERACION_MAXIMO(1) <> Decimal.MinValue Then
            txtRemuneracion_maximo1.Text = Format(SICOSS_REMUNERACION_MAXIMO(1), CONST_FORMATO_DOS_DECIMALES)
        End If
        If SICOSS_REMUNERACION_MAXIMO(2) <> Decimal.MinValue Then
            txtRemuneracion_maximo2.Text = Format(SICOSS_REMUNERACION_MAXIMO(2), CONST_FORMATO_DOS_DECIMALES)
        End If
        If SICOSS_REMUNERACION_MAXIMO(3) <> Decimal.MinValue Then
            txtRemuneracion_maximo3.Text = Format(SICOSS_REMUNERACION_MAXIMO(3), CONST_FORMATO_DOS_DECIMALES)
        End If
        If SICOSS_REMUNERACION_MAXIMO(4) <> Decimal.MinValue Then
            txtRemuneracion_maximo4.Text = Format(SICOSS_REMUNERACION_MAXIMO(4), CONST_FORMATO_DOS_DECIMALES)
        End If
        If SICOSS_REMUNERACION_MAXIMO(5) <> Decimal.MinValue Then
            txtRemuneracion_maximo5.Text = Format(SICOSS_REMUNERACION_MAXIMO(5), CONST_FORMATO_DOS_DECIMALES)
        End If
        If SICOSS_REMUNERACION_MAXIMO(8) <> Decimal.MinValue Then
            txtRemuneracion_maximo8.Text = Format(SICOSS_REMUNERACION_MAXIMO(8), CONST_FORMATO_DOS_DECIMALES)
        End If
        If SICOSS_REMUNERACION_MAXIMO(9) <> Decimal.MinValue Then
            txtRemuneracion_maximo9.Text = Format(SICOSS_REMUNERACION_MAXIMO(9), CONST_FORMATO_DOS_DECIMALES)
        End If


    End Sub

    ''' <summary>
    ''' Parses the minimum boxes first and then the maximums, each in the order 1 to 5, 8, 9. The
    ''' first box whose text fails to parse ends the method with no message, no database call and
    ''' the form still open, so a save is never partial. Example: min1 "1000", min2 blank, max1 "x"
    ''' gives remuneracion_minimo1 = 1000 and remuneracion_minimo2 = Decimal.MinValue, then returns
    ''' at max1 with nothing written.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim remuneracion_minimo1 As Decimal
        Dim remuneracion_minimo2 As Decimal
        Dim remuneracion_minimo3 As Decimal
        Dim remuneracion_minimo4 As Decimal
        Dim remuneracion_minimo5 As Decimal
        ' Slots 6 and 7 and the no_remunerativo and adicional minimums are never assigned below.
        ' They therefore reach UPDATE_SIJP_TOPES holding the Decimal default of 0, not
        ' Decimal.MinValue.
        Dim remuneracion_minimo6 As Decimal
        Dim remuneracion_minimo7 As Decimal
        Dim remuneracion_minimo8 As Decimal
        Dim remuneracion_minimo9 As Decimal
        Dim no_remunerativo_minimo As Decimal
        Dim adicional_minimo As Decimal


        Dim remuneracion_maximo1 As Decimal
        Dim remuneracion_maximo2 As Decimal
        Dim remuneracion_maximo3 As Decimal
        Dim remuneracion_maximo4 As Decimal
        Dim remuneracion_maximo5 As Decimal
        ' Maximums 6 and 7 likewise stay at 0. In contrast, no_remunerativo_maximo and
        ' adicional_maximo are initialised to Decimal.MinValue and keep that value.
        Dim remuneracion_maximo6 As Decimal
        Dim remuneracion_maximo7 As Decimal
        Dim remuneracion_maximo8 As Decimal
        Dim remuneracion_maximo9 As Decimal
        Dim no_remunerativo_maximo As Decimal = Decimal.MinValue
        Dim adicional_maximo As Decimal = Decimal.MinValue

        ' A box counts as blank only when its text is exactly empty. Text made only of spaces goes
        ' to TryParse, which rejects it and aborts the save. Decimal.TryParse uses the current
        ' culture, so which decimal separator is accepted depends on the machine's regional
        ' settings.
        If txtRemuneracion_minimo1.Text <> "" Then
            If Not Decimal.TryParse(txtRemuneracion_minimo1.Text, remuneracion_minimo1) Then
                Return
            End If
        Else
            ' A blank box becomes Decimal.MinValue, the marker that the Load handler skips. It
            ' does not become zero.
            remuneracion_minimo1 = Decimal.MinValue
        End If
        If txtRemuneracion_minimo2.Text <> "" Then
            If Not Decimal.TryParse(txtRemuneracion_minimo2.Text, remuneracion_minimo2) Then
                Return
            End If
        Else
            remuneracion_minimo2 = Decimal.MinValue
        End If
        If txtRemuneracion_minimo3.Text <> "" Then
            If Not Decimal.TryParse(txtRemuneracion_minimo3.Text, remuneracion_minimo3) Then
                Return
            End If
        Else
            remuneracion_minimo3 = Decimal.MinValue
        End If
        If txtRemuneracion_minimo4.Text <> "" Then
            If Not Decimal.TryParse(txtRemuneracion_minimo4.Text, remuneracion_minimo4) Then
                Return
            End If
        Else
            remuneracion_minimo4 = Decimal.MinValue
        End If
        If txtRemuneracion_minimo5.Text <> "" Then
            If Not Decimal.TryParse(txtRemuneracion_minimo5.Text, remuneracion_minimo5) Then
                Return
            End If
        Else
            remuneracion_minimo5 = Decimal.MinValue
        End If
        ' Slots 6 and 7 are skipped here because the form has no boxes for them.
        If txtRemuneracion_minimo8.Text <> "" Then
            If Not Decimal.TryParse(txtRemuneracion_minimo8.Text, remuneracion_minimo8) Then
                Return
            End If
        Else
            remuneracion_minimo8 = Decimal.MinValue
        End If
        If txtRemuneracion_minimo9.Text <> "" Then
            If Not Decimal.TryParse(txtRemuneracion_minimo9.Text, remuneracion_minimo9) Then
                Return
            End If
        Else
            remuneracion_minimo9 = Decimal.MinValue
        End If

        ' Maximums are reached only after every minimum has parsed. Nothing compares a minimum
        ' with its maximum, so a minimum larger than its maximum is accepted and saved.
        If txtRemuneracion_maximo1.Text <> "" Then
            If Not Decimal.TryParse(txtRemuneracion_maximo1.Text, remuneracion_maximo1) Then
                Return
            End If
        Else
            remuneracion_maximo1 = Decimal.MinValue
        End If
        If txtRemuneracion_maximo2.Text <> "" Then
            If Not Decimal.TryParse(txtRemuneracion_maximo2.Text, remuneracion_maximo2) Then
                Return
            End If
        Else
            remuneracion_maximo2 = Decimal.MinValue
        End If
        If txtRemuneracion_maximo3.Text <> "" Then
            If Not Decimal.TryParse(txtRemuneracion_maximo3.Text, remuneracion_maximo3) Then
                Return
            End If
        Else
            remuneracion_maximo3 = Decimal.MinValue
        End If
        If txtRemuneracion_maximo4.Text <> "" Then
            If Not Decimal.TryParse(txtRemuneracion_maximo4.Text, remuneracion_maximo4) Then
                Return
            End If
        Else
            remuneracion_maximo4 = Decimal.MinValue
        End If
        If txtRemuneracion_maximo5.Text <> "" Then
            If Not Decimal.TryParse(txtRemuneracion_maximo5.Text, remuneracion_maximo5) Then
                Return
            End If
        Else
            remuneracion_maximo5 = Decimal.MinValue
        End If
        If txtRemuneracion_maximo8.Text <> "" Then
            If Not Decimal.TryParse(txtRemuneracion_maximo8.Text, remuneracion_maximo8) Then
                Return
            End If
        Else
            remuneracion_maximo8 = Decimal.MinValue
        End If
        If txtRemuneracion_maximo9.Text <> "" Then
            If Not Decimal.TryParse(txtRemuneracion_maximo9.Text, remuneracion_maximo9) Then
                Return
            End If
        Else
            remuneracion_maximo9 = Decimal.MinValue
        End If

        ' The connection opens only after every box has parsed, so input errors never touch the
        ' database. If UPDATE_SIJP_TOPES throws, the Using block still disposes the connection,
        ' but Commit is never reached. The exception then leaves the handler, which skips the
        ' message, the cancelado change and Hide.
        Using cn As New System.Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Everything done within t becomes permanent only when t.Commit runs below. t is the
            ' only transaction the method opens.
            Dim t As SqlTransaction = cn.BeginTransaction
            ' Arguments are positional: minimums 1 to 9, no_remunerativo_minimo and
            ' adicional_minimo, then the maximums in the same order, twenty-two Decimals after t.
            ' Because every argument has the same type, a swapped pair would still compile, so
            ' keep this order matched to the method's signature.
            UPDATE_SIJP_TOPES(t, remuneracion_minimo1, remuneracion_minimo2, remuneracion_minimo3, remuneracion_minimo4, remuneracion_minimo5, remuneracion_minimo6, remuneracion_minimo7, remuneracion_minimo8, remuneracion_minimo9, no_remunerativo_minimo, adicional_minimo,
                               remuneracion_maximo1, remuneracion_maximo2, remuneracion_maximo3, remuneracion_maximo4, remuneracion_maximo5, remuneracion_maximo6, remuneracion_maximo7, remuneracion_maximo8, remuneracion_maximo9, no_remunerativo_maximo, adicional_maximo)

            ' Reached only when UPDATE_SIJP_TOPES returned without throwing.
            t.Commit()
        End Using

        ' The confirmation appears only after the commit, so seeing it means the write went
        ' through.
        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The form is hidden rather than closed, so the instance and its cancelado value remain
        ' available to whoever showed it. Showing the same instance again does not raise Load a
        ' second time, so the boxes keep the text entered here.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub txtSICOSS_tipo_empleador_KeyPress(sender As Object, e As KeyPressEventArgs)
        KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' Makes no database call and leaves the boxes as typed. If the same instance is shown again,
    ''' the Load handler does not rerun, so the edited, unsaved text is what appears rather than the
    ''' array values.
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets typing replace the amount instead of inserting into
    ''' it. Each of the seven minimum boxes has its own identical handler.
    ''' </summary>
    Private Sub txtRemuneracion_minima1_GotFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_minimo1.GotFocus
        txtRemuneracion_minimo1.SelectAll()
    End Sub
    Private Sub txtRemuneracion_minima2_GotFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_minimo2.GotFocus
        txtRemuneracion_minimo2.SelectAll()
    End Sub
    Private Sub txtRemuneracion_minima3_GotFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_minimo3.GotFocus
        txtRemuneracion_minimo3.SelectAll()
    End Sub
    Private Sub txtRemuneracion_minima4_GotFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_minimo4.GotFocus
        txtRemuneracion_minimo4.SelectAll()
    End Sub
    Private Sub txtRemuneracion_minima5_GotFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_minimo5.GotFocus
        txtRemuneracion_minimo5.SelectAll()
    End Sub
    Private Sub txtRemuneracion_minima8_GotFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_minimo8.GotFocus
        txtRemuneracion_minimo8.SelectAll()
    End Sub
    Private Sub txtRemuneracion_minima9_GotFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_minimo9.GotFocus
        txtRemuneracion_minimo9.SelectAll()
    End Sub

    ''' <summary>
    ''' The seven maximum boxes repeat the select-on-focus behaviour. A box added to the form needs
    ''' its own handler like these, wired with Handles.
    ''' </summary>
    Private Sub txtRemuneracion_maxima1_GotFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_maximo1.GotFocus
        txtRemuneracion_maximo1.SelectAll()
    End Sub
    Private Sub txtRemuneracion_maxima2_GotFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_maximo2.GotFocus
        txtRemuneracion_maximo2.SelectAll()
    End Sub
    Private Sub txtRemuneracion_maxima3_GotFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_maximo3.GotFocus
        txtRemuneracion_maximo3.SelectAll()
    End Sub
    Private Sub txtRemuneracion_maxima4_GotFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_maximo4.GotFocus
        txtRemuneracion_maximo4.SelectAll()
    End Sub
    Private Sub txtRemuneracion_maxima5_GotFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_maximo5.GotFocus
        txtRemuneracion_maximo5.SelectAll()
    End Sub
    Private Sub txtRemuneracion_maxima8_GotFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_maximo8.GotFocus
        txtRemuneracion_maximo8.SelectAll()
    End Sub
    Private Sub txtRemuneracion_maxima9_GotFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_maximo9.GotFocus
        txtRemuneracion_maximo9.SelectAll()
    End Sub

    ''' <summary>
    ''' Each amount box passes its key presses to KeyPressed with KeyPressedEnum.Dec, using the same
    ''' mode for minimums and maximums. Changing the mode in one handler affects only that box.
    ''' Changing KeyPressed itself affects all fourteen boxes.
    ''' </summary>
    Private Sub txtRemuneracion_maxima1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRemuneracion_maximo1.KeyPress
        KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_maxima2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRemuneracion_maximo2.KeyPress
        KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_maxima3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRemuneracion_maximo3.KeyPress
        KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_maxima4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRemuneracion_maximo4.KeyPress
        KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_maxima5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRemuneracion_maximo5.KeyPress
        KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_maxima8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRemuneracion_maximo8.KeyPress
        KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_maxima9_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRemuneracion_maximo9.KeyPress
        KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    ''' <summary>
    ''' The minimum boxes use the same KeyPressed call and mode as the maximum boxes above.
    ''' </summary>
    Private Sub txtRemuneracion_minima1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRemuneracion_minimo1.KeyPress
        KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_minima2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRemuneracion_minimo2.KeyPress
        KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_minima3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRemuneracion_minimo3.KeyPress
        KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_minima4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRemuneracion_minimo4.KeyPress
        KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_minima5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRemuneracion_minimo5.KeyPress
        KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_minima8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRemuneracion_minimo8.KeyPress
        KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRemuneracion_minima9_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRemuneracion_minimo9.KeyPress
        KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' Trims the box, then rewrites it with CONST_FORMATO_DOS_DECIMALES when the text parses. Text
    ''' that does not parse is left as typed, only trimmed, and will make cmdGrabar_Click return
    ''' without saving. Example: " 1500 " becomes "1500", parses as 1500, and is replaced by that
    ''' value in the constant's format. A box holding only spaces becomes empty, and so is later
    ''' saved as Decimal.MinValue.
    ''' </summary>
    Private Sub txtRemuneracion_maxima1_LostFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_maximo1.LostFocus
        txtRemuneracion_maximo1.Text = txtRemuneracion_maximo1.Text.Trim
        ' This is a local parse target only. The value that is saved comes from cmdGrabar_Click
        ' parsing the box text again, so the formatted text written here must itself be accepted
        ' by Decimal.TryParse.
        Dim remuneracion_maximo1 As Decimal
        ' Skipping empty text keeps an empty box empty, so it is not turned into a formatted zero.
        If txtRemuneracion_maximo1.Text <> "" Then
            If Decimal.TryParse(txtRemuneracion_maximo1.Text, remuneracion_maximo1) Then
                txtRemuneracion_maximo1.Text = Format(remuneracion_maximo1, CONST_FORMATO_DOS_DECIMALES)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maximum 2 gets the same trim, parse and reformat as maximum 1.
    ''' </summary>
    Private Sub txtRemuneracion_maxima2_LostFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_maximo2.LostFocus
        txtRemuneracion_maximo2.Text = txtRemuneracion_maximo2.Text.Trim
        Dim remuneracion_maximo2 As Decimal
        If txtRemuneracion_maximo2.Text <> "" Then
            If Decimal.TryParse(txtRemuneracion_maximo2.Text, remuneracion_maximo2) Then
                txtRemuneracion_maximo2.Text = Format(remuneracion_maximo2, CONST_FORMATO_DOS_DECIMALES)
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_maxima3_LostFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_maximo3.LostFocus
        txtRemuneracion_maximo3.Text = txtRemuneracion_maximo3.Text.Trim
        Dim remuneracion_maximo3 As Decimal
        If txtRemuneracion_maximo3.Text <> "" Then
            If Decimal.TryParse(txtRemuneracion_maximo3.Text, remuneracion_maximo3) Then
                txtRemuneracion_maximo3.Text = Format(remuneracion_maximo3, CONST_FORMATO_DOS_DECIMALES)
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_maxima4_LostFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_maximo4.LostFocus
        txtRemuneracion_maximo4.Text = txtRemuneracion_maximo4.Text.Trim
        Dim remuneracion_maximo4 As Decimal
        If txtRemuneracion_maximo4.Text <> "" Then
            If Decimal.TryParse(txtRemuneracion_maximo4.Text, remuneracion_maximo4) Then
                txtRemuneracion_maximo4.Text = Format(remuneracion_maximo4, CONST_FORMATO_DOS_DECIMALES)
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_maxima5_LostFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_maximo5.LostFocus
        txtRemuneracion_maximo5.Text = txtRemuneracion_maximo5.Text.Trim
        Dim remuneracion_maximo5 As Decimal
        If txtRemuneracion_maximo5.Text <> "" Then
            If Decimal.TryParse(txtRemuneracion_maximo5.Text, remuneracion_maximo5) Then
                txtRemuneracion_maximo5.Text = Format(remuneracion_maximo5, CONST_FORMATO_DOS_DECIMALES)
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_maxima8_LostFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_maximo8.LostFocus
        txtRemuneracion_maximo8.Text = txtRemuneracion_maximo8.Text.Trim
        Dim remuneracion_maximo8 As Decimal
        If txtRemuneracion_maximo8.Text <> "" Then
            If Decimal.TryParse(txtRemuneracion_maximo8.Text, remuneracion_maximo8) Then
                txtRemuneracion_maximo8.Text = Format(remuneracion_maximo8, CONST_FORMATO_DOS_DECIMALES)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maximum 9 follows the same pattern. Its reformatted text is what cmdGrabar_Click parses on
    ''' the next save.
    ''' </summary>
    Private Sub txtRemuneracion_maxima9_LostFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_maximo9.LostFocus
        txtRemuneracion_maximo9.Text = txtRemuneracion_maximo9.Text.Trim
        Dim remuneracion_maximo9 As Decimal
        If txtRemuneracion_maximo9.Text <> "" Then
            If Decimal.TryParse(txtRemuneracion_maximo9.Text, remuneracion_maximo9) Then
                txtRemuneracion_maximo9.Text = Format(remuneracion_maximo9, CONST_FORMATO_DOS_DECIMALES)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The minimum boxes get the same trim-and-reformat treatment as the maximums. Each handler
    ''' reads and writes only its own box.
    ''' </summary>
    Private Sub txtRemuneracion_minima1_LostFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_minimo1.LostFocus
        ' Trimming first matters because cmdGrabar_Click treats only exactly empty text as blank.
        ' Without it, a box holding spaces would block the save.
        txtRemuneracion_minimo1.Text = txtRemuneracion_minimo1.Text.Trim
        Dim remuneracion_minimo1 As Decimal
        If txtRemuneracion_minimo1.Text <> "" Then
            If Decimal.TryParse(txtRemuneracion_minimo1.Text, remuneracion_minimo1) Then
                txtRemuneracion_minimo1.Text = Format(remuneracion_minimo1, CONST_FORMATO_DOS_DECIMALES)
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_minima2_LostFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_minimo2.LostFocus
        txtRemuneracion_minimo2.Text = txtRemuneracion_minimo2.Text.Trim
        Dim remuneracion_minimo2 As Decimal
        If txtRemuneracion_minimo2.Text <> "" Then
            If Decimal.TryParse(txtRemuneracion_minimo2.Text, remuneracion_minimo2) Then
                txtRemuneracion_minimo2.Text = Format(remuneracion_minimo2, CONST_FORMATO_DOS_DECIMALES)
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_minima3_LostFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_minimo3.LostFocus
        txtRemuneracion_minimo3.Text = txtRemuneracion_minimo3.Text.Trim
        Dim remuneracion_minimo3 As Decimal
        If txtRemuneracion_minimo3.Text <> "" Then
            If Decimal.TryParse(txtRemuneracion_minimo3.Text, remuneracion_minimo3) Then
                txtRemuneracion_minimo3.Text = Format(remuneracion_minimo3, CONST_FORMATO_DOS_DECIMALES)
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_minima4_LostFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_minimo4.LostFocus
        txtRemuneracion_minimo4.Text = txtRemuneracion_minimo4.Text.Trim
        Dim remuneracion_minimo4 As Decimal
        If txtRemuneracion_minimo4.Text <> "" Then
            If Decimal.TryParse(txtRemuneracion_minimo4.Text, remuneracion_minimo4) Then
                txtRemuneracion_minimo4.Text = Format(remuneracion_minimo4, CONST_FORMATO_DOS_DECIMALES)
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_minima5_LostFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_minimo5.LostFocus
        txtRemuneracion_minimo5.Text = txtRemuneracion_minimo5.Text.Trim
        Dim remuneracion_minimo5 As Decimal
        If txtRemuneracion_minimo5.Text <> "" Then
            If Decimal.TryParse(txtRemuneracion_minimo5.Text, remuneracion_minimo5) Then
                txtRemuneracion_minimo5.Text = Format(remuneracion_minimo5, CONST_FORMATO_DOS_DECIMALES)
            End If
        End If
    End Sub
    Private Sub txtRemuneracion_minima8_LostFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_minimo8.LostFocus
        txtRemuneracion_minimo8.Text = txtRemuneracion_minimo8.Text.Trim
        Dim remuneracion_minimo8 As Decimal
        If txtRemuneracion_minimo8.Text <> "" Then
            If Decimal.TryParse(txtRemuneracion_minimo8.Text, remuneracion_minimo8) Then
                txtRemuneracion_minimo8.Text = Format(remuneracion_minimo8, CONST_FORMATO_DOS_DECIMALES)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The last minimum box follows the same rule: an empty result stays empty, a parseable one is
    ''' reformatted, and anything else is kept as typed and stops the next save.
    ''' </summary>
    Private Sub txtRemuneracion_minima9_LostFocus(sender As Object, e As EventArgs) Handles txtRemuneracion_minimo9.LostFocus
        txtRemuneracion_minimo9.Text = txtRemuneracion_minimo9.Text.Trim
        Dim remuneracion_minimo9 As Decimal
        If txtRemuneracion_minimo9.Text <> "" Then
            If Decimal.TryParse(txtRemuneracion_minimo9.Text, remuneracion_minimo9) Then
                txtRemuneracion_minimo9.Text = Format(remuneracion_minimo9, CONST_FORMATO_DOS_DECIMALES)
            End If
        End If
    End Sub

End Class
