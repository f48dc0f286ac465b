' A modal dialog for entering one family member's data. Accept validates the fields in a fixed
' order and stops at the first failure with a message. Only when every check passes does it clear
' Cancelado and hide the form. The constructor loads the school certificate types from SQL Server
' into the combo before the form is shown. Leaving the birth date field recalculates the age
' against the end of a reference month. Each text field's keystrokes are routed to the shared
' KeyPressed routine, and several fields select all their text on focus.
Imports BrimeLin
Imports BrareTor

Public Class frmPersonalLegajosFamiliares2
    ''' <summary>
    ''' Starts True and is cleared only at the end of a fully validated Accept, so hiding or closing
    ''' the dialog any other way leaves it reporting cancellation.
    ''' </summary>
    Public Cancelado As Boolean = True
    Public legajo As Long
    ''' <summary>
    ''' Zero makes Accept check the typed document number against existing family records and reject
    ''' duplicates; any other value skips that check.
    ''' </summary>
    Public Numero_documento As Long

    ''' <summary>
    ''' The first failing check shows a message, usually moves focus to the offending control and
    ''' leaves the dialog open, so the order of the checks decides which error the user sees first.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If txtNombre.Text = "" Then
            MessageBox.Show("Nombre inválido", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtNombre.Focus()
            Exit Sub
        End If

        If txtTipo_documento.Text = "" Then
            MessageBox.Show("Tipo de documento inválido.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtTipo_documento.Focus()
            Exit Sub
        End If

        If txtNumero_documento.Text = "" Then
            MessageBox.Show("Número de documento inválido." & vbCrLf & vbCrLf, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_documento.Focus()
            Exit Sub
        End If

        ' The empty check above runs first, so a blank field gets its own message before this
        ' numeric test.
        If Not IsNumeric(txtNumero_documento.Text) Then
            MessageBox.Show("Número de documento inválido", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtNumero_documento.Focus()
            Exit Sub
        End If

        ' Text equal to the bare mask separators means no digits were typed. A blank birth date
        ' may then be accepted after confirmation, with No as the default button, while any
        ' non-blank text that does not parse as a date is always rejected.
        If txtNacimiento.Text = "  /  /" Then
            If MessageBox.Show("Fecha de nacimiento inválida." & vbCrLf & vbCrLf & "Ignora este error?", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                txtNacimiento.Focus()
                Exit Sub
            End If
        Else
            If Not IsDate(txtNacimiento.Text) Then
                MessageBox.Show("Fecha de nacimiento inválida.", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                txtNacimiento.Focus()
                Exit Sub
            End If
        End If

        If txtSexo.Text = "" Then
            MessageBox.Show("Sexo inválido", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtSexo.Focus()
            Exit Sub
        End If

        If txtParentesco.Text = "" Then
            MessageBox.Show("Parentesco inválido.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtParentesco.Focus()
            Exit Sub
        End If

        If txtSalud.Text = "" Then
            MessageBox.Show("Salud inválida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtSalud.Focus()
            Exit Sub
        End If


        ' Unlike the birth date, this date has no blank exemption and must parse as a date.
        If Not IsDate(txtAlta.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtAlta.Focus()
            Exit Sub
        End If

        ' This check shows its message but does not move focus to the field.
        If Not IsNumeric(txtAnio_lectivo.Text) Then
            MessageBox.Show("Año lectivo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Runs after the format checks, so the number is already known to be numeric when it is
        ' parsed for the lookup.
        If Numero_documento = 0 Then
            If oLEGAJOS.EXISTE_FAMILIARES(Integer.Parse(txtNumero_documento.Text)) Then
                MessageBox.Show("Número de documento existente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' SelectedIndex -1 means no entry is chosen, which also happens when the list loaded in
        ' the constructor came back empty.
        If txtTipo_constancia_escolar.SelectedIndex = -1 Then
            MessageBox.Show("Indique el tipo de constancia escolar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_constancia_escolar.Focus()
            Exit Sub
        End If

        ' Hide keeps the instance and its control values alive, so the caller can read them
        ' together with Cancelado.
        Cancelado = False
        Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Cancelado = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Selecting all on focus lets typing replace the whole previous value instead of inserting
    ''' into it.
    ''' </summary>
    Private Sub txtApellido_casado_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtApellido_casado.GotFocus
        txtApellido_casado.SelectAll()
    End Sub

    Private Sub txtNacimiento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNacimiento.GotFocus
        txtNacimiento.SelectAll()
    End Sub

    Private Sub txtNacionalidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNacionalidad.GotFocus
        txtNacionalidad.SelectAll()
    End Sub

    Private Sub txtNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.GotFocus
        txtNombre.SelectAll()
    End Sub

    Private Sub txtNumero_documento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero_documento.GotFocus
        txtNumero_documento.SelectAll()
    End Sub

    ''' <summary>
    ''' Each KeyPress handler passes the event to the shared KeyPressed routine with a mode chosen
    ''' per field: Entero for numeric and date fields, and Mayusculas or Otros for text fields.
    ''' </summary>
    Private Sub txtApellido_casado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtApellido_casado.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNacimiento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNacimiento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtEstudio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEstudio.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNacionalidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNacionalidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNumero_documento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtOcupacion_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtParentesco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtParentesco.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSalud_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSalud.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSexo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSexo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTipo_documento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtAnio_lectivo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAnio_lectivo.GotFocus
        txtAnio_lectivo.SelectAll()
    End Sub

    Private Sub txtAnio_lectivo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnio_lectivo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtAlta_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAlta.GotFocus
        txtAlta.SelectAll()
    End Sub

    Private Sub txtAlta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAlta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Recomputes the age whenever the birth date loses focus; text that does not parse as a date
    ''' leaves txtEdad unchanged.
    ''' </summary>
    Private Sub txtNacimiento_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNacimiento.LostFocus
        Dim Fecha As DateTime
        If IsDate(txtNacimiento.Text) Then
            Dim Año As Short
            Dim Mes As Short
            ' A nonzero ANIO_ACTIVADO makes the activated year and month the reference; otherwise
            ' the current year and month are used.
            If ANIO_ACTIVADO Then
                Año = ANIO_ACTIVADO
                Mes = MES_ACTIVADO
            Else
                Año = Year(Date.Today)
                Mes = Month(Date.Today)
            End If
            ' Day 0 of the following month rolls back to the last day of Mes, so the age is
            ' measured at the end of the reference month. For Mes 12, DateSerial receives month 13
            ' and day 0, which lands on the last day of month 12 in Año.
            Fecha = DateSerial(Año, Mes + 1, 0)

            ' The age is calculated by oCodigo.CalculaEdad from the birth date and this reference
            ' date.
            txtEdad.Text = oCodigo.CalculaEdad(CDate(txtNacimiento.Text), Fecha)
        End If
    End Sub

    Private Sub frmPersonalLegajosFamiliares2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub txtTipo_constancia_escolar_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_constancia_escolar.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Fills the certificate type combo during construction, so the list is ready before Accept can
    ''' require a selection.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Using CNN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            CNN.Open()
            ' LTRIM removes the padding STR adds, so the display reads as the type number, a dash
            ' and the description, for example "3 - " followed by the text for type 3. ORDER BY
            ' TIPO fixes the list order.
            Using Adaptador As New SqlClient.SqlDataAdapter("SELECT TIPO, LTRIM(STR(TIPO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_CONSTANCIA_ESCOLAR ORDER BY TIPO", CNN)
                Dim DT As New DataTable
                Adaptador.Fill(DT)
                Me.txtTipo_constancia_escolar.DataSource = DT
                Me.txtTipo_constancia_escolar.DisplayMember = "DESCRIPCION"
                ' TIPO becomes the SelectedValue while DESCRIPCION is what the user sees.
                Me.txtTipo_constancia_escolar.ValueMember = "TIPO"
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The family group field uses the same Entero mode as the other numeric fields.
    ''' </summary>
    Private Sub txtGrupo_familiar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGrupo_familiar.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
End Class
