' Edits the single-row PARAMETROS table that holds payroll settings, and saves the result back.
' The constructor binds the receipt-format combo from TIPOS_FORMATO_RECIBO; Load then fills every
' control from the first PARAMETROS row, along with a few values fetched through oPARAMETROS and
' oCONCEPTOS. cmdAplicar_Click checks the user's modify permission and validates the fields in a
' fixed order, stopping at the first failure. It then writes everything in one UPDATE, and saves
' the two mail texts through oPARAMETROS afterwards. The remaining handlers select text on focus,
' send keystrokes to the shared KeyPressed filter, reformat decimal fields, and look up the
' non-remunerative concept.
Imports BrimeLin
Imports QuaneVan
Imports Melrilia_Tipos_SM.mTipos

''' <summary>
''' Form with tabs over the PARAMETROS row; TabControl1 page indexes used by validation are 0 for
''' the maximum net, 1 for employer type, 2 for ages and municipality, 3 for SICOSS defaults, 5 for
''' the Dejos concept and 6 for Nación Seguros.
''' </summary>
Public Class frmArchivosParametros

    ''' <summary>
    ''' Runs after New, so the receipt-format combo is already bound when its SelectedValue is set
    ''' here. The form is pinned to the top-left corner of the screen.
    ''' </summary>
    Private Sub frmArchivosParametros_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            ' SELECT * with no filter: only the first row returned is read, matching the UPDATE in
            ' cmdAplicar_Click, which has no WHERE clause either. If the table is empty, every
            ' control keeps its designer default.
            Using cmm As New SqlClient.SqlCommand("SELECT * FROM PARAMETROS", cnn)

                Dim lector As SqlClient.SqlDataReader

                lector = cmm.ExecuteReader

                If lector.Read Then

                    txtJefe_personal.Text = lector("jefe_personal").ToString
                    txtDependencia_afip.Text = lector("dependencia_afip").ToString
                    txtAnio_lectivo.Text = lector("anio_lectivo").ToString
                    chkConstancia_finalizacion.Checked = CBool(lector("constancia_finalizacion"))
                    txtEdad_hijos_sin_escolaridad.Text = lector("edad_hijo_se").ToString
                    txtEdad_hijos_con_escolaridad.Text = lector("edad_hijo_ce").ToString
                    txtEdad_escolaridad_inferior.Text = lector("edad_escolaridad_inferior").ToString
                    txtEdad_escolaridad_superior.Text = lector("edad_escolaridad_superior").ToString
                    ' "0.00##" shows at least two and at most four decimals, so 3 shows as 3.00,
                    ' 2.5 as 2.50 and 1.23456 as 1.2346. LostFocus applies the same pattern to
                    ' these four fields.
                    txtARTFFE.Text = Format(lector("artffe"), "0.00##")
                    txtARTFIJO.Text = Format(lector("artfijo"), "0.00##")
                    txtARTPORCENTAJE.Text = Format(lector("artporcentaje"), "0.00##")
                    txtSCVO.Text = Format(lector("scvo"), "0.00##")

                    txtDEFAULT_SICOSS_Codigo_os.Text = lector("default_sicoss_codigo_obra_social").ToString
                    txtDEFAULT_SICOSS_Codigo_actividad.Text = lector("default_sicoss_codigo_actividad").ToString
                    txtDEFAULT_SICOSS_codigo_contratacion.Text = lector("default_sicoss_codigo_contratacion").ToString
                    txtDEFAULT_SICOSS_Localidad.Text = lector("default_sicoss_localidad").ToString
                    txtDEFAULT_SICOSS_Codigo_condicion.Text = lector("default_sicoss_codigo_condicion").ToString
                    txtDEFAULT_SICOSS_Codigo_siniestrado.Text = lector("default_sicoss_codigo_siniestrado").ToString

                    ' These two flags are set only when the column has a value; on DBNull the
                    ' check box keeps its designer state instead of being cleared.
                    If Not IsDBNull(lector("default_sicoss_trabajador_convencionado")) Then
                        chkDEFAULT_SICOSS_Trabajador_convencionado.Checked = CBool(lector("default_sicoss_trabajador_convencionado"))
                    End If

                    If Not IsDBNull(lector("default_sicoss_seguro_vida")) Then
                        chkDEFAULT_SICOSS_scvo.Checked = CBool(lector("default_sicoss_seguro_vida"))
                    End If

                    ' Binding a DataSource selects the first item by default, so a NULL format
                    ' must clear the selection explicitly; otherwise Aplicar would save the first
                    ' format in place of NULL.
                    If Not IsDBNull(lector("formato_recibo")) Then
                        txtFormato_recibo.SelectedValue = lector("formato_recibo")
                    Else
                        txtFormato_recibo.SelectedIndex = -1
                    End If

                    ' The stored concept code also fills the read-only description box, looked up
                    ' through oCONCEPTOS, just as the code box's LostFocus and the search button
                    ' do.
                    If Not IsDBNull(lector("dejos_concepto_no_remunerativo")) Then
                        txtDejos_codigo_conepto_no_remunerativos.Text = lector("dejos_concepto_no_remunerativo").ToString
                        txtDejos_descripcion_concepto_no_remunerativo.Text = oCONCEPTOS.SELECT_DESCRIPCION(CInt(lector("dejos_concepto_no_remunerativo")))
                    End If

                    If Not IsDBNull(lector("codigo_dependencia_nacion_seguros")) Then
                        txtCodigo_dependencia_nacion_seguros.Text = lector("codigo_dependencia_nacion_seguros").ToString
                    Else
                        txtCodigo_dependencia_nacion_seguros.Text = ""
                    End If

                    txtFTP_URL.Text = lector("ftp_url").ToString
                    txtFTP_Usuario.Text = lector("ftp_usuario").ToString
                    txtFTP_Password.Text = lector("ftp_password").ToString
                    txtFTP_Folder.Text = lector("ftp_folder").ToString

                    ' Ganancias and the rendiciones mail come from oPARAMETROS rather than from
                    ' this reader. Ganancias is still written back by the UPDATE below, while the
                    ' rendiciones mail has its own update call.
                    chkGanancias_calcular.Checked = oPARAMETROS.SELECT_GANANCIAS_CALCULAR
                    txtMail_rendiciones_htc.Text = oPARAMETROS.SELECT_MAIL_RENDICIONES_HTC

                    txtTipo_empleador.Text = lector("TIPO_EMPLEADOR").ToString

                    ' Read from the reader here, but saved through
                    ' oPARAMETROS.UPDATE_MAIL_RECIBOS_BODY, not through the main UPDATE.
                    txtMail_recibo_body.Text = lector("MAIL_RECIBOS_BODY").ToString

                    ' Only two decimals are shown for MAX_NETO, unlike the ART fields.
                    txtMax_neto.Text = Format(lector("MAX_NETO"), "0.00")

                    txtNumero_municipio.Text = lector("NUMERO_MUNICIPIO").ToString

                End If

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Saves the form. If the user lacks modify permission on SUELDOS/ARCHIVOS/PARAMETROS, nothing
    ''' happens and no message appears. Each check below follows the same pattern: switch to the
    ''' field's tab (some checks skip this), show the error, focus the field and exit, so only the
    ''' first invalid field is reported and nothing is written.
    ''' </summary>
    Private Sub cmdAplicar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAplicar.Click

        If (oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "PARAMETROS")) Then

            ' The four ART/SCVO amounts are checked with IsNumeric and later converted with CDec.
            ' These checks do not switch tabs, so they rely on the field's tab being the visible
            ' one.
            If Not (IsNumeric(txtARTFFE.Text)) Then
                MessageBox.Show("Dato inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtARTFFE.Focus()
                Exit Sub
            End If

            If Not (IsNumeric(txtARTFIJO.Text)) Then
                MessageBox.Show("Dato inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtARTFIJO.Focus()
                Exit Sub
            End If

            If Not (IsNumeric(txtARTPORCENTAJE.Text)) Then
                MessageBox.Show("Dato inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtARTPORCENTAJE.Focus()
                Exit Sub
            End If

            If Not (IsNumeric(txtSCVO.Text)) Then
                MessageBox.Show("Dato inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtSCVO.Focus()
                Exit Sub
            End If

            ' The municipality number is checked early but converted last, with Integer.Parse,
            ' when its parameter is built.
            If Not (IsNumeric(txtNumero_municipio.Text)) Then
                TabControl1.SelectedIndex = 2
                MessageBox.Show("Número de municipio inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNumero_municipio.Focus()
                Exit Sub
            End If

            ' IsNumeric also accepts values with decimals such as 12.5. CShort later rounds them
            ' half to even, so 12.5 is saved as 12 and 13.5 as 14; the same holds for the four age
            ' fields.
            If Not (IsNumeric(txtAnio_lectivo.Text)) Then
                MessageBox.Show("Año lectivo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtAnio_lectivo.Focus()
                Exit Sub
            End If

            Dim tipo_empleador As Byte
            ' Byte.TryParse accepts only whole numbers from 0 to 255, so "300" or "1.5" is
            ' rejected. The parsed tipo_empleador is reused directly as the SQL parameter.
            If Not (Byte.TryParse(txtTipo_empleador.Text, tipo_empleador)) Then
                TabControl1.SelectedIndex = 1
                MessageBox.Show("Tipo de empleador inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtTipo_empleador.Focus()
                Exit Sub
            End If

            If Not (IsNumeric(txtEdad_hijos_sin_escolaridad.Text)) Then
                TabControl1.SelectedIndex = 2
                MessageBox.Show("Edad incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEdad_hijos_sin_escolaridad.Focus()
                Exit Sub
            End If

            If Not (IsNumeric(txtEdad_hijos_con_escolaridad.Text)) Then
                TabControl1.SelectedIndex = 2
                MessageBox.Show("Edad incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEdad_hijos_con_escolaridad.Focus()
                Exit Sub
            End If

            If Not (IsNumeric(txtEdad_escolaridad_inferior.Text)) Then
                TabControl1.SelectedIndex = 2
                MessageBox.Show("Edad incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEdad_escolaridad_inferior.Focus()
                Exit Sub
            End If

            If Not (IsNumeric(txtEdad_escolaridad_superior.Text)) Then
                TabControl1.SelectedIndex = 2
                MessageBox.Show("Edad incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEdad_escolaridad_superior.Focus()
                Exit Sub
            End If

            ' Each optional SICOSS code may be left empty, which is saved as NULL; otherwise it
            ' must be numeric. The non-short-circuit And is harmless here because IsNumeric is
            ' safe on an empty string.
            If (txtDEFAULT_SICOSS_Codigo_condicion.Text <> "" And Not (IsNumeric(txtDEFAULT_SICOSS_Codigo_condicion.Text))) Then
                TabControl1.SelectedIndex = 3
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtDEFAULT_SICOSS_Codigo_condicion.Focus()
                Exit Sub
            End If

            If (txtDEFAULT_SICOSS_Codigo_siniestrado.Text <> "" And Not (IsNumeric(txtDEFAULT_SICOSS_Codigo_siniestrado.Text))) Then
                TabControl1.SelectedIndex = 3
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtDEFAULT_SICOSS_Codigo_siniestrado.Focus()
                Exit Sub
            End If

            If (txtDEFAULT_SICOSS_Codigo_actividad.Text <> "" And Not (IsNumeric(txtDEFAULT_SICOSS_Codigo_actividad.Text))) Then
                TabControl1.SelectedIndex = 3
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtDEFAULT_SICOSS_Codigo_actividad.Focus()
                Exit Sub
            End If

            If (txtDEFAULT_SICOSS_codigo_contratacion.Text <> "" And Not (IsNumeric(txtDEFAULT_SICOSS_codigo_contratacion.Text))) Then
                TabControl1.SelectedIndex = 3
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtDEFAULT_SICOSS_codigo_contratacion.Focus()
                Exit Sub
            End If

            If (txtDEFAULT_SICOSS_Codigo_os.Text <> "" And Not (IsNumeric(txtDEFAULT_SICOSS_Codigo_os.Text))) Then
                TabControl1.SelectedIndex = 3
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtDEFAULT_SICOSS_Codigo_os.Focus()
                Exit Sub
            End If

            ' This numeric check must come before the next two, because they call Integer.Parse on
            ' the same text and would throw on a non-numeric value.
            If (txtDejos_codigo_conepto_no_remunerativos.Text <> "" And Not (IsNumeric(txtDejos_codigo_conepto_no_remunerativos.Text))) Then
                TabControl1.SelectedIndex = 5
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtDejos_codigo_conepto_no_remunerativos.Focus()
                Exit Sub
            End If


            ' AndAlso, unlike the And used above, keeps Integer.Parse from running on an empty
            ' box. An empty code means no concept and skips both database checks.
            If (txtDejos_codigo_conepto_no_remunerativos.Text <> "" AndAlso Not (oCONCEPTOS.EXISTE(Integer.Parse(txtDejos_codigo_conepto_no_remunerativos.Text)))) Then
                TabControl1.SelectedIndex = 5
                MessageBox.Show("Código de concepto inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtDejos_codigo_conepto_no_remunerativos.Focus()
                Exit Sub
            End If

            ' No_Remunerativo_Dejos is the Dejos type the message calls NO REMUNERATIVO. Any other
            ' type rejects the code.
            If (txtDejos_codigo_conepto_no_remunerativos.Text <> "" AndAlso oCONCEPTOS.SELECT_CONCEPTOS_TIPO_DEJOS(Integer.Parse(txtDejos_codigo_conepto_no_remunerativos.Text)) <> TiposDejosEnum.No_Remunerativo_Dejos) Then
                TabControl1.SelectedIndex = 5
                MessageBox.Show("El tipo Dejos del concepto debe ser NO REMUNERATIVO.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtDejos_codigo_conepto_no_remunerativos.Focus()
                Exit Sub
            End If

            ' Empty is allowed and is saved as NULL; any other value must be numeric.
            If (txtCodigo_dependencia_nacion_seguros.Text <> "" And Not (IsNumeric(txtCodigo_dependencia_nacion_seguros.Text))) Then
                TabControl1.SelectedIndex = 6
                MessageBox.Show("Número de entidad en Nación Seguros incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo_dependencia_nacion_seguros.Focus()
                Exit Sub
            End If

            ' The maximum net is parsed once here with the current culture, and the parsed Decimal
            ' is reused for the parameter, so no second conversion can disagree with this check.
            Dim max_neto As Decimal
            If Not Decimal.TryParse(txtMax_neto.Text, max_neto) Then
                TabControl1.SelectedIndex = 0
                MessageBox.Show("Dato máximo Neto inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtMax_neto.Focus()
                Exit Sub
            End If

            ' Reached only once every check has passed, which is what makes the CShort, CDec and
            ' Parse calls below expected to succeed.
            Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()

                ' No WHERE clause: every row of PARAMETROS receives these values, consistent with
                ' Load treating the table as a single row. The mail body and the rendiciones mail
                ' are not part of this statement.
                Using cmm As New SqlClient.SqlCommand("UPDATE PARAMETROS SET JEFE_PERSONAL = @JEFE_PERSONAL, DEPENDENCIA_AFIP = @DEPENDENCIA_AFIP, ANIO_LECTIVO = @ANIO_LECTIVO, CONSTANCIA_FINALIZACION = @CONSTANCIA_FINALIZACION, EDAD_HIJO_SE = @EDAD_HIJO_SE, EDAD_HIJO_CE = @EDAD_HIJO_CE, EDAD_ESCOLARIDAD_INFERIOR = @EDAD_ESCOLARIDAD_INFERIOR, EDAD_ESCOLARIDAD_SUPERIOR = @EDAD_ESCOLARIDAD_SUPERIOR, ARTFFE = @ARTFFE, ARTFIJO = @ARTFIJO, ARTPORCENTAJE = @ARTPORCENTAJE, SCVO = @SCVO, TIPO_EMPLEADOR = @TIPO_EMPLEADOR, DEFAULT_SICOSS_CODIGO_OBRA_SOCIAL = @DEFAULT_SICOSS_CODIGO_OBRA_SOCIAL, DEFAULT_SICOSS_CODIGO_ACTIVIDAD = @DEFAULT_SICOSS_CODIGO_ACTIVIDAD, DEFAULT_SICOSS_CODIGO_CONTRATACION = @DEFAULT_SICOSS_CODIGO_CONTRATACION, DEFAULT_SICOSS_LOCALIDAD = @DEFAULT_SICOSS_LOCALIDAD, DEFAULT_SICOSS_CODIGO_CONDICION = @DEFAULT_SICOSS_CODIGO_CONDICION, DEFAULT_SICOSS_CODIGO_SINIESTRADO = @DEFAULT_SICOSS_CODIGO_SINIESTRADO, DEFAULT_SICOSS_TRABAJADOR_CONVENCIONADO = @DEFAULT_SICOSS_TRABAJADOR_CONVENCIONADO, DEFAULT_SICOSS_SEGURO_VIDA = @DEFAULT_SICOSS_SEGURO_VIDA, FORMATO_RECIBO = @FORMATO_RECIBO, DEJOS_CONCEPTO_NO_REMUNERATIVO = @DEJOS_CONCEPTO_NO_REMUNERATIVO, CODIGO_DEPENDENCIA_NACION_SEGUROS = @CODIGO_DEPENDENCIA_NACION_SEGUROS, FTP_URL = @FTP_URL, FTP_USUARIO = @FTP_USUARIO, FTP_PASSWORD = @FTP_PASSWORD, FTP_FOLDER = @FTP_FOLDER, GANANCIAS_CALCULAR = @GANANCIAS_CALCULAR, MAX_NETO = @MAX_NETO, NUMERO_MUNICIPIO = @NUMERO_MUNICIPIO", cnn)

                    ' AddWithValue infers the SQL type from the .NET value, so the CShort, CDec,
                    ' Byte and Boolean conversions decide each parameter's type: smallint,
                    ' decimal, tinyint and bit respectively.
                    cmm.Parameters.AddWithValue("@JEFE_PERSONAL", txtJefe_personal.Text)
                    cmm.Parameters.AddWithValue("@DEPENDENCIA_AFIP", txtDependencia_afip.Text)
                    cmm.Parameters.AddWithValue("@ANIO_LECTIVO", CShort(txtAnio_lectivo.Text))
                    cmm.Parameters.AddWithValue("@CONSTANCIA_FINALIZACION", chkConstancia_finalizacion.Checked)
                    cmm.Parameters.AddWithValue("@EDAD_HIJO_SE", CShort(txtEdad_hijos_sin_escolaridad.Text))
                    cmm.Parameters.AddWithValue("@EDAD_HIJO_CE", CShort(txtEdad_hijos_con_escolaridad.Text))
                    cmm.Parameters.AddWithValue("@EDAD_ESCOLARIDAD_INFERIOR", CShort(txtEdad_escolaridad_inferior.Text))
                    cmm.Parameters.AddWithValue("@EDAD_ESCOLARIDAD_SUPERIOR", CShort(txtEdad_escolaridad_superior.Text))
                    cmm.Parameters.AddWithValue("@ARTFFE", CDec(txtARTFFE.Text))
                    cmm.Parameters.AddWithValue("@ARTFIJO", CDec(txtARTFIJO.Text))
                    cmm.Parameters.AddWithValue("@ARTPORCENTAJE", CDec(txtARTPORCENTAJE.Text))
                    cmm.Parameters.AddWithValue("@SCVO", CDec(txtSCVO.Text))
                    cmm.Parameters.AddWithValue("@TIPO_EMPLEADOR", tipo_empleador)

                    ' An empty optional code is sent as DBNull.Value rather than an empty string.
                    ' The obra social code is parsed as Integer, while the other SICOSS codes
                    ' below are parsed as Short.
                    If (txtDEFAULT_SICOSS_Codigo_os.Text <> "") Then
                        cmm.Parameters.AddWithValue("@DEFAULT_SICOSS_CODIGO_OBRA_SOCIAL", Integer.Parse(txtDEFAULT_SICOSS_Codigo_os.Text))
                    Else
                        cmm.Parameters.AddWithValue("@DEFAULT_SICOSS_CODIGO_OBRA_SOCIAL", DBNull.Value)
                    End If

                    If (txtDEFAULT_SICOSS_Codigo_actividad.Text <> "") Then
                        cmm.Parameters.AddWithValue("@DEFAULT_SICOSS_CODIGO_ACTIVIDAD", Short.Parse(txtDEFAULT_SICOSS_Codigo_actividad.Text))
                    Else
                        cmm.Parameters.AddWithValue("@DEFAULT_SICOSS_CODIGO_ACTIVIDAD", DBNull.Value)
                    End If

                    If (txtDEFAULT_SICOSS_codigo_contratacion.Text <> "") Then
                        cmm.Parameters.AddWithValue("@DEFAULT_SICOSS_CODIGO_CONTRATACION", Short.Parse(txtDEFAULT_SICOSS_codigo_contratacion.Text))
                    Else
                        cmm.Parameters.AddWithValue("@DEFAULT_SICOSS_CODIGO_CONTRATACION", DBNull.Value)
                    End If

                    cmm.Parameters.AddWithValue("@DEFAULT_SICOSS_LOCALIDAD", txtDEFAULT_SICOSS_Localidad.Text)

                    If (txtDEFAULT_SICOSS_Codigo_condicion.Text <> "") Then
                        cmm.Parameters.AddWithValue("@DEFAULT_SICOSS_CODIGO_CONDICION", Short.Parse(txtDEFAULT_SICOSS_Codigo_condicion.Text))
                    Else
                        cmm.Parameters.AddWithValue("@DEFAULT_SICOSS_CODIGO_CONDICION", DBNull.Value)
                    End If

                    If (txtDEFAULT_SICOSS_Codigo_siniestrado.Text <> "") Then
                        cmm.Parameters.AddWithValue("@DEFAULT_SICOSS_CODIGO_SINIESTRADO", Short.Parse(txtDEFAULT_SICOSS_Codigo_siniestrado.Text))
                    Else
                        cmm.Parameters.AddWithValue("@DEFAULT_SICOSS_CODIGO_SINIESTRADO", DBNull.Value)
                    End If

                    cmm.Parameters.AddWithValue("@DEFAULT_SICOSS_TRABAJADOR_CONVENCIONADO", chkDEFAULT_SICOSS_Trabajador_convencionado.Checked)

                    cmm.Parameters.AddWithValue("@DEFAULT_SICOSS_SEGURO_VIDA", chkDEFAULT_SICOSS_scvo.Checked)

                    ' SelectedValue is Nothing when the combo has no selection, for example after
                    ' Load set SelectedIndex to -1, and is then stored as NULL.
                    If Not (IsNothing(txtFormato_recibo.SelectedValue)) Then
                        cmm.Parameters.AddWithValue("@FORMATO_RECIBO", txtFormato_recibo.SelectedValue)
                    Else
                        cmm.Parameters.AddWithValue("@FORMATO_RECIBO", DBNull.Value)
                    End If

                    ' Saved as Integer, the same type Load converts it to for the description
                    ' lookup.
                    If (txtDejos_codigo_conepto_no_remunerativos.Text <> "") Then
                        cmm.Parameters.AddWithValue("@DEJOS_CONCEPTO_NO_REMUNERATIVO", Integer.Parse(txtDejos_codigo_conepto_no_remunerativos.Text))
                    Else
                        cmm.Parameters.AddWithValue("@DEJOS_CONCEPTO_NO_REMUNERATIVO", DBNull.Value)
                    End If

                    If (txtCodigo_dependencia_nacion_seguros.Text <> "") Then
                        cmm.Parameters.AddWithValue("@CODIGO_DEPENDENCIA_NACION_SEGUROS", Integer.Parse(txtCodigo_dependencia_nacion_seguros.Text))
                    Else
                        cmm.Parameters.AddWithValue("@CODIGO_DEPENDENCIA_NACION_SEGUROS", DBNull.Value)
                    End If

                    cmm.Parameters.AddWithValue("@FTP_URL", txtFTP_URL.Text)
                    cmm.Parameters.AddWithValue("@FTP_USUARIO", txtFTP_Usuario.Text)
                    cmm.Parameters.AddWithValue("@FTP_PASSWORD", txtFTP_Password.Text)
                    cmm.Parameters.AddWithValue("@FTP_FOLDER", txtFTP_Folder.Text)

                    ' Written here even though Load reads it through
                    ' oPARAMETROS.SELECT_GANANCIAS_CALCULAR.
                    cmm.Parameters.AddWithValue("@GANANCIAS_CALCULAR", chkGanancias_calcular.Checked)
                    cmm.Parameters.AddWithValue("@MAX_NETO", max_neto)

                    cmm.Parameters.AddWithValue("@NUMERO_MUNICIPIO", Integer.Parse(txtNumero_municipio.Text))

                    ' The UPDATE runs on its own connection. If it throws, the two oPARAMETROS
                    ' updates below and the confirmation message are not reached.
                    cmm.ExecuteNonQuery()

                End Using

            End Using

            ' Runs after the main UPDATE has completed, as two separate calls; the confirmation
            ' message only follows once both return.
            oPARAMETROS.UPDATE_MAIL_RECIBOS_BODY(txtMail_recibo_body.Text)
            oPARAMETROS.UPDATE_MAIL_RENDICIONES_HTC(txtMail_rendiciones_htc.Text)

            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

    ''' <summary>
    ''' Selecting all text on focus makes typing replace the whole value. The same pattern is
    ''' repeated for most text fields below.
    ''' </summary>
    Private Sub txtARTFFE_GotFocus(sender As Object, e As System.EventArgs) Handles txtARTFFE.GotFocus
        txtARTFFE.SelectAll()
    End Sub

    Private Sub txtARTFIJO_GotFocus(sender As Object, e As System.EventArgs) Handles txtARTFIJO.GotFocus
        txtARTFIJO.SelectAll()
    End Sub

    Private Sub txtARTPORCENTAJE_GotFocus(sender As Object, e As System.EventArgs) Handles txtARTPORCENTAJE.GotFocus
        txtARTPORCENTAJE.SelectAll()
    End Sub

    Private Sub txtSCVO_GotFocus(sender As Object, e As System.EventArgs) Handles txtSCVO.GotFocus
        txtSCVO.SelectAll()
    End Sub

    ''' <summary>
    ''' Keystrokes in the four ART/SCVO amount fields go to the shared KeyPressed filter with
    ''' KeyPressedEnum.Dec.
    ''' </summary>
    Private Sub txtARTFFE_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtARTFFE.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtARTFIJO_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtARTFIJO.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtARTPORCENTAJE_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtARTPORCENTAJE.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtSCVO_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSCVO.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' On leaving the field, a numeric entry is reformatted to the Load pattern, so 4 becomes 4.00.
    ''' A non-numeric entry is left untouched, so Aplicar can report it.
    ''' </summary>
    Private Sub txtARTFFE_LostFocus(sender As Object, e As System.EventArgs) Handles txtARTFFE.LostFocus
        If (IsNumeric(txtARTFFE.Text)) Then
            txtARTFFE.Text = Format(CDec(txtARTFFE.Text), "0.00##")
        End If
    End Sub

    Private Sub txtARTFIJO_LostFocus(sender As Object, e As System.EventArgs) Handles txtARTFIJO.LostFocus
        If (IsNumeric(txtARTFIJO.Text)) Then
            txtARTFIJO.Text = Format(CDec(txtARTFIJO.Text), "0.00##")
        End If
    End Sub

    Private Sub txtARTPORCENTAJE_LostFocus(sender As Object, e As System.EventArgs) Handles txtARTPORCENTAJE.LostFocus
        If (IsNumeric(txtARTPORCENTAJE.Text)) Then
            txtARTPORCENTAJE.Text = Format(CDec(txtARTPORCENTAJE.Text), "0.00##")
        End If
    End Sub

    Private Sub txtSCVO_LostFocus(sender As Object, e As System.EventArgs) Handles txtSCVO.LostFocus
        If (IsNumeric(txtSCVO.Text)) Then
            txtSCVO.Text = Format(CDec(txtSCVO.Text), "0.00##")
        End If
    End Sub

    ''' <summary>
    ''' Closes without saving; edits not applied with Aplicar are discarded.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub txtAnio_lectivo_GotFocus(sender As Object, e As System.EventArgs) Handles txtAnio_lectivo.GotFocus
        txtAnio_lectivo.SelectAll()
    End Sub

    Private Sub txtDependencia_afip_GotFocus(sender As Object, e As System.EventArgs) Handles txtDependencia_afip.GotFocus
        txtDependencia_afip.SelectAll()
    End Sub

    Private Sub txtEdad_ecolaridad_inferior_GotFocus(sender As Object, e As System.EventArgs) Handles txtEdad_escolaridad_inferior.GotFocus
        txtEdad_escolaridad_inferior.SelectAll()
    End Sub

    Private Sub txtEdad_escolaridad_superior_GotFocus(sender As Object, e As System.EventArgs) Handles txtEdad_escolaridad_superior.GotFocus
        txtEdad_escolaridad_superior.SelectAll()
    End Sub

    Private Sub txtEdad_hijos_con_escolaridad_GotFocus(sender As Object, e As System.EventArgs) Handles txtEdad_hijos_con_escolaridad.GotFocus
        txtEdad_hijos_con_escolaridad.SelectAll()
    End Sub

    Private Sub txtEdad_hijos_sin_escolaridad_GotFocus(sender As Object, e As System.EventArgs) Handles txtEdad_hijos_sin_escolaridad.GotFocus
        txtEdad_hijos_sin_escolaridad.SelectAll()
    End Sub

    Private Sub txtJefe_personal_GotFocus(sender As Object, e As System.EventArgs) Handles txtJefe_personal.GotFocus
        txtJefe_personal.SelectAll()
    End Sub

    ''' <summary>
    ''' The year and age fields use KeyPressedEnum.Entero; the text fields use
    ''' KeyPressedEnum.Mayusculas.
    ''' </summary>
    Private Sub txtAnio_lectivo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnio_lectivo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDependencia_afip_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDependencia_afip.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtEdad_ecolaridad_inferior_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtEdad_escolaridad_inferior.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtEdad_escolaridad_superior_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtEdad_escolaridad_superior.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtEdad_hijos_con_escolaridad_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtEdad_hijos_con_escolaridad.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtEdad_hijos_sin_escolaridad_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtEdad_hijos_sin_escolaridad.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtJefe_personal_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtJefe_personal.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtDEFAULT_SICOSS_Codigo_actividad_GotFocus(sender As Object, e As System.EventArgs) Handles txtDEFAULT_SICOSS_Codigo_actividad.GotFocus
        txtDEFAULT_SICOSS_Codigo_actividad.SelectAll()
    End Sub

    Private Sub txtDEFAULT_SICOSS_Codigo_condicion_GotFocus(sender As Object, e As System.EventArgs) Handles txtDEFAULT_SICOSS_Codigo_condicion.GotFocus
        txtDEFAULT_SICOSS_Codigo_condicion.SelectAll()
    End Sub

    Private Sub txtDEFAULT_SICOSS_codigo_contratacion_GotFocus(sender As Object, e As System.EventArgs) Handles txtDEFAULT_SICOSS_codigo_contratacion.GotFocus
        txtDEFAULT_SICOSS_codigo_contratacion.SelectAll()
    End Sub

    Private Sub txtDEFAULT_SICOSS_Codigo_os_GotFocus(sender As Object, e As System.EventArgs) Handles txtDEFAULT_SICOSS_Codigo_os.GotFocus
        txtDEFAULT_SICOSS_Codigo_os.SelectAll()
    End Sub

    Private Sub txtDEFAULT_SICOSS_Codigo_siniestrado_GotFocus(sender As Object, e As System.EventArgs) Handles txtDEFAULT_SICOSS_Codigo_siniestrado.GotFocus
        txtDEFAULT_SICOSS_Codigo_siniestrado.SelectAll()
    End Sub

    Private Sub txtDEFAULT_SICOSS_Localidad_GotFocus(sender As Object, e As System.EventArgs) Handles txtDEFAULT_SICOSS_Localidad.GotFocus
        txtDEFAULT_SICOSS_Localidad.SelectAll()
    End Sub

    ''' <summary>
    ''' All the SICOSS code fields use KeyPressedEnum.Entero, while Localidad uses
    ''' KeyPressedEnum.Mayusculas.
    ''' </summary>
    Private Sub txtDEFAULT_SICOSS_Codigo_actividad_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDEFAULT_SICOSS_Codigo_actividad.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDEFAULT_SICOSS_Codigo_actividad_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDEFAULT_SICOSS_Codigo_actividad.KeyUp
    End Sub

    Private Sub txtDEFAULT_SICOSS_Codigo_condicion_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDEFAULT_SICOSS_Codigo_condicion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDEFAULT_SICOSS_codigo_contratacion_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDEFAULT_SICOSS_codigo_contratacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDEFAULT_SICOSS_Codigo_os_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDEFAULT_SICOSS_Codigo_os.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDEFAULT_SICOSS_Codigo_siniestrado_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDEFAULT_SICOSS_Codigo_siniestrado.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDEFAULT_SICOSS_Localidad_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDEFAULT_SICOSS_Localidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' Binds the receipt-format combo before Load runs, which is required so that Load's
    ''' SelectedValue can match a stored code. DESCRIPCION is displayed and CODIGO is the value
    ''' saved as FORMATO_RECIBO.
    ''' </summary>
    Public Sub New()

        ' Llamada requerida por el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Dim dt As New DataTable

        ' Uses the same connection-string call as the rest of the form, qualified here through
        ' BrimeLin.Module1.
        Using cnn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            ' The rows are ordered by CODIGO, so that is the order of the combo's items, and the
            ' first code is the one selected by default after binding.
            Using ad As New SqlClient.SqlDataAdapter("SELECT * FROM TIPOS_FORMATO_RECIBO ORDER BY CODIGO", cnn)
                ad.Fill(dt)
            End Using

        End Using

        txtFormato_recibo.DataSource = dt
        txtFormato_recibo.DisplayMember = "DESCRIPCION"
        txtFormato_recibo.ValueMember = "CODIGO"

    End Sub

    ''' <summary>
    ''' Opens the concept search preset to TiposConceptoENUM.NO_REMUNERATIVO. On a confirmed choice,
    ''' it copies the code and its description into the Dejos fields. Aplicar still checks the
    ''' concept's Dejos type separately.
    ''' </summary>
    Private Sub cmdBuscarConcepto_Click(sender As Object, e As EventArgs) Handles cmdBuscarConceptoNoRemunerativo.Click

        With My.Forms.frmBuscarConceptos1
            .txtTipo.SelectedValue = TiposConceptoENUM.NO_REMUNERATIVO
            .ShowDialog()
            ' cancelado and codigo are read after ShowDialog returns, while the dialog object
            ' still exists; Close and Dispose follow only afterwards.
            If Not (.cancelado) Then
                txtDejos_codigo_conepto_no_remunerativos.Text = .codigo.ToString
                txtDejos_descripcion_concepto_no_remunerativo.Text = oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                ' The code box gets focus before SendTab is called, so the call runs from that
                ' field.
                txtDejos_codigo_conepto_no_remunerativos.Focus()
                SendTab()
            End If
            ' Disposing the default instance makes the next My.Forms.frmBuscarConceptos1 access
            ' create a fresh form instead of reusing this one's state.
            .Close()
            .Dispose()
        End With

    End Sub

    Private Sub txtDejos_codigo_no_remunerativos_GotFocus(sender As Object, e As EventArgs) Handles txtDejos_codigo_conepto_no_remunerativos.GotFocus
        txtDejos_codigo_conepto_no_remunerativos.SelectAll()
    End Sub

    ''' <summary>
    ''' The description is always cleared first, so an empty or non-numeric code leaves it blank
    ''' instead of keeping a stale description. A numeric code is looked up again even if it has not
    ''' changed.
    ''' </summary>
    Private Sub txtDejos_codigo_no_remunerativos_LostFocus(sender As Object, e As EventArgs) Handles txtDejos_codigo_conepto_no_remunerativos.LostFocus
        txtDejos_descripcion_concepto_no_remunerativo.Text = ""
        If (IsNumeric(txtDejos_codigo_conepto_no_remunerativos.Text)) Then
            txtDejos_descripcion_concepto_no_remunerativo.Text = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtDejos_codigo_conepto_no_remunerativos.Text))
        End If
    End Sub

    Private Sub txtNumero_entidad_nacion_seguros_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo_dependencia_nacion_seguros.GotFocus
        txtCodigo_dependencia_nacion_seguros.SelectAll()
    End Sub

    ''' <summary>
    ''' The Nación Seguros code accepts keys through KeyPressedEnum.Entero, and Aplicar also checks
    ''' it with IsNumeric.
    ''' </summary>
    Private Sub txtNumero_entidad_nacion_seguros_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_dependencia_nacion_seguros.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

End Class
