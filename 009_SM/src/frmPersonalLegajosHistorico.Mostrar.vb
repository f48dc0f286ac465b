' Loads one LEGAJOS record into the form's controls, clears them, and deletes a record inside a
' transaction. It also wires the per-control focus and key handlers. Mostrar reads the single row
' for the form's legajo value and formats dates, the tax id, account and CBU numbers into
' dash-separated masks, using fixed placeholders when a value is missing; Limpiar writes those
' same placeholders back. The delete handler and the family menu handler both require txtLegajo to
' hold an existing number before acting, so they work on whatever record is on screen. The
' remaining handlers select a field's text on focus and send typed keys to KeyPressed with a
' per-field mode.
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmPersonalLegajosHistorico
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the controls from the one LEGAJOS row whose LEGAJO equals the form's legajo value,
    ''' keeping the connection and reader open for the whole method.
    ''' </summary>
    Private Sub Mostrar()


        Dim cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
        ' The number is passed as a parameter rather than joined into the SQL text; SELECT * means
        ' every column read below by name must exist in LEGAJOS, or Item throws.
        Dim cms As New SqlClient.SqlCommand("SELECT * FROM LEGAJOS WHERE LEGAJO = @legajo", cn)
        cms.Parameters.AddWithValue("@legajo", legajo)
        cn.Open()

        Dim dr As SqlClient.SqlDataReader = cms.ExecuteReader()
        Try
        ' The Boolean result of Read is not checked: when no row matches, the first Item access
        ' below throws and control goes to the Finally block, so no control is changed.
        dr.Read()


        ' Text boxes are filled with ToString of the column, so a NULL column shows as empty text.
        txtLegajo.Text = dr.Item("legajo").ToString
        txtNombre.Text = dr.Item("nombre").ToString
        txtTipo_documento.Text = dr.Item("tipo_documento").ToString
        txtNumero_documento.Text = dr.Item("numero_documento").ToString
        ' A NULL date becomes an empty string through ToString, so IsDate is false and the
        ' placeholder mask is shown; a real date is shown day first, e.g. 5 March 1990 becomes
        ' 05/03/1990.
        If IsDate(dr.Item("nacimiento").ToString) Then
            txtNacimiento.Text = (Format(dr.Item("nacimiento"), "dd/MM/yyyy"))
        Else
            txtNacimiento.Text = "__/__/____"
        End If

        txtSexo.Text = dr.Item("sexo").ToString
        txtNacionalidad.Text = dr.Item("nacionalidad").ToString
        txtEstado_civil.Text = dr.Item("estado_civil").ToString
        txtTitulo.Text = dr.Item("titulo").ToString
        txtDomicilio.Text = dr.Item("domicilio").ToString
        txtLocalidad.Text = dr.Item("localidad").ToString
        txtCP.Text = dr.Item("cp").ToString
        txtProvincia.Text = dr.Item("provincia").ToString
        ' The tax id is split 2-8-1 around dashes: 20123456789 gives 20-12345678-9. An empty or
        ' NULL value shows the blank mask instead.
        If dr.Item("cuil").ToString <> "" Then
            txtCuil.Text = Microsoft.VisualBasic.Mid(dr.Item("cuil").ToString, 1, 2) & "-" & Microsoft.VisualBasic.Mid(dr.Item("cuil").ToString, 3, 8) & "-" & Microsoft.VisualBasic.Right(dr.Item("cuil").ToString, 1)
        Else
            txtCuil.Text = "__-________-_"
        End If

        ' Only the exact texts CUIL and CUIT pick items 1 and 2; anything else, NULL included,
        ' selects item 0, so the combo's item order must match these indexes.
        If dr.Item("tipo_cuil").ToString = "CUIL" Then
            txtTipo_cuil.SelectedIndex = 1
        Else
            If dr.Item("tipo_cuil").ToString = "CUIT" Then
                txtTipo_cuil.SelectedIndex = 2
            Else
                txtTipo_cuil.SelectedIndex = 0
            End If
        End If

        ' Unlike the other dates, ingreso is formatted without the IsDate or IsDBNull test the
        ' other dates use.
        txtIngreso.Text = Format(dr.Item("ingreso"), "dd/MM/yyyy")
        If IsDate(dr.Item("egreso").ToString) Then
            txtEgreso.Text = (Format(dr.Item("egreso"), "dd/MM/yyyy"))
        Else
            txtEgreso.Text = "__/__/____"
        End If

        ' SelectedValue is matched against the combo's value member, so txtCondicion and
        ' txtSituacion must already be bound to their lists with a ValueMember before Mostrar
        ' runs.
        txtCondicion.SelectedValue = dr.Item("condicion")
        txtAntiguedad_acumulada.Text = dr.Item("antiguedad_acumulada").ToString
        txtSituacion.SelectedValue = dr.Item("codigo_situacion")
        If IsDate(dr.Item("fecha_situacion").ToString) Then
            txtFecha_situacion.Text = (Format(dr.Item("fecha_situacion"), "dd/MM/yyyy"))
        Else
            txtFecha_situacion.Text = "__/__/____"
        End If

        txtResolucion_situacion.Text = dr.Item("resolucion_situacion").ToString
        txtFuncion.Text = dr.Item("FUNCION").ToString
        ' The area code is padded with two spaces and cut to two characters: code 5 shows as "5  -
        ' " followed by its description, and a longer code keeps only its first two characters.
        txtArea.Text = Microsoft.VisualBasic.Left(dr.Item("codigo_area").ToString & Space(2), 2) & " - " & oAREAS.SELECT_DESCRIPCION(dr.Item("codigo_area"))


        ' The partition is zero-padded to two digits (3 becomes 03), and its description is looked
        ' up by area and partition together, so both columns are needed.
        txtParticion.Text = Format(dr.Item("codigo_particion"), "00") & " - " & oAREAS_PARTICIONES.SELECT_DESCRIPCION(dr.Item("codigo_area"), dr.Item("codigo_particion"))


        txtCodigo_categoria.Text = dr.Item("codigo_categoria").ToString
        ' Each code shown with a description gets it from its own lookup call, one per code.
        txtDescripcion_categoria.Text = oCATEGORIAS.SELECT_DESCRIPCION(dr.Item("codigo_categoria"))
        ' Here NULL is tested directly with IsDBNull rather than through IsDate on the text.
        If Not IsDBNull(dr.Item("fecha_categoria")) Then
            txtFecha_categoria.Text = (Format(dr.Item("fecha_categoria"), "dd/MM/yyyy"))
        Else
            txtFecha_categoria.Text = "__/__/____"
        End If
        txtResolucion_categoria.Text = dr.Item("resolucion_categoria").ToString

        txtAdherentes_OS.Text = dr.Item("adherentes_os").ToString
        txtObservaciones.Text = dr.Item("comentarios").ToString
        txtCr_sucursal.Text = dr.Item("cr_sucursal").ToString
        If dr.Item("cr_cuenta").ToString <> "" Then
            Dim cr_cuenta As String
            cr_cuenta = dr.Item("cr_cuenta").ToString
            ' The bank account is cut 1-3-10-1 by position: 123456789012345 shows as
            ' 1-234-5678901234-5. Mid returns short or empty pieces for a shorter value instead of
            ' throwing, so a short value gives a partly filled mask.
            txtCr_cuenta.Text = Microsoft.VisualBasic.Mid(cr_cuenta, 1, 1) & "-" & Microsoft.VisualBasic.Mid(cr_cuenta, 2, 3) & "-" & Microsoft.VisualBasic.Mid(cr_cuenta, 5, 10) & "-" & Microsoft.VisualBasic.Mid(cr_cuenta, 15, 1)
        Else
            txtCr_cuenta.Text = "_-___-__________-_"
        End If

        If dr.Item("cr_cbu").ToString <> "" Then
            Dim cr_cbu As String
            cr_cbu = dr.Item("cr_cbu").ToString
            ' The CBU is cut 3-4-1-13-1 over 22 positions: 0123456789012345678901 shows as
            ' 012-3456-7-8901234567890-1.
            txtCr_cbu.Text = Microsoft.VisualBasic.Mid(cr_cbu, 1, 3) & "-" & Microsoft.VisualBasic.Mid(cr_cbu, 4, 4) & "-" & Microsoft.VisualBasic.Mid(cr_cbu, 8, 1) & "-" & Microsoft.VisualBasic.Mid(cr_cbu, 9, 13) & "-" & Microsoft.VisualBasic.Mid(cr_cbu, 22, 1)
        Else
            txtCr_cbu.Text = "___-____-_-_____________-_"
        End If

        txtCodigo_lista_cr.Text = dr.Item("codigo_lista_cr").ToString
        txtDescripcion_lista_cr.Text = oLISTAS_CR.SELECT_DESCRIPCION(dr.Item("codigo_lista_cr"))


        ' SELECCIONO LOS GRUPOS DE REPORTE AL QUE PERTENECE EL LEGAJO
        For i = 0 To lbxGrupos.Items.Count - 1
            ' Each group in the list is checked or unchecked by asking whether this record belongs
            ' to it, one query per entry. The record number is read back from txtLegajo, which was
            ' filled from the row earlier in this method, so this loop must stay after that
            ' assignment.
            If oLEGAJOS_GRUPOS.EXISTE_GRUPOS(Long.Parse(txtLegajo.Text), lbxGrupos.Items(i).ToString) Then
                lbxGrupos.SetItemChecked(i, True)
            Else
                lbxGrupos.SetItemChecked(i, False)
            End If
        Next

        ' A stored 1 selects the first item and any other number the second; the raw column value
        ' is then also written to Text after the index is set.
        If CInt(dr.Item("dejos_regjub")) = 1 Then
            txtDejos_regjub.SelectedIndex = 0
        Else
            txtDejos_regjub.SelectedIndex = 1
        End If
        txtDejos_regjub.Text = dr.Item("dejos_regjub").ToString

        txtDEJOS_Codigo_funcion1.Text = dr.Item("dejos_codigo_funcion").ToString
        txtDEJOS_Codigo_funcion2.Text = oTABLAS_DEJOS.DESCRIPCION(dr.Item("dejos_codigo_funcion"))

        txtDejos_lugar_pago1.Text = dr.Item("dejos_numero_lugar_pago").ToString
        txtDejos_lugar_pago2.Text = oDEJOS_LUGARES_PAGO.SELECT_DESCRIPCION(dr.Item("dejos_numero_lugar_pago"))

        txtSICOSS_Codigo_situacion.Text = dr.Item("sicoss_codigo_situacion").ToString
        txtSICOSS_Codigo_condicion.Text = dr.Item("sicoss_codigo_condicion").ToString
        txtSICOSS_Codigo_siniestrado.Text = dr.Item("sicoss_codigo_siniestrado").ToString
        txtSICOSS_Codigo_actividad.Text = dr.Item("sicoss_codigo_actividad").ToString
        txtSICOSS_codigo_contratacion.Text = dr.Item("sicoss_codigo_contratacion").ToString
        txtSICOSS_Localidad.Text = dr.Item("sicoss_localidad").ToString
        txtSICOSS_Codigo_os.Text = dr.Item("sicoss_codigo_os").ToString
        ' Column values go straight into SelectedIndex and Checked through VB's implicit
        ' conversion: the stored number is used as the item position, and the flag columns are
        ' converted to Boolean.
        txtSICOSS_Trabajador_convencionado.SelectedIndex = dr.Item("sicoss_trabajador_convencionado")
        txtSICOSS_Corresponde_reduccion.Checked = dr.Item("sicoss_corresponde_reduccion")
        chkSICOSS_scvo.Checked = dr.Item("sicoss_scvo")
        txtSICOSS_porc_td.Text = dr.Item("sicoss_porc_td").ToString
        txtSICOSS_porc_aporte_adicional_ss.Text = dr.Item("sicoss_porc_aporte_adicional_ss").ToString
        chkSICOSS_Omitir_931.Checked = dr.Item("sicoss_omitir_931")
        txtSICOSS_Omitir_931_observaciones.Text = dr.Item("sicoss_omitir_931_observaciones").ToString
        ' A NULL forma de pago selects item 0. Otherwise the stored number is the item position
        ' and must be below the combo's item count, or setting SelectedIndex throws.
        If Not IsDBNull(dr.Item("SICOSS_FORMA_PAGO")) Then
            txtSICOSS_Forma_pago.SelectedIndex = CByte(dr.Item("SICOSS_FORMA_PAGO"))
        Else
            txtSICOSS_Forma_pago.SelectedIndex = 0
        End If

        ' An empty vigencia shows the year/month mask; a stored value is shown as it is, without
        ' reformatting.
        If dr.Item("vigencia").ToString <> "" Then
            txtVigencia.Text = dr.Item("vigencia").ToString
        Else
            txtVigencia.Text = "____/__"
        End If

        txtComentarios_vigencia.Text = dr.Item("comentarios_vigencia").ToString
        txtEmail.Text = dr.Item("EMAIL").ToString


        txtMotivo_baja.Text = dr.Item("comentarios_baja").ToString

        Finally
            ' The reader is closed before its connection, also when a column read fails.
            dr.Close()
            cn.Close()
        End Try





    End Sub

    ''' <summary>
    ''' Resets the data fields to empty text, no selection (-1) or the first combo item, and puts
    ''' back the same placeholder masks Mostrar uses for missing values, so a cleared form looks
    ''' like a record with those fields empty.
    ''' </summary>
    Private Sub Limpiar()
        txtLegajo.Text = ""
        txtNombre.Text = ""
        txtTipo_documento.SelectedIndex = -1
        txtNumero_documento.Text = ""
        txtNacimiento.Text = "__/__/____"
        txtSexo.SelectedIndex = -1
        txtNacionalidad.Text = ""
        ' Estado civil, titulo, tipo cuil and situacion go to item 0 rather than -1, so those
        ' combos still show a selected item after clearing.
        txtEstado_civil.SelectedIndex = 0
        txtTitulo.SelectedIndex = 0
        txtDomicilio.Text = ""
        txtLocalidad.Text = ""
        txtCP.Text = ""
        txtCuil.Text = "__-________-_"
        txtTipo_cuil.SelectedIndex = 0
        txtProvincia.Text = ""
        txtIngreso.Text = "__/__/____"
        txtEgreso.Text = "__/__/____"
        txtCondicion.SelectedIndex = -1
        txtAntiguedad_acumulada.Text = ""
        txtSituacion.SelectedIndex = 0
        txtFecha_situacion.Text = "__/__/____"
        txtResolucion_situacion.Text = ""
        txtArea.SelectedIndex = -1
        txtParticion.SelectedIndex = -1
        txtCodigo_categoria.Text = ""
        txtDescripcion_categoria.Text = ""
        txtFecha_categoria.Text = "__/__/____"
        txtResolucion_categoria.Text = ""
        txtFuncion.Text = ""
        txtCorte_control.Text = ""
        txtDEJOS_Codigo_funcion1.Text = ""
        txtDEJOS_Codigo_funcion2.Text = ""
        txtDejos_lugar_pago1.Text = ""
        txtDejos_lugar_pago2.Text = ""
        txtDejos_regjub.SelectedIndex = -1
        txtCr_sucursal.Text = ""
        txtCr_cuenta.Text = "_-___-__________-_"
        txtCr_cbu.Text = "___-____-_-_____________-_"
        txtCodigo_lista_cr.Text = ""
        txtDescripcion_lista_cr.Text = ""

        txtSICOSS_Codigo_situacion.Text = ""
        txtSICOSS_Codigo_condicion.Text = ""
        txtSICOSS_Codigo_siniestrado.Text = ""
        txtSICOSS_Codigo_actividad.Text = ""
        txtSICOSS_codigo_contratacion.Text = ""
        txtSICOSS_Localidad.Text = ""
        txtSICOSS_Codigo_os.Text = ""
        txtAdherentes_OS.Text = ""

        txtSICOSS_Trabajador_convencionado.SelectedIndex = -1
        txtSICOSS_Corresponde_reduccion.Checked = False
        chkSICOSS_scvo.Checked = False
        txtSICOSS_porc_td.Text = ""
        txtSICOSS_porc_aporte_adicional_ss.Text = ""
        chkSICOSS_Omitir_931.Checked = False
        txtSICOSS_Omitir_931_observaciones.Text = ""

        txtVigencia.Text = "____/__"
        txtComentarios_vigencia.Text = ""

    End Sub

    Private Sub cmdBorrar_Click(sender As System.Object, e As System.EventArgs) Handles cmdBorrar.Click

        ' The permission check comes first; when it fails the handler returns without showing a
        ' message of its own.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") Then
            Exit Sub
        End If

        ' Both checks use the number typed or shown in txtLegajo, not the legajo value Mostrar
        ' queried, so whatever is in the box is what gets deleted.
        If IsNumeric(txtLegajo.Text) = False Then
            MessageBox.Show("Debe seleccionar un legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) = False Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        '/////// CONTROLO SI NO TIENE RECIBOS LIQUIDADOS
        Using cn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' Any row in LIQUIDACIONES_RECIBOS for this number stops the handler before the
            ' confirmation is asked; Exit Sub inside the Using blocks still disposes the command
            ' and connection.
            Using cms = New SqlClient.SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS WHERE LEGAJO = @legajo", cn)
                cms.Parameters.AddWithValue("@legajo", Long.Parse(txtLegajo.Text))
                Dim cantidad As Long
                ' ExecuteScalar returns an Object that is implicitly converted to Long; COUNT(*)
                ' always returns one row, so the value is 0 or more.
                cantidad = cms.ExecuteScalar
                If cantidad > 0 Then
                    MessageBox.Show("Se han encotrado recibos de este legajo. No puede eliminarlo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End Using
        End Using


        ' The default button is No (Button2), so pressing Enter cancels; only an explicit Yes goes
        ' on to the delete.
        If MessageBox.Show("Al elimiar el registro, también eliminará la configuración de conceptos fijos relacionada al mismo. Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub


        Using cn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Dim cmt As SqlClient.SqlTransaction
            ' A separate connection opens a transaction that is handed to oLEGAJOS.DELETE; work
            ' done through it becomes permanent only at Commit.
            cmt = cn.BeginTransaction

            Try


                ' This deletes the record whose number is in txtLegajo, the same number the checks
                ' above used.
                oLEGAJOS.DELETE(cmt, Long.Parse(txtLegajo.Text))


                cmt.Commit()
                ' The form is cleared only after Commit succeeds, so on failure the record stays
                ' on screen.
                Me.Limpiar()
                MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                ' A failure inside Rollback is swallowed so that the original exception's message
                ' is the one shown.
                Try
                    cmt.Rollback()
                Catch exr As Exception
                End Try
                MessageBox.Show("Error mientras se intentaba eliminar el registro." & vbNewLine & vbNewLine & "DETALLE: " & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Using
    End Sub


    ''' <summary>
    ''' Selecting all text on focus lets the user type over the whole value; the other GotFocus
    ''' handlers below do the same for their own controls.
    ''' </summary>
    Private Sub txtCr_sucursal_GotFocus(sender As Object, e As EventArgs) Handles txtCr_sucursal.GotFocus
        txtCr_sucursal.SelectAll()
    End Sub

    Private Sub txtCr_sucursal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCr_sucursal.KeyPress
        ' Typed keys go to KeyPressed with the Entero mode; each handler here only chooses the
        ' mode for its control.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' On leaving the field a numeric branch is padded to three digits, so 7 becomes 007;
    ''' non-numeric text is left as typed.
    ''' </summary>
    Private Sub txtCr_sucursal_LostFocus(sender As Object, e As EventArgs) Handles txtCr_sucursal.LostFocus
        If IsNumeric(txtCr_sucursal.Text) Then
            txtCr_sucursal.Text = Format((Short.Parse(txtCr_sucursal.Text)), "000")
        End If
    End Sub


    Private Sub txtAntiguedad_acumulada_GotFocus(sender As Object, e As EventArgs) Handles txtAntiguedad_acumulada.GotFocus
        txtAntiguedad_acumulada.SelectAll()
    End Sub

    Private Sub txtNumero_documento_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_documento.GotFocus
        txtNumero_documento.SelectAll()
    End Sub

    Private Sub txtNacimiento_GotFocus(sender As Object, e As EventArgs) Handles txtNacimiento.GotFocus
        txtNacimiento.SelectAll()
    End Sub

    Private Sub txtNacionalidad_GotFocus(sender As Object, e As EventArgs) Handles txtNacionalidad.GotFocus
        txtNacionalidad.SelectAll()
    End Sub





    Private Sub txtDomicilio_GotFocus(sender As Object, e As EventArgs) Handles txtDomicilio.GotFocus
        txtDomicilio.SelectAll()
    End Sub


    Private Sub txtLocalidad_GotFocus(sender As Object, e As EventArgs) Handles txtLocalidad.GotFocus
        txtLocalidad.SelectAll()
    End Sub
    Private Sub txtCP_GotFocus(sender As Object, e As EventArgs) Handles txtCP.GotFocus
        txtCP.SelectAll()
    End Sub

    Private Sub txtCuil_GotFocus(sender As Object, e As EventArgs) Handles txtCuil.GotFocus
        txtCuil.SelectAll()
    End Sub

    Private Sub txtIngreso_GotFocus(sender As Object, e As EventArgs) Handles txtIngreso.GotFocus
        txtIngreso.SelectAll()
    End Sub

    Private Sub txtEgreso_GotFocus(sender As Object, e As EventArgs) Handles txtEgreso.GotFocus
        txtEgreso.SelectAll()
    End Sub


    Private Sub txtResolucion_situacion_GotFocus(sender As Object, e As EventArgs) Handles txtResolucion_situacion.GotFocus
        txtResolucion_situacion.SelectAll()
    End Sub


    Private Sub txtDEJOS_regjub_GotFocus(sender As Object, e As EventArgs) Handles txtDejos_regjub.GotFocus
        txtDejos_regjub.SelectAll()
    End Sub

    Private Sub txtCr_cbu_GotFocus(sender As Object, e As EventArgs) Handles txtCr_cbu.GotFocus
        txtCr_cbu.SelectAll()
    End Sub

    Private Sub txtCr_cuenta_GotFocus(sender As Object, e As EventArgs) Handles txtCr_cuenta.GotFocus
        txtCr_cuenta.SelectAll()
    End Sub

    Private Sub txtSICOSS_Codigo_actividad_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_Codigo_actividad.GotFocus
        txtSICOSS_Codigo_actividad.SelectAll()
    End Sub

    Private Sub txtSICOSS_Codigo_condicion_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_Codigo_condicion.GotFocus
        txtSICOSS_Codigo_condicion.SelectAll()
    End Sub

    Private Sub txtSICOSS_codigo_contratacion_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_codigo_contratacion.GotFocus
        txtSICOSS_codigo_contratacion.SelectAll()
    End Sub

    Private Sub txtSICOSS_Codigo_os_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_Codigo_os.GotFocus
        txtSICOSS_Codigo_os.SelectAll()
    End Sub

    Private Sub txtSICOSS_Codigo_siniestrado_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_Codigo_siniestrado.GotFocus
        txtSICOSS_Codigo_siniestrado.SelectAll()
    End Sub

    Private Sub txtSICOSS_Localidad_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_Localidad.GotFocus
        txtSICOSS_Localidad.SelectAll()
    End Sub

    Private Sub txtSICOSS_porc_td_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_porc_td.GotFocus
        txtSICOSS_porc_td.SelectAll()
    End Sub

    Private Sub txtLegajo_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtAntiguedad_acumulada_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAntiguedad_acumulada.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCP.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCr_cbu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCr_cbu.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCr_cuenta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCr_cuenta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCuil_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCuil.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDEJOS_regjub_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDejos_regjub.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDomicilio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDomicilio.KeyPress
        ' Free-text fields such as address, locality and nationality use the Mayusculas mode
        ' instead of Entero.
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtEgreso_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEgreso.KeyPress
        ' Date fields such as nacimiento, ingreso, egreso and fecha situacion use the same Entero
        ' mode as plain numbers.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_situacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_situacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtIngreso_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIngreso.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLocalidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLocalidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNacimiento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNacimiento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNacionalidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNacionalidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNumero_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtResolucion_situacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtResolucion_situacion.KeyPress
        ' Resolution text and the combo and check box handlers below use the Otros mode.
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSICOSS_Codigo_actividad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Codigo_actividad.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSICOSS_Codigo_condicion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Codigo_condicion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSICOSS_codigo_contratacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_codigo_contratacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSICOSS_Codigo_os_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Codigo_os.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSICOSS_Codigo_siniestrado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Codigo_siniestrado.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSICOSS_Localidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Localidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtSICOSS_porc_td_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_porc_td.KeyPress
        ' The two percentage fields are the only ones here that use the Dec mode.
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub


    Private Sub txtCondicion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCondicion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSituacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSituacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTipo_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTitulo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTitulo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSexo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSexo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtEstado_civil_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEstado_civil.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSICOSS_Trabajador_convencionado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Trabajador_convencionado.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSICOSS_Corresponde_reduccion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Corresponde_reduccion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub chkSICOSS_scvo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkSICOSS_scvo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSicoss_porc_adicional_ss_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_porc_aporte_adicional_ss.GotFocus
        txtSICOSS_porc_aporte_adicional_ss.SelectAll()
    End Sub

    Private Sub txtSicoss_porc_adicional_ss_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_porc_aporte_adicional_ss.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtVigencia_GotFocus(sender As Object, e As EventArgs) Handles txtVigencia.GotFocus
        txtVigencia.SelectAll()
    End Sub

    Private Sub txtVigencia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVigencia.KeyPress
        ' Vigencia uses Entero like the other masked fields, so its mask is filled by typing
        ' digits.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtComentarios_vigencia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios_vigencia.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub


    ''' <summary>
    ''' Opens the family form for the record on screen, after the same numeric and existence checks
    ''' the delete handler makes.
    ''' </summary>
    Private Sub FamiliaresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FamiliaresToolStripMenuItem.Click
        If IsNumeric(txtLegajo.Text) = False Then
            MessageBox.Show("Debe seleccionar un legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) = False Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The number is set on the default instance before ShowDialog, so it is already in place
        ' when the dialog appears.
        My.Forms.frmPersonalLegajosFamiliares1.legajo = Long.Parse(txtLegajo.Text)
        My.Forms.frmPersonalLegajosFamiliares1.ShowDialog()
        ' Disposing the default instance makes the next My.Forms access create a new form, so
        ' nothing carries over between openings.
        My.Forms.frmPersonalLegajosFamiliares1.Dispose()
    End Sub

End Class
