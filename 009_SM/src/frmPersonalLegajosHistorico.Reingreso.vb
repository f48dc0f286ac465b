' Restores a former employee's record in two ways: a re-hire with a new intake date, and an
' annulment of an erroneous leave. Each handler checks the user's modify permission and
' ValidaDatos, then asks for confirmation. Each then copies every form control into locals,
' stripping input-mask separators, and writes them in one SQL transaction. The re-hire first reads
' the stored INGRESO on its own connection and requires the typed date to be strictly later. On
' success both handlers reset legajo to 0, call Limpiar and return to the first tab; on failure
' they roll back and keep the form as typed.
Imports QuaneVan.oSeguridad
Imports BrimeLin
Partial Public Class frmPersonalLegajosHistorico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-hire flow: permission, then ValidaDatos, then the date check against the database, then
    ''' up to two confirmations, then the transactional write. Any Exit Sub before the write
    ''' transaction leaves the database untouched.
    ''' </summary>
    Private Sub cmdReingreso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReingreso.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = True Then
            If ValidaDatos() = True Then
                ' A short-lived connection used only to read the current intake date; it closes
                ' before the user is asked anything, so no connection stays open while a dialog
                ' waits.
                Using Cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    Cn.Open()
                    Dim fecha_ingreso As DateTime

                    Using Cm As New SqlClient.SqlCommand("SELECT INGRESO FROM LEGAJOS WHERE LEGAJO = @LEGAJO", Cn)
                        Cm.Parameters.AddWithValue("@LEGAJO", legajo)
                        ' ExecuteScalar returns the first column of the first row; CDate raises if
                        ' that value is DBNull, so a legajo with a NULL INGRESO stops the handler
                        ' here.
                        fecha_ingreso = CDate(Cm.ExecuteScalar)
                    End Using

                    ' Date.Parse follows the current culture, and the test rejects equal dates
                    ' too: stored 01/03/2020 with typed 01/03/2020 is refused, 02/03/2020 passes.
                    If Date.Parse(Me.txtIngreso.Text) <= fecha_ingreso Then
                        MessageBox.Show("La fecha de reingreso no puede ser anterior o igual a la actualmente registrada." &
                                        " Considere la posibilidad de anular la baja en caso que esta hubiese sido errónea.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.txtIngreso.Focus()
                        ' Leaving inside the Using still closes the connection.
                        Exit Sub
                    End If
                End Using

                ' MessageBoxDefaultButton.Button2 makes No the default, so pressing Enter cancels
                ' the re-hire.
                If MessageBox.Show("El reingreso es un proceso de Alta." & vbCrLf & vbCrLf &
                                    "Si se trata de una baja por error considere anular la baja." & vbCrLf & vbCrLf &
                                    "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

                ' When the omit-931 flag is checked, tab 4 is shown so the user can see the flag,
                ' a second confirmation is asked, and a reason becomes mandatory.
                If Me.chkSICOSS_Omitir_931.Checked = True Then
                    Me.TabControl1.SelectedIndex = 4
                    If MessageBox.Show("Se está indicando que se omita las liquidaciones en las exportaciones para generar el F.931." & vbCrLf & vbCrLf &
                                          "Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

                    ' Only an exactly empty string is refused; text made of spaces passes.
                    If Me.txtSICOSS_Omitir_931_observaciones.Text = "" Then
                        MessageBox.Show("No ha observado el motivo por el cual se omite el 931.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.txtSICOSS_Omitir_931_observaciones.Focus()
                        Exit Sub
                    End If
                End If

                Using Cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    Cn.Open()

                    ' Every write inside the Try below joins this transaction, so the record,
                    ' intake, contract and group changes commit or roll back together.
                    Dim Tr As SqlClient.SqlTransaction = Cn.BeginTransaction

                    'Datos del legajo
                    Dim NOMBRE, TIPO_DOCUMENTO As String
                    Dim NUMERO_DOCUMENTO As Long
                    ' Nothing assigned to a DateTime is DateTime.MinValue; that value is what gets
                    ' written when the date box does not hold a valid date.
                    Dim NACIMIENTO As DateTime = Nothing
                    Dim SEXO, NACIONALIDAD, ESTADO_CIVIL, TITULO, DOMICILIO, LOCALIDAD, CP, CUIL, TIPO_CUIL As String
                    Dim INGRESO As DateTime
                    Dim EGRESO As DateTime = Nothing
                    Dim CONDICION As Byte
                    Dim ANTIGUEDAD_ACUMULADA As Decimal
                    Dim SITUACION As Byte
                    Dim FECHA_SITUACION As DateTime = Nothing
                    Dim RESOLUCION_SITUACION As String
                    Dim CATEGORIA As Integer
                    Dim FECHA_CATEGORIA As DateTime
                    Dim AREA, PARTICION As Short
                    Dim LISTA As Short
                    Dim DEJOS_REGJUB As Integer
                    Dim CR_SUCURSAL As String, CR_CUENTA As String, CR_CBU As String

                    Dim ID_SICOSS_SITUACION As Short
                    Dim ID_SICOSS_CONDICION As Short
                    Dim ID_SICOSS_SINIESTRADO As Short
                    Dim ID_SICOSS_ACTIVIDAD As Short
                    Dim ID_SICOSS_CONTRATACION As Short
                    Dim CODIGO_LOCALIDAD_SICOSS As String
                    Dim CODIGO_OS_SICOSS As String
                    Dim SICOSS_TRABAJADOR_CONVENCIONADO As Short
                    Dim SICOSS_REDUCCION As Boolean
                    Dim SICOSS_SCVO As Boolean
                    Dim Porc_TB_TA_SICOSS As Decimal
                    Dim Porc_Adicional_SICOSS As Decimal
                    Dim ACTIVO As Short
                    Dim EMAIL As String
                    Dim COD_AUX_1 As Short
                    Dim COD_AUX_2 As Short

                    Dim VIGENCIA As String
                    'Fin datos del legajo

                    NOMBRE = Me.txtNombre.Text
                    TIPO_DOCUMENTO = Me.txtTipo_documento.Text
                    ' Long.Parse raises on an empty or non-numeric document number; the exception
                    ' occurs before the Try, so no rollback message is shown.
                    NUMERO_DOCUMENTO = Long.Parse(Me.txtNumero_documento.Text)
                    If IsDate(Me.txtNacimiento.Text) = True Then
                        NACIMIENTO = CDate(Me.txtNacimiento.Text)
                    Else
                        NACIMIENTO = Nothing
                    End If
                    SEXO = Me.txtSexo.Text
                    NACIONALIDAD = Me.txtNacionalidad.Text
                    ESTADO_CIVIL = Me.txtEstado_civil.Text
                    TITULO = Me.txtTitulo.Text
                    DOMICILIO = Me.txtDomicilio.Text
                    LOCALIDAD = Me.txtLocalidad.Text
                    CP = Me.txtCP.Text
                    ' The literal is how the masked CUIL box reads when empty. A filled value such
                    ' as "20-12345678-9" gives Mid(1,2)="20", Mid(4,8)="12345678" and
                    ' Mid(13,1)="9", stored as "20123456789".
                    If Me.txtCuil.Text <> "  -        -" Then
                        CUIL = Mid(Me.txtCuil.Text, 1, 2) & Mid(Me.txtCuil.Text, 4, 8) & Mid(Me.txtCuil.Text, 13, 1)
                    Else
                        CUIL = ""
                    End If
                    ' Keeps the text from the fifth character on, so "abcdEFG" becomes "EFG".
                    TIPO_CUIL = Mid(Me.txtTipo_cuil.Text, 5)
                    ' CDate uses the same culture as the Date.Parse check above, so INGRESO equals
                    ' the date already validated.
                    INGRESO = CDate(Me.txtIngreso.Text)
                    If IsDate(Me.txtEgreso.Text) = True Then
                        EGRESO = CDate(Me.txtEgreso.Text)
                    Else
                        EGRESO = Nothing
                    End If
                    ' SelectedValue must convert to a Byte; no selection or a value outside 0 to
                    ' 255 raises before the transaction writes anything.
                    CONDICION = CByte(Me.txtCondicion.SelectedValue)
                    Dim aux As String = Me.txtFuncion.Text
                    ' Decimal.Parse is culture-dependent, so the decimal separator must match the
                    ' current culture.
                    ANTIGUEDAD_ACUMULADA = Decimal.Parse(Me.txtAntiguedad_acumulada.Text)
                    SITUACION = CByte(Me.txtSituacion.SelectedValue)
                    If IsDate(Me.txtFecha_situacion.Text) = True Then
                        FECHA_SITUACION = CDate(Me.txtFecha_situacion.Text)
                    Else
                        FECHA_SITUACION = Nothing
                    End If
                    RESOLUCION_SITUACION = Me.txtResolucion_situacion.Text
                    CATEGORIA = Integer.Parse(Me.txtCodigo_categoria.Text)
                    If IsDate(Me.txtFecha_categoria.Text) = True Then
                        FECHA_CATEGORIA = Date.Parse(Me.txtFecha_categoria.Text)
                    Else
                        FECHA_CATEGORIA = Nothing
                    End If
                    ' Only the first two characters of the combo text are parsed, e.g. "05 text"
                    ' gives 5; a non-numeric prefix raises.
                    AREA = Short.Parse(Microsoft.VisualBasic.Left(Me.txtArea.Text, 2))
                    PARTICION = Short.Parse(Microsoft.VisualBasic.Left(Me.txtParticion.Text, 2))
                    LISTA = Short.Parse(Me.txtCodigo_lista_cr.Text)
                    ' Only the first character is parsed, then widened from Short to Integer.
                    DEJOS_REGJUB = Short.Parse(Microsoft.VisualBasic.Left(Me.txtDejos_regjub.Text, 1))
                    CR_SUCURSAL = Me.txtCr_sucursal.Text
                    ' The literal is the empty account mask. "1-234-5678901234-5" is reduced by
                    ' Mid at 1, 3-5, 7-16 and 18 to "123456789012345".
                    If Me.txtCr_cuenta.Text <> " -   -          -" Then
                        CR_CUENTA = Mid(Me.txtCr_cuenta.Text, 1, 1) & Mid(Me.txtCr_cuenta.Text, 3, 3) & Mid(Me.txtCr_cuenta.Text, 7, 10) & Mid(Me.txtCr_cuenta.Text, 18, 1)
                    Else
                        CR_CUENTA = ""
                    End If
                    ' The empty CBU mask is 26 characters; Mid keeps positions 1-3, 5-8, 10, 12-24
                    ' and 26, so a filled value becomes 22 characters with the four dashes
                    ' removed.
                    If Me.txtCr_cbu.Text <> "   -    - -             -" Then
                        CR_CBU = Mid(Me.txtCr_cbu.Text, 1, 3) & Mid(Me.txtCr_cbu.Text, 5, 4) & Mid(Me.txtCr_cbu.Text, 10, 1) & Mid(Me.txtCr_cbu.Text, 12, 13) & Mid(Me.txtCr_cbu.Text, 26, 1)
                    Else
                        CR_CBU = ""
                    End If

                    ID_SICOSS_SITUACION = Short.Parse(Me.txtSICOSS_Codigo_situacion.Text)
                    ID_SICOSS_CONDICION = Short.Parse(Me.txtSICOSS_Codigo_condicion.Text)
                    ID_SICOSS_SINIESTRADO = Short.Parse(Me.txtSICOSS_Codigo_siniestrado.Text)
                    ID_SICOSS_ACTIVIDAD = Short.Parse(Me.txtSICOSS_Codigo_actividad.Text)
                    ID_SICOSS_CONTRATACION = Short.Parse(Me.txtSICOSS_codigo_contratacion.Text)
                    CODIGO_LOCALIDAD_SICOSS = Me.txtSICOSS_Localidad.Text
                    CODIGO_OS_SICOSS = Me.txtSICOSS_Codigo_os.Text
                    ' The combo's position, not its text, is stored, so the order of its items is
                    ' part of the data; no selection gives -1.
                    SICOSS_TRABAJADOR_CONVENCIONADO = CShort(Me.txtSICOSS_Trabajador_convencionado.SelectedIndex)
                    SICOSS_REDUCCION = Me.txtSICOSS_Corresponde_reduccion.Checked
                    SICOSS_SCVO = Me.chkSICOSS_scvo.Checked
                    Porc_TB_TA_SICOSS = Decimal.Parse(Me.txtSICOSS_porc_td.Text)
                    Porc_Adicional_SICOSS = Decimal.Parse(Me.txtSICOSS_porc_aporte_adicional_ss.Text)
                    EMAIL = Me.txtEmail.Text
                    ' ACTIVO fills the argument slot in which the annulment handler passes
                    ' FONDO_SOLIDARIO; both send 1.
                    ACTIVO = 1
                    ' "    /" is the empty vigencia mask and is stored as an empty string.
                    If Me.txtVigencia.Text <> "    /" Then
                        VIGENCIA = Me.txtVigencia.Text
                    Else
                        VIGENCIA = ""
                    End If
                    'Actualiza en Legajos
                    Try
                        ' The whole record is rewritten from the form, and INGRESO here is the new
                        ' re-hire date, so the stored intake date is replaced. Arguments are
                        ' positional and the annulment handler repeats the same list, so any
                        ' change to the signature must be made in both calls.
                        oLEGAJOS.UPDATE(Tr, legajo, NOMBRE, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, NACIMIENTO, SEXO, NACIONALIDAD, ESTADO_CIVIL, TITULO, DOMICILIO, LOCALIDAD, CP,
                                        Me.txtProvincia.Text, CUIL, TIPO_CUIL, INGRESO, EGRESO, CONDICION, ANTIGUEDAD_ACUMULADA, SITUACION,
                                        FECHA_SITUACION, RESOLUCION_SITUACION, CATEGORIA, FECHA_CATEGORIA, Me.txtResolucion_categoria.Text, Me.txtFuncion.Text, AREA, PARTICION,
                                        Me.txtCorte_control.Text, LISTA, Integer.Parse(Me.txtDejos_lugar_pago1.Text), Integer.Parse(Me.txtDEJOS_Codigo_funcion1.Text),
                                        DEJOS_REGJUB, CR_SUCURSAL, CR_CUENTA, CR_CBU, ID_SICOSS_SITUACION,
                                        ID_SICOSS_CONDICION, ID_SICOSS_SINIESTRADO, ID_SICOSS_ACTIVIDAD, ID_SICOSS_CONTRATACION,
                                        CODIGO_LOCALIDAD_SICOSS, CODIGO_OS_SICOSS, SICOSS_TRABAJADOR_CONVENCIONADO, SICOSS_REDUCCION,
                                        SICOSS_SCVO, Porc_TB_TA_SICOSS, Porc_Adicional_SICOSS,
                                        Me.chkSICOSS_Omitir_931.Checked, Me.txtSICOSS_Omitir_931_observaciones.Text, Me.txtSICOSS_Forma_pago.SelectedIndex, ACTIVO, COD_AUX_1, COD_AUX_2,
                                        Me.txtObservaciones.Text, VIGENCIA, Me.txtComentarios_vigencia.Text, Me.txtLeyenda_recibos.Text, EMAIL)
                        oLEGAJOS.UPDATE_SET_ACTIVO_SI(Tr, Long.Parse(Me.txtLegajo.Text))

                        'ACTUALIZA EL REGISTRO INGRESOS
                        oLEGAJOS_INGRESOS.INSERT(Tr, Long.Parse(Me.txtLegajo.Text), Date.Parse(Me.txtIngreso.Text), oLEGAJOS_INGRESOS.MAX_REGISTRO(Long.Parse(Me.txtLegajo.Text)) + 1, 1)
                        ' The contract row runs from the new INGRESO to whatever EGRESO the form
                        ' shows, DateTime.MinValue when its box is blank, and is labelled
                        ' "REINGRESO".
                        oLEGAJOS_CONTRATOS.INSERT(Tr, legajo, INGRESO, EGRESO, "REINGRESO")
                        'Inserta en Grupos, el grupo general
                        oLEGAJOS_GRUPOS.INSERT_GRUPOS(Tr, Long.Parse(Me.txtLegajo.Text), "TODOS")
                        'Inserta en Grupos, los seleccionados del CheckListBox
                        Dim i_txt As String

                        For Each i_txt In Me.lbxGrupos.CheckedItems
                            oLEGAJOS_GRUPOS.INSERT_GRUPOS(Tr, legajo, i_txt.ToString)
                        Next

                        ' Reached only if every write above succeeded; an exception from any of
                        ' them skips this line and goes to the rollback.
                        Tr.Commit()

                        MessageBox.Show("El legajo ha sido dado de alta." & vbCrLf & vbCrLf &
                                        vbCrLf &
                                        "Se han hecho las actualizacones en los archivos Históricos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        ' The rollback has its own empty Catch so a failing rollback cannot hide
                        ' the original error, which is what the user sees.
                        Try
                            Tr.Rollback()
                        Catch Eex As Exception
                        End Try

                        MessageBox.Show("Error mientras intentaba actualizar el registro." & vbCrLf & vbCrLf & "Detalle: " & vbCrLf &
                                        ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Leaving here skips the reset below, so the typed data stays on screen
                        ' for a retry.
                        Exit Sub
                    End Try
                End Using

                ' Clearing legajo before Limpiar means the form no longer points at the record
                ' just saved.
                legajo = 0
                Limpiar()
                Me.TabControl1.SelectedIndex = 0
            End If

        End If
    End Sub

    ''' <summary>
    ''' Annulment flow: the same permission and ValidaDatos checks, no date comparison, one
    ''' confirmation. It then rewrites the record, re-adds groups, reactivates it, updates the
    ''' existing intake entry instead of adding one, and deletes the current leave record.
    ''' </summary>
    Private Sub cmdAnulaBaja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnularBaja.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = True Then
            If ValidaDatos() = True Then

                ' The default is again No, so Enter cancels.
                If MessageBox.Show("Al anular la baja se revierten los registros del Historial de Egresos y se recuperan los conceptos fijos" &
                                   " asociados al legajo. También se elimina el registro en el Historial de Egresos vinculado a la baja erróneamente producida." & vbCrLf & vbCrLf &
                                   "Si se trata de un reingreso luego de un período sin relación con el empleador considere efectuar " &
                                   "Reingreso en lugar de la anulación." & vbCrLf & vbCrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

                ' Unlike the re-hire, only one connection is opened; all data comes from the form,
                ' with nothing read back before the write.
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cn.Open()

                    Dim Tr As SqlClient.SqlTransaction = cn.BeginTransaction

                    'datos del legajo
                    Dim NOMBRE, TIPO_DOCUMENTO As String
                    Dim NUMERO_DOCUMENTO As Long
                    Dim NACIMIENTO As DateTime = Nothing
                    Dim SEXO, NACIONALIDAD, ESTADO_CIVIL, TITULO, DOMICILIO, LOCALIDAD, CP, CUIL, TIPO_CUIL As String
                    Dim INGRESO As DateTime
                    Dim EGRESO As DateTime = Nothing
                    Dim CONDICION As Byte
                    Dim ANTIGUEDAD_ACUMULADA As Decimal
                    Dim SITUACION As Byte
                    Dim FECHA_SITUACION As DateTime = Nothing
                    Dim RESOLUCION_SITUACION As String
                    Dim CATEGORIA As Integer
                    Dim FECHA_CATEGORIA As DateTime

                    'Fin datos del legajo
                    NOMBRE = Me.txtNombre.Text
                    TIPO_DOCUMENTO = Me.txtTipo_documento.Text
                    NUMERO_DOCUMENTO = Long.Parse(Me.txtNumero_documento.Text)
                    If IsDate(Me.txtNacimiento.Text) = True Then
                        NACIMIENTO = CDate(Me.txtNacimiento.Text)
                    Else
                        NACIMIENTO = Nothing
                    End If
                    SEXO = Me.txtSexo.Text
                    NACIONALIDAD = Me.txtNacionalidad.Text
                    ESTADO_CIVIL = Me.txtEstado_civil.Text
                    TITULO = Me.txtTitulo.Text
                    DOMICILIO = Me.txtDomicilio.Text
                    LOCALIDAD = Me.txtLocalidad.Text
                    CP = Me.txtCP.Text
                    ' Same CUIL mask handling as the re-hire: separators at positions 3 and 12 are
                    ' dropped, giving 11 characters when filled.
                    If Me.txtCuil.Text <> "  -        -" Then
                        CUIL = Mid(Me.txtCuil.Text, 1, 2) & Mid(Me.txtCuil.Text, 4, 8) & Mid(Me.txtCuil.Text, 13, 1)
                    Else
                        CUIL = ""
                    End If
                    TIPO_CUIL = Mid(Me.txtTipo_cuil.Text, 5)
                    INGRESO = CDate(Me.txtIngreso.Text)
                    If IsDate(Me.txtEgreso.Text) = True Then
                        EGRESO = CDate(Me.txtEgreso.Text)
                    Else
                        EGRESO = Nothing
                    End If
                    CONDICION = CByte(Me.txtCondicion.SelectedValue)
                    ANTIGUEDAD_ACUMULADA = Decimal.Parse(Me.txtAntiguedad_acumulada.Text)
                    SITUACION = CByte(Me.txtSituacion.SelectedValue)
                    If IsDate(Me.txtFecha_situacion.Text) = True Then
                        FECHA_SITUACION = CDate(Me.txtFecha_situacion.Text)
                    Else
                        FECHA_SITUACION = Nothing
                    End If
                    RESOLUCION_SITUACION = Me.txtResolucion_situacion.Text
                    CATEGORIA = Integer.Parse(Me.txtCodigo_categoria.Text)
                    If IsDate(Me.txtFecha_categoria.Text) = True Then
                        FECHA_CATEGORIA = Date.Parse(Me.txtFecha_categoria.Text)
                    Else
                        FECHA_CATEGORIA = Nothing
                    End If

                    ' These are declared and parsed in one statement here, but the values match
                    ' the re-hire handler: two leading characters for area and partition, one for
                    ' DEJOS_REGJUB.
                    Dim AREA As Short = Short.Parse(Microsoft.VisualBasic.Left(Me.txtArea.Text, 2))
                    Dim PARTICION As Short = Short.Parse(Microsoft.VisualBasic.Left(Me.txtParticion.Text, 2))
                    Dim LISTA As Short = Short.Parse(Me.txtCodigo_lista_cr.Text)
                    Dim DEJOS_REGJUB As Integer = Short.Parse(Microsoft.VisualBasic.Left(Me.txtDejos_regjub.Text, 1))
                    Dim CR_SUCURSAL As String, CR_CUENTA As String, CR_CBU As String
                    CR_SUCURSAL = Me.txtCr_sucursal.Text
                    ' Same account and CBU reduction as the re-hire: 15 and 22 characters when
                    ' filled, empty when the mask is untouched.
                    If Me.txtCr_cuenta.Text <> " -   -          -" Then
                        CR_CUENTA = Mid(Me.txtCr_cuenta.Text, 1, 1) & Mid(Me.txtCr_cuenta.Text, 3, 3) & Mid(Me.txtCr_cuenta.Text, 7, 10) & Mid(Me.txtCr_cuenta.Text, 18, 1)
                    Else
                        CR_CUENTA = ""
                    End If
                    If Me.txtCr_cbu.Text <> "   -    - -             -" Then
                        CR_CBU = Mid(Me.txtCr_cbu.Text, 1, 3) & Mid(Me.txtCr_cbu.Text, 5, 4) & Mid(Me.txtCr_cbu.Text, 10, 1) & Mid(Me.txtCr_cbu.Text, 12, 13) & Mid(Me.txtCr_cbu.Text, 26, 1)
                    Else
                        CR_CBU = ""
                    End If

                    Dim ID_SICOSS_SITUACION As Short = Short.Parse(Me.txtSICOSS_Codigo_situacion.Text)
                    Dim ID_SICOSS_CONDICION As Short = Short.Parse(Me.txtSICOSS_Codigo_condicion.Text)
                    Dim ID_SICOSS_SINIESTRADO As Short = Short.Parse(Me.txtSICOSS_Codigo_siniestrado.Text)
                    Dim ID_SICOSS_ACTIVIDAD As Short = Short.Parse(Me.txtSICOSS_Codigo_actividad.Text)
                    Dim ID_SICOSS_CONTRATACION As Short = Short.Parse(Me.txtSICOSS_codigo_contratacion.Text)
                    Dim CODIGO_LOCALIDAD_SICOSS As String = Me.txtSICOSS_Localidad.Text
                    Dim CODIGO_OS_SICOSS As String = Me.txtSICOSS_Codigo_os.Text
                    ' Position in the combo, not its text, as in the re-hire.
                    Dim SICOSS_TRABAJADOR_CONVENCIONADO As Short = CShort(Me.txtSICOSS_Trabajador_convencionado.SelectedIndex)
                    Dim SICOSS_REDUCCION As Boolean = Me.txtSICOSS_Corresponde_reduccion.Checked
                    Dim SICOSS_SCVO As Boolean = Me.chkSICOSS_scvo.Checked
                    Dim Porc_TB_TA_SICOSS As Decimal = Decimal.Parse(Me.txtSICOSS_porc_td.Text)
                    Dim Porc_Adicional_SICOSS As Decimal = Decimal.Parse(Me.txtSICOSS_porc_aporte_adicional_ss.Text)
                    Dim FONDO_SOLIDARIO As Short
                    Dim COD_AUX_1 As Short
                    Dim COD_AUX_2 As Short
                    Dim VIGENCIA As String

                    ' Passed in the slot where the re-hire sends ACTIVO.
                    FONDO_SOLIDARIO = 1

                    ' The empty "    /" mask again becomes an empty string.
                    If Me.txtVigencia.Text <> "    /" Then
                        VIGENCIA = Me.txtVigencia.Text
                    Else
                        VIGENCIA = ""
                    End If

                    'Actualiza en Legajos
                    Try
                        ' Same positional list as the re-hire, except FONDO_SOLIDARIO in place of
                        ' ACTIVO and the e-mail read straight from the control. INGRESO is
                        ' whatever date the form shows, with no check against the stored one.
                        oLEGAJOS.UPDATE(Tr, legajo, NOMBRE, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, NACIMIENTO, SEXO, NACIONALIDAD, ESTADO_CIVIL, TITULO, DOMICILIO, LOCALIDAD, CP,
                                        Me.txtProvincia.Text, CUIL, TIPO_CUIL, INGRESO, EGRESO, CONDICION, ANTIGUEDAD_ACUMULADA, SITUACION,
                                        FECHA_SITUACION, RESOLUCION_SITUACION, CATEGORIA, FECHA_CATEGORIA, Me.txtResolucion_categoria.Text, Me.txtFuncion.Text, AREA, PARTICION,
                                        Me.txtCorte_control.Text, LISTA, Integer.Parse(Me.txtDejos_lugar_pago1.Text), Integer.Parse(Me.txtDEJOS_Codigo_funcion1.Text),
                                        DEJOS_REGJUB, CR_SUCURSAL, CR_CUENTA, CR_CBU, ID_SICOSS_SITUACION,
                                        ID_SICOSS_CONDICION, ID_SICOSS_SINIESTRADO, ID_SICOSS_ACTIVIDAD, ID_SICOSS_CONTRATACION,
                                        CODIGO_LOCALIDAD_SICOSS, CODIGO_OS_SICOSS, SICOSS_TRABAJADOR_CONVENCIONADO, SICOSS_REDUCCION,
                                        SICOSS_SCVO, Porc_TB_TA_SICOSS, Porc_Adicional_SICOSS,
                                        Me.chkSICOSS_Omitir_931.Checked, Me.txtSICOSS_Omitir_931_observaciones.Text, Me.txtSICOSS_Forma_pago.SelectedIndex, FONDO_SOLIDARIO, COD_AUX_1, COD_AUX_2,
                                        Me.txtObservaciones.Text, VIGENCIA, Me.txtComentarios_vigencia.Text, Me.txtLeyenda_recibos.Text, Me.txtEmail.Text)

                        'Inserta en Grupos, el grupo general
                        oLEGAJOS_GRUPOS.INSERT_GRUPOS(Tr, Long.Parse(Me.txtLegajo.Text), "TODOS")
                        'Inserta en Grupos, los seleccionados del CheckListBox
                        For Each i_txt As String In Me.lbxGrupos.CheckedItems
                            ' Here the legajo comes from the text box on every pass, parsed once
                            ' per checked item.
                            oLEGAJOS_GRUPOS.INSERT_GRUPOS(Tr, Long.Parse(Me.txtLegajo.Text), i_txt.ToString)
                        Next

                        ' Reactivation comes after the group inserts within the same transaction,
                        ' so a failure in either undoes both.
                        oLEGAJOS.UPDATE_SET_ACTIVO_SI(Tr, Long.Parse(Me.txtLegajo.Text))
                        'ACTUALIZA EL REGISTRO INGRESOS
                        oLEGAJOS_INGRESOS.UPDATE(Tr, Long.Parse(Me.txtLegajo.Text), oLEGAJOS_INGRESOS.SELECT_INGRESOS_REGISTRO(Long.Parse(Me.txtLegajo.Text)), Date.Parse(Me.txtIngreso.Text), 1)

                        ' Removes the leave-history row that SELECT_REGISTRO_VIGENTE picks for
                        ' this legajo.
                        oLEGAJOS_EGRESOS.DELETE(Long.Parse(Me.txtLegajo.Text), oLEGAJOS_EGRESOS.SELECT_REGISTRO_VIGENTE(Long.Parse(Me.txtLegajo.Text)))
                        ' Commit follows the delete, so the success message appears only when
                        ' every step above finished without an exception.
                        Tr.Commit()

                        MessageBox.Show("La baja ha sido revertida." & vbCrLf & vbCrLf &
                        "Se ha recuperado el registro con los datos ingresados." & vbCrLf &
                        "Se eliminó del Historial de Egresos el registro de esta baja.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Catch ex As Exception
                        ' As in the re-hire, a failing rollback is swallowed so the original error
                        ' message reaches the user.
                        Try
                            Tr.Rollback()
                        Catch Eex As Exception
                        End Try

                        MessageBox.Show("Error mientras intentaba actualizar el registro." & vbCrLf & vbCrLf & "Detalle: " & vbCrLf &
                                        ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Leaving here keeps the form contents and skips the reset.
                        Exit Sub
                    End Try

                End Using
                ' After a successful annulment the form is reset exactly as after a re-hire.
                legajo = 0
                Limpiar()
                Me.TabControl1.SelectedIndex = 0
            End If
        End If
    End Sub
End Class
