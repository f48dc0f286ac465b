' Handles the save button of the personnel record form. It first checks the fields of every tab in
' a fixed order, stopping at the first failure with a message, usually after selecting the tab
' that holds the control and focusing it. Then it opens a SQL Server connection and one
' transaction, and passes that transaction to every write. The form-level LEGAJO value picks the
' path: zero inserts the record and its related rows and then stores the new number in LEGAJO; any
' other value updates that record, rewrites its groups and updates its entry row. Masked boxes are
' compared with their empty mask to tell unfilled optional fields apart, and their digits are cut
' out by position before storage.
Imports System.Data.SqlClient
Imports BrimeLin.Module1
Imports BrimeLin
Imports Melrilia_Tipos_SM
Imports SM.Module1
Imports CrystalDecisions.CrystalReports.Engine
Imports Fenix_Mensajes_Pantalla

Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.Shared


Partial Public Class frmPersonalLegajos
    Inherits System.Windows.Forms.Form

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        ' Holds the record number that already owns the typed document, used to reject a document
        ' that belongs to a different record.
        Dim NUMERO_LEGAJO As Long


        ' IsNumeric returns a Boolean, and comparing it with 0 is true only when the text is not
        ' numeric. The same pattern is used for the other numeric checks below.
        If IsNumeric(txtLegajo.Text) = 0 Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        If Trim(txtNombre.Text) = "" Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Nombre incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNombre.Focus()
            Exit Sub
        End If

        If txtTipo_documento.Text = "" Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Tipo de Documento incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_documento.Focus()
            Exit Sub
        End If

        ' The parsed value is discarded, so this only checks that the text fits an Int32. A number
        ' above 2147483647 is rejected here, and the later Integer.Parse calls on this box rely on
        ' the check.
        If Not Integer.TryParse(txtNumero_documento.Text, Nothing) Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Número de documento incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_documento.Focus()
            Exit Sub
        End If

        If Trim(txtNombre.Text) = "" Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Nombre incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbControl.SelectedIndex = 0
            txtNombre.Focus()
            Exit Sub
        End If

        ' Birth date is optional. An untouched mask skips the check, and the save below stores the
        ' default Date value.
        If txtNacimiento.Text <> "__/__/____" Then
            ' IsDate follows the current culture, so the text must be a date in the machine's date
            ' format.
            If Not IsDate(txtNacimiento.Text) Then
                tbControl.SelectedIndex = 0
                MessageBox.Show("La fecha de nacimiento es incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNacimiento.Focus()
                Exit Sub

            End If
        End If

        If Trim(txtSexo.Text) = "" Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Sexo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSexo.Focus()
            Exit Sub
        End If

        If Trim(txtEstado_civil.Text) = "" Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Estado civil incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEstado_civil.Focus()
            Exit Sub
        End If

        If txtProvincia.Text = "" Then
            MessageBox.Show("Seleccione una provincia.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtProvincia.Focus()
            Exit Sub
        End If

        Dim MESSAGEBOX_RESULT As MsgBoxResult

        ' An untouched CUIL mask skips the whole block, and the save then stores an empty string.
        ' A filled mask must keep the form "NN-NNNNNNNN-N", 13 characters in total.
        If txtCuil.Text <> "  -        -" Then

            If txtCuil.Text.Length <> 13 Then
                tbControl.SelectedIndex = 1
                MessageBox.Show("CUIL inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCuil.Focus()
                Exit Sub
            End If


            ' Substring is zero-based. For "20-12345678-3", the three parts are "20", "12345678"
            ' and "3", and the hyphens at positions 2 and 11 are skipped.
            Dim PRIMEROS_2 As String = txtCuil.Text.Substring(0, 2)
            Dim INTERMEDIOS_8 As String = txtCuil.Text.Substring(3, 8)
            Dim VERIFICADOR As String = txtCuil.Text.Substring(12, 1)

            Dim resultado As Integer

            If Not Integer.TryParse(PRIMEROS_2, resultado) Then 'Si se introduce el carácter "." no entra
                tbControl.SelectedIndex = 1
                MessageBox.Show("CUIL inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCuil.Focus()
                Exit Sub
            End If

            If Not Integer.TryParse(INTERMEDIOS_8, resultado) Then 'Si se introduce el carácter "." no entra
                tbControl.SelectedIndex = 1
                MessageBox.Show("CUIL inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCuil.Focus()
                Exit Sub
            End If

            If Not Integer.TryParse(VERIFICADOR, resultado) Then 'Si se introduce el carácter "." no entra
                tbControl.SelectedIndex = 1
                MessageBox.Show("CUIL inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCuil.Focus()
                Exit Sub
            End If

            ' The three parts are joined without hyphens into the 11-digit string that ValidaCUIL
            ' receives, for example "20123456783".
            If Not ValidaCUIL(PRIMEROS_2 & INTERMEDIOS_8 & VERIFICADOR) Then
                tbControl.SelectedIndex = 1
                MessageBox.Show("CUIL inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCuil.Focus()
                Exit Sub
            End If

            ' Val compares the values as numbers, so leading zeros do not matter. For example, a
            ' middle part of "01234567" matches a document number of "1234567".
            If Val(INTERMEDIOS_8) <> Val(txtNumero_documento.Text) Then
                tbControl.SelectedIndex = 1
                MessageBox.Show("El número de CUIL ingresado no coincide con el DNI.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCuil.Focus()
                Exit Sub
            End If
        End If

        ' Hire date is required and has no empty-mask exception. It is converted with CDate in
        ' the save below.
        If Not IsDate(txtIngreso.Text) Then
            tbControl.SelectedIndex = 1
            MessageBox.Show("Fecha de ingreso inválida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtIngreso.Focus()
            Exit Sub
        End If

        ' Exit date is optional. When no valid date is given, the save stores the default Date value.
        If txtEgreso.Text <> "  /  /" Then
            If Not IsDate(txtEgreso.Text) Then
                tbControl.SelectedIndex = 0
                MessageBox.Show("La fecha de egreso es incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEgreso.Focus()
                Exit Sub
            End If
        End If

        If IsNothing(txtCondicion.SelectedValue) Then
            tbControl.SelectedIndex = 1
            MessageBox.Show("Condición incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCondicion.Focus()
            Exit Sub
        End If

        ' An empty accumulated seniority becomes "0", so Decimal.Parse in the save does not fail. The
        ' box also shows the value that was saved.
        If txtAntiguedad_acumulada.Text = "" Then
            txtAntiguedad_acumulada.Text = "0"
        End If

        ' Runs after the empty text has been replaced with "0", so only text that is present and
        ' not numeric fails.
        If IsNumeric(txtAntiguedad_acumulada.Text) = 0 Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Antiguedad acumulada incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAntiguedad_acumulada.Focus()
            Exit Sub
        End If

        ' The area code is the first two characters of the box. They are checked as numeric here
        ' so that the Short.Parse calls below receive digits.
        If IsNumeric(Strings.Left(txtArea.Text, 2)) = 0 Then
            tbControl.SelectedIndex = 1
            MessageBox.Show("Código de área inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtArea.Focus()
            Exit Sub
        End If

        ' An empty description returned for the code is treated as an area that does not exist.
        If oAREAS.SELECT_DESCRIPCION(Short.Parse(Strings.Left(txtArea.Text, 2))) = "" Then
            MessageBox.Show("Código de área inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtArea.Focus()
            Exit Sub
        End If

        If IsNumeric(Strings.Left(txtParticion.Text, 2)) = 0 Then
            MessageBox.Show("Código de partición inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtParticion.Focus()
            Exit Sub
        End If

        ' The partition is looked up under the area code, so a partition code is valid only
        ' together with the area in the box.
        If oAREAS_PARTICIONES.SELECT_DESCRIPCION(Short.Parse(Strings.Left(txtArea.Text, 2)), Short.Parse(Strings.Left(txtParticion.Text, 2))) = "" Then
            MessageBox.Show("Código de partición de área inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtParticion.Focus()
            Exit Sub
        End If

        If IsNothing(txtCodigo_situacion.SelectedValue) Then
            tbControl.SelectedIndex = 1
            MessageBox.Show("Situación de revista incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_situacion.Focus()
            Exit Sub
        End If

        ' Situation date is optional in the same way, and is stored in the save below.
        If txtFecha_situacion.Text <> "  /  /" Then
            If Not IsDate(txtFecha_situacion.Text) Then
                MessageBox.Show("Fecha de situación incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtFecha_situacion.Focus()
                Exit Sub
            End If
        End If

        ' An empty description is taken to mean that the category code does not exist.
        ' Integer.Parse of the code in the save relies on this check having passed.
        If txtDescripcion_categoria.Text = "" Then
            MessageBox.Show("Código de categoría inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbControl.SelectedIndex = 1
            txtCodigo_categoria.Focus()
            Exit Sub
        End If

        ' A filled category date must parse. An empty one passes here and is asked about again, as
        ' a Yes/No confirmation, further down.
        If txtFecha_categoria.Text <> "  /  /" Then
            If Not IsDate(txtFecha_categoria.Text) Then
                MessageBox.Show("Fecha de categoría incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                tbControl.SelectedIndex = 1
                txtFecha_categoria.Focus()
                Exit Sub
            End If
        End If

        If lbxGrupos.CheckedItems.Count = 0 Then
            tbControl.SelectedIndex = 2
            MESSAGEBOX_RESULT = MessageBox.Show("No ha establecido la pertenencia a un grupo de liquidación. Recuerde que todos los legajos pertenecen de igual forma al grupo TODOS." & vbCrLf & vbCrLf & "Ingnora esta advertencia y continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If MESSAGEBOX_RESULT = DialogResult.No Then Exit Sub
        End If

        ' This box is passed to Integer.Parse in both the insert and the update, so an empty value
        ' is stopped here.
        If txtDEJOS_Codigo_funcion.Text = "" Then
            tbControl.SelectedIndex = 3
            MessageBox.Show("Código de función (Dejos) incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDEJOS_Codigo_funcion.Focus()
            Exit Sub
        End If

        ' The place of payment is looked up only where the DEJOS tab is shown; without it Nuevo sets the default 1.
        If TabDejos.Parent IsNot Nothing AndAlso txtDejos_descripcion_lugar_pago.Text = "" Then
            tbControl.SelectedIndex = 3
            MessageBox.Show("Número de lugar de pago (Dejos) incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDejos_codigo_lugar_pago.Focus()
            Exit Sub
        End If

        ' Only regimes whose text starts with "1" or "6" are accepted. That first character is
        ' what gets stored.
        If Strings.Left(txtDejos_regjub.Text, 1) <> "1" And Strings.Left(txtDejos_regjub.Text, 1) <> "6" Then
            tbControl.SelectedIndex = 3
            MessageBox.Show("Código de régimen de jubilación incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDejos_regjub.Focus()
            Exit Sub
        End If

        ' These four SICOSS codes are checked here because the save converts each of them with
        ' Short.Parse.
        If IsNumeric(txtSICOSS_Codigo_condicion.Text) = 0 Then
            tbControl.SelectedIndex = 4
            MessageBox.Show("Código de condición (SICOSS) no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSICOSS_Codigo_condicion.Focus()
            Exit Sub
        End If

        If IsNumeric(txtSICOSS_Codigo_siniestrado.Text) = 0 Then
            tbControl.SelectedIndex = 4
            MessageBox.Show("Código de siniestrado (SICOSS) no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSICOSS_Codigo_siniestrado.Focus()
            Exit Sub
        End If

        If IsNumeric(txtSICOSS_Codigo_actividad.Text) = 0 Then
            tbControl.SelectedIndex = 4
            MessageBox.Show("Código de actividad (SICOSS) no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSICOSS_Codigo_actividad.Focus()
            Exit Sub
        End If

        If IsNumeric(txtSICOSS_codigo_contratacion.Text) = 0 Then
            tbControl.SelectedIndex = 4
            MessageBox.Show("Código de contratación (SICOSS) no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSICOSS_codigo_contratacion.Focus()
            Exit Sub
        End If

        ' Only emptiness is checked here. The value stored is the selected index of this list, not
        ' its text.
        If txtSICOSS_Trabajador_convencionado.Text = "" Then
            tbControl.SelectedIndex = 4
            MessageBox.Show("Trabajador convencionado (SICOSS) ?.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSICOSS_Trabajador_convencionado.Focus()
            Exit Sub
        End If

        ' An empty percentage becomes "0.00" before the numeric check and the parse in the save.
        If txtSICOSS_porc_td.Text = "" Then
            txtSICOSS_porc_td.Text = Format(0, "0.00")
        End If

        If IsNumeric(txtSICOSS_porc_td.Text) = 0 Then
            tbControl.SelectedIndex = 5
            MessageBox.Show("Porcentaje de tarea diferencia incorrecta (SICOSS) ?.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSICOSS_porc_td.Focus()
            Exit Sub
        End If

        ' Unlike the differential-task percentage above, this box gets no "0" default, so an empty
        ' box fails the numeric check.
        If IsNumeric(txtSICOSS_porc_aporte_adicional_ss.Text) = 0 Then
            tbControl.SelectedIndex = 5
            MessageBox.Show("Porcentaje adicional no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSICOSS_porc_aporte_adicional_ss.Focus()
            Exit Sub
        End If

        ' A reason text is required only while the omit-931 box is checked. Both the flag and the
        ' text are passed to the save.
        If chkSICOSS_Omitir_931.Checked = True Then
            If txtSICOSS_Omitir_931_observaciones.Text = "" Then
                tbControl.SelectedIndex = 4
                MessageBox.Show("Indique el motivo por el cual debe omitirse el 931.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtSICOSS_Omitir_931_observaciones.Focus()
                Exit Sub
            End If
        End If

        ' An empty description is taken to mean that the list code was not found. Short.Parse of
        ' the list code in the save relies on this check.
        If txtDescripcion_lista_cr.Text = "" Then
            tbControl.SelectedIndex = 6
            MessageBox.Show("Código de lista de acreditación de sueldos inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_lista_cr.Focus()
            Exit Sub
        End If

        ' Runs after the hard checks on the category date, so by this point the mask is either
        ' empty or holds a valid date.
        If txtFecha_categoria.Text = "  /  /" Then
            MESSAGEBOX_RESULT = MessageBox.Show("No ha ingresado la fecha de vigencia de la categoría." & vbCrLf & vbCrLf & "Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2)
            If MESSAGEBOX_RESULT = DialogResult.No Then
                tbControl.SelectedIndex = 1
                txtFecha_categoria.Focus()
                Exit Sub
            End If
        End If

        ' And evaluates both sides, so the existence query also runs when editing. Its result only
        ' blocks a save when LEGAJO is 0, that is, for a new record.
        If LEGAJO = 0 And oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("Legajo duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtLegajo.Focus()
            Exit Sub
        End If

        If LEGAJO = 0 And oLEGAJOS.EXISTE_NUMERO_DOCUMENTO(txtTipo_documento.Text, Integer.Parse(txtNumero_documento.Text)) Then
            tbControl.SelectedIndex = 0
            MessageBox.Show("Número de documento repetido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtNumero_documento.Focus()
            Exit Sub
        End If

        ' Runs in both modes. A result of 0 is treated as no owner, and a result equal to LEGAJO
        ' means the document already belongs to the record being edited.
        NUMERO_LEGAJO = oLEGAJOS.SELECT_NUMERO_LEGAJO(txtTipo_documento.Text, Integer.Parse(txtNumero_documento.Text))
        If NUMERO_LEGAJO <> 0 And NUMERO_LEGAJO <> LEGAJO Then
            MessageBox.Show("El número de documento pertenece a otro legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtNumero_documento.Focus()
            Exit Sub
        End If

        ' Mid is one-based. For "1-234-5678901234-5", the pieces are "1", "234", "5678901234" and
        ' "5", which join into the 15-character key "123456789012345". The same key is used for
        ' both lookups, for the message and in the save.
        If txtCr_cuenta.Text <> " -   -          -" Then
            If oLEGAJOS.EXISTE_CR_CUENTA(Mid(txtCr_cuenta.Text, 1, 1) & Mid(txtCr_cuenta.Text, 3, 3) & Mid(txtCr_cuenta.Text, 7, 10) & Mid(txtCr_cuenta.Text, 18, 1)) Then
                ' For a new record LEGAJO is 0, so any existing owner of the account stops the
                ' save.
                If oLEGAJOS.SELECT_LEGAJO_CR_CUENTA(Mid(txtCr_cuenta.Text, 1, 1) & Mid(txtCr_cuenta.Text, 3, 3) & Mid(txtCr_cuenta.Text, 7, 10) & Mid(txtCr_cuenta.Text, 18, 1)) <> LEGAJO Then
                    tbControl.SelectedTab = TabCR
                    oMessageBox.MostrarError("El número de cuenta ya está asignado al legajo " & oLEGAJOS.SELECT_LEGAJO_CR_CUENTA(Mid(txtCr_cuenta.Text, 1, 1) & Mid(txtCr_cuenta.Text, 3, 3) & Mid(txtCr_cuenta.Text, 7, 10) & Mid(txtCr_cuenta.Text, 18, 1)) & ".")
                    txtCr_cuenta.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' The mask gives 3, 4, 1, 13 and 1 characters at positions 1, 5, 10, 12 and 26. For
        ' example, "012-3456-7-8901234567890-1" becomes the 22-character string
        ' "0123456789012345678901", which is both validated and stored.
        If txtCr_cbu.Text <> "   -    - -             -" Then
            If ValidaCBU(Mid(txtCr_cbu.Text, 1, 3) & Mid(txtCr_cbu.Text, 5, 4) & Mid(txtCr_cbu.Text, 10, 1) & Mid(txtCr_cbu.Text, 12, 13) & Mid(txtCr_cbu.Text, 26, 1)) = False Then
                tbControl.SelectedTab = TabCR
                oMessageBox.MostrarError("El número de cbu no es válido.")
                txtCr_cbu.Focus()
                Exit Sub
            End If
        End If

        ' New records always start with SICOSS situation 1. This is written to the box before the
        ' save reads it.
        If LEGAJO = 0 Then
            txtSICOSS_Codigo_situacion.Text = 1
        End If

        ' Index 0 of the payment form list is not accepted. The stored value is the selected index
        ' itself.
        If txtSICOSS_Forma_pago.SelectedIndex = 0 Then
            oMessageBox.MostrarError("Forma de pago invlálida.", "ARCHIVOS > PERSONAL > GRABAR")
            tbControl.SelectedTab = TabSICOSS2
            txtSICOSS_Forma_pago.Focus()
            Exit Sub
        End If

        ' Every validation above has already passed. The connection and the transaction belong to
        ' this Using block, so the Exit Sub in either Catch still closes the connection.
        Using conector As New SqlConnection(CADENA_CONEXION_SQLSERVER())
        conector.Open()
        Dim transaction As SqlTransaction = conector.BeginTransaction()

        ' A new Date holds the default value. Each optional date keeps that default unless its box
        ' parses.
        Dim NACIMIENTO As New Date
        Dim EGRESO As New Date
        Dim FECHA_SITUACION As New Date


        Dim NOMBRE As String
        Dim TIPO_DOCUMENTO As String
        Dim NUMERO_DOCUMENTO As Long
        Dim SEXO As String
        Dim NACIONALIDAD As String
        Dim ESTADO_CIVIL As String
        Dim TITULO As String
        Dim DOMICILIO As String
        Dim LOCALIDAD As String
        Dim CP As String
        Dim CUIL As String
        Dim TCUIL As String
        Dim INGRESO As Date
        Dim CONDICION As Byte
        Dim ANTIGUEDAD_ACUMULADA As Decimal
        Dim CODIGO_SITUACION As Byte
        Dim RESOLUCION_150 As String
        Dim CODIGO_FUNCION As String
        Dim CODIGO_CATEGORIA As Integer
        Dim FECHA_CATEGORIA As Date
        Dim CODIGO_AREA As Short
        Dim CODIGO_PARTICION As Short
        Dim LISTA As Short
        Dim SICOSS_DEJOS_REGJUB As Integer
        Dim CR_SUCURSAL As String
        Dim CR_CUENTA As String
        Dim CBU As String
        Dim SICOSS_CODIGO_SITUACION As Short
        Dim SICOSS_CODIGO_CONDICION As Short
        Dim SICOSS_CODIGO_SINIESTRADO As Short
        Dim SICOSS_CODIGO_ACTIVIDAD As Short
        Dim SICOSS_CODIGO_CONTRATACION As Short
        Dim SICOSS_LOCALIDAD As String
        Dim SICOSS_CODIGO_OS As String
        Dim SICOSS_TRABAJADOR_CONVENCIONADO As Short
        Dim SICOSS_CORRESPONDE_REDUCCION As Boolean
        Dim SICOSS_SCVO As Boolean
        Dim SICOSS_PORC_TAREA_DIFERENCIAL As Decimal
        Dim SICOSS_PORC_ADICIONAL_SS As Decimal
        Dim SICOSS_FORMA_PAGO As Byte

        ' DEJOS_PROVINCIA_LABORAL and DEJOS_SUCURSAL_PAGO are never assigned in this method, so
        ' both reach INSERT and UPDATE as 0.
        Dim NRO_SUCURSAL As Short
        Dim DEJOS_PROVINCIA_LABORAL As Short
        Dim DEJOS_SUCURSAL_PAGO As Short
        Dim VIGENCIA As String

        NOMBRE = txtNombre.Text
        TIPO_DOCUMENTO = txtTipo_documento.Text
        NUMERO_DOCUMENTO = Long.Parse(txtNumero_documento.Text)

        If IsDate(txtNacimiento.Text) Then
            NACIMIENTO = CDate(txtNacimiento.Text)
        Else
            ' Assigning Nothing to a Date gives the type's default value, not a null reference.
            NACIMIENTO = Nothing
        End If

        SEXO = txtSexo.Text
        NACIONALIDAD = txtNacionalidad.Text
        ESTADO_CIVIL = txtEstado_civil.Text
        TITULO = txtTitulo.Text
        DOMICILIO = txtDomicilio.Text
        LOCALIDAD = txtLocalidad.Text
        CP = txtCP.Text

        If txtCuil.Text <> "  -        -" Then
            ' Equivalent to the zero-based Substring split used in the CUIL check. Only the digits
            ' are kept, and the hyphens are dropped.
            CUIL = Mid(txtCuil.Text, 1, 2) & Mid(txtCuil.Text, 4, 8) & Mid(txtCuil.Text, 13, 1)
        Else
            CUIL = ""
        End If

        ' Keeps the text from the fifth character on, so the first four characters of the
        ' CUIL-type box are never stored.
        TCUIL = Mid(txtTipo_cuil.Text, 5)
        INGRESO = CDate(txtIngreso.Text)

        If IsDate(txtEgreso.Text) Then
            EGRESO = CDate(txtEgreso.Text)
        Else
            EGRESO = Nothing
        End If

        ' The checks at the Condición and Situación de revista lists guarantee that SelectedValue
        ' is not Nothing. The value is then converted implicitly to Byte.
        CONDICION = txtCondicion.SelectedValue
        ANTIGUEDAD_ACUMULADA = Decimal.Parse(txtAntiguedad_acumulada.Text)
        CODIGO_SITUACION = txtCodigo_situacion.SelectedValue


        If IsDate(txtFecha_situacion.Text) Then
            FECHA_SITUACION = CDate(txtFecha_situacion.Text)
        Else
            FECHA_SITUACION = Nothing
        End If

        CODIGO_FUNCION = txtFuncion.Text

        RESOLUCION_150 = txtResolucion_situacion.Text
        CODIGO_CATEGORIA = Integer.Parse(txtCodigo_categoria.Text)

        If IsDate(txtFecha_categoria.Text) Then
            FECHA_CATEGORIA = Date.Parse(txtFecha_categoria.Text)
        Else
            FECHA_CATEGORIA = Nothing
        End If

        CODIGO_AREA = Short.Parse(Strings.Left(txtArea.Text, 2))
        CODIGO_PARTICION = Short.Parse(Strings.Left(txtParticion.Text, 2))
        LISTA = Short.Parse(txtCodigo_lista_cr.Text)

        ' The regime check allows only "1" or "6" as the first character, so the value stored is 1
        ' or 6.
        SICOSS_DEJOS_REGJUB = Short.Parse(Strings.Left(txtDejos_regjub.Text, 1))
        CR_SUCURSAL = txtCr_sucursal.Text


        If txtCr_cbu.Text <> "   -    - -             -" Then
            CBU = Mid(txtCr_cbu.Text, 1, 3) & Mid(txtCr_cbu.Text, 5, 4) & Mid(txtCr_cbu.Text, 10, 1) & Mid(txtCr_cbu.Text, 12, 13) & Mid(txtCr_cbu.Text, 26, 1)
        Else
            CBU = ""
        End If

        ' For a new record this reads the 1 that was just written into the box, and when editing
        ' it reads the current box value.
        SICOSS_CODIGO_SITUACION = Short.Parse(txtSICOSS_Codigo_situacion.Text)
        SICOSS_CODIGO_CONDICION = Short.Parse(txtSICOSS_Codigo_condicion.Text)
        SICOSS_CODIGO_SINIESTRADO = Short.Parse(txtSICOSS_Codigo_siniestrado.Text)
        SICOSS_CODIGO_ACTIVIDAD = Short.Parse(txtSICOSS_Codigo_actividad.Text)
        SICOSS_CODIGO_CONTRATACION = Short.Parse(txtSICOSS_codigo_contratacion.Text)
        SICOSS_LOCALIDAD = txtSICOSS_Localidad.Text
        SICOSS_CODIGO_OS = txtSICOSS_Codigo_os.Text
        ' The index of the selected entry is stored, so changing the order of the list items
        ' changes the meaning of the saved values.
        SICOSS_TRABAJADOR_CONVENCIONADO = txtSICOSS_Trabajador_convencionado.SelectedIndex
        SICOSS_CORRESPONDE_REDUCCION = txtSICOSS_Corresponde_reduccion.Checked
        SICOSS_SCVO = chkSICOSS_scvo.Checked


        SICOSS_PORC_TAREA_DIFERENCIAL = Decimal.Parse(txtSICOSS_porc_td.Text)
        SICOSS_PORC_ADICIONAL_SS = Decimal.Parse(txtSICOSS_porc_aporte_adicional_ss.Text)

        ' The selected index is stored as a Byte. Index 0 was rejected earlier, so the stored
        ' value is at least 1.
        SICOSS_FORMA_PAGO = txtSICOSS_Forma_pago.SelectedIndex
        NRO_SUCURSAL = 1


        ' The month/year mask is stored as typed, separator included, and an empty mask is stored
        ' as "".
        If txtVigencia.Text <> "    /" Then
            VIGENCIA = txtVigencia.Text
        Else
            VIGENCIA = ""
        End If

        If txtCr_cuenta.Text <> " -   -          -" Then
            CR_CUENTA = Mid(txtCr_cuenta.Text, 1, 1) & Mid(txtCr_cuenta.Text, 3, 3) & Mid(txtCr_cuenta.Text, 7, 10) & Mid(txtCr_cuenta.Text, 18, 1)
        Else
            CR_CUENTA = ""
        End If


        ' Insert path. The record row is written first, then its groups, SICOSS situation, entry
        ' row, category row and contract row, all in the one transaction.
        If LEGAJO = 0 Then
            Try
                oLEGAJOS.INSERT(transaction, Long.Parse(txtLegajo.Text), NOMBRE, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, NACIMIENTO, SEXO, NACIONALIDAD, ESTADO_CIVIL, TITULO, DOMICILIO, LOCALIDAD, CP, txtProvincia.Text, CUIL, TCUIL, INGRESO, EGRESO, CONDICION, ANTIGUEDAD_ACUMULADA, CODIGO_SITUACION, FECHA_SITUACION, RESOLUCION_150, CODIGO_CATEGORIA, FECHA_CATEGORIA, txtResolucion_categoria.Text, CODIGO_FUNCION, CODIGO_AREA, CODIGO_PARTICION, txtCorte_control.Text, LISTA, Integer.Parse(txtDejos_codigo_lugar_pago.Text), Integer.Parse(txtDEJOS_Codigo_funcion.Text), SICOSS_DEJOS_REGJUB, CR_SUCURSAL, CR_CUENTA, CBU, SICOSS_CODIGO_SITUACION, SICOSS_CODIGO_CONDICION, SICOSS_CODIGO_SINIESTRADO, SICOSS_CODIGO_ACTIVIDAD, SICOSS_CODIGO_CONTRATACION, SICOSS_LOCALIDAD, SICOSS_CODIGO_OS, SICOSS_TRABAJADOR_CONVENCIONADO, SICOSS_CORRESPONDE_REDUCCION, SICOSS_SCVO, SICOSS_PORC_TAREA_DIFERENCIAL, SICOSS_PORC_ADICIONAL_SS, chkSICOSS_Omitir_931.Checked, txtSICOSS_Omitir_931_observaciones.Text, SICOSS_FORMA_PAGO, NRO_SUCURSAL, DEJOS_PROVINCIA_LABORAL, DEJOS_SUCURSAL_PAGO, txtObservaciones.Text, VIGENCIA, txtComentarios_vigencia.Text, txtLeyenda_recibos.Text, txtEmail.Text)
                oLEGAJOS_GRUPOS.INSERT_GRUPOS(transaction, Long.Parse(txtLegajo.Text), "TODOS")

                For Each item As String In lbxGrupos.CheckedItems
                    oLEGAJOS_GRUPOS.INSERT_GRUPOS(transaction, Long.Parse(txtLegajo.Text), item)
                Next

                ' Se inserta 1 (en modo inserción), y lo que se pone en el txt son los codigos respectivos (en modo Sicoss)
                oLEGAJOS_SITUACION_SICOSS.INSERT(transaction, Long.Parse(txtLegajo.Text), txtIngreso.Text, 1, "ACTIVO")
                ' The next entry number is the current maximum for this record plus one; for
                ' example, a maximum of 2 gives record 3.
                oLEGAJOS_INGRESOS.INSERT(transaction, Long.Parse(txtLegajo.Text), Date.Parse(txtIngreso.Text), oLEGAJOS_INGRESOS.MAX_REGISTRO(Long.Parse(txtLegajo.Text)) + 1, True)
                ' The first category row always gets number 1, and its description is looked up
                ' from the category code that was validated earlier.
                oLEGAJOS_CATEGORIAS.INSERT(transaction, Long.Parse(txtLegajo.Text), 1, CODIGO_CATEGORIA, oCATEGORIAS.SELECT_DESCRIPCION(CODIGO_CATEGORIA), txtResolucion_categoria.Text, FECHA_CATEGORIA, True)
                oLEGAJOS_CONTRATOS.INSERT(transaction, Long.Parse(txtLegajo.Text), txtIngreso.Text, EGRESO, "ALTA DE LEGAJO")


                ' Commit runs only after every insert has succeeded. Any exception before this
                ' point goes to the Catch and rolls back all of them.
                transaction.Commit()

                ' LEGAJO is set only after the commit. A failed insert therefore leaves it at 0,
                ' and the next click tries the insert path again.
                LEGAJO = Long.Parse(txtLegajo.Text)
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                ' Rollback is wrapped so that an error during the rollback itself does not hide
                ' the original exception, whose message is the one shown.
                Try
                    transaction.Rollback()
                Catch ex2 As Exception
                End Try
                MessageBox.Show("Error mientras intentaba agregar un registro." & vbCrLf & vbCrLf & "Detalle: " & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        Else

            Try

                ' Reads the stored hire date inside the same transaction, before UPDATE overwrites
                ' it.
                Using cmd As New SqlClient.SqlCommand("SELECT INGRESO FROM LEGAJOS WHERE LEGAJO = @LEGAJO", transaction.Connection, transaction)
                    cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                    Dim fecha_anterior As Date = CDate(cmd.ExecuteScalar())
                End Using

                oLEGAJOS.UPDATE(transaction, LEGAJO, NOMBRE, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, NACIMIENTO, SEXO, NACIONALIDAD, ESTADO_CIVIL, TITULO, DOMICILIO, LOCALIDAD, CP, txtProvincia.Text, CUIL, TCUIL, INGRESO, EGRESO, CONDICION, ANTIGUEDAD_ACUMULADA, CODIGO_SITUACION, FECHA_SITUACION, RESOLUCION_150, CODIGO_CATEGORIA, FECHA_CATEGORIA, txtResolucion_categoria.Text, CODIGO_FUNCION, CODIGO_AREA, CODIGO_PARTICION, txtCorte_control.Text, LISTA, Integer.Parse(txtDejos_codigo_lugar_pago.Text), Integer.Parse(txtDEJOS_Codigo_funcion.Text), SICOSS_DEJOS_REGJUB, CR_SUCURSAL, CR_CUENTA, CBU, SICOSS_CODIGO_SITUACION, SICOSS_CODIGO_CONDICION, SICOSS_CODIGO_SINIESTRADO, SICOSS_CODIGO_ACTIVIDAD, SICOSS_CODIGO_CONTRATACION, SICOSS_LOCALIDAD, SICOSS_CODIGO_OS, SICOSS_TRABAJADOR_CONVENCIONADO, SICOSS_CORRESPONDE_REDUCCION, SICOSS_SCVO, SICOSS_PORC_TAREA_DIFERENCIAL, SICOSS_PORC_ADICIONAL_SS, chkSICOSS_Omitir_931.Checked, txtSICOSS_Omitir_931_observaciones.Text, SICOSS_FORMA_PAGO, NRO_SUCURSAL, DEJOS_PROVINCIA_LABORAL, DEJOS_SUCURSAL_PAGO, txtObservaciones.Text, VIGENCIA, txtComentarios_vigencia.Text, txtLeyenda_recibos.Text, txtEmail.Text)

                Using cmd As New SqlClient.SqlCommand("DELETE FROM LEGAJOS_GRUPOS WHERE LEGAJO = @LEGAJO", transaction.Connection, transaction)
                    cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                    cmd.ExecuteNonQuery()
                End Using

                oLEGAJOS_GRUPOS.INSERT_GRUPOS(transaction, Long.Parse(txtLegajo.Text), "TODOS")

                For Each item As String In lbxGrupos.CheckedItems
                    oLEGAJOS_GRUPOS.INSERT_GRUPOS(transaction, LEGAJO, item)
                Next

                ' Updates the entry row whose number SELECT_INGRESOS_REGISTRO returns for this
                ' record, setting the new hire date.
                oLEGAJOS_INGRESOS.UPDATE(transaction, LEGAJO, oLEGAJOS_INGRESOS.SELECT_INGRESOS_REGISTRO(LEGAJO), INGRESO, True)

                transaction.Commit()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception

                Try
                    transaction.Rollback()
                Catch ex2 As Exception
                End Try

                MessageBox.Show("Error mientras intentaba actualizar el registro." & vbCrLf & vbCrLf & "Detalle: " & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        ' Both Catch blocks exit the method, so these two steps run only after a successful
        ' commit.
        Habilitado(False)
        tbControl.SelectedIndex = 0
        End Using

    End Sub
End Class
