' Loads one personnel record from the LEGAJOS table into this form, clears the form, switches it
' between view and edit mode, deletes the record, and wires per-control focus and keystroke
' handlers. Mostrar reads the row keyed by the shared LEGAJO value. It formats dates, CUIL,
' account and CBU into underscore masks and fills description boxes through the lookup objects
' (oAREAS, oCATEGORIAS and the others). cmdBorrar_Click reads the same LEGAJO and deletes inside a
' transaction, then sets LEGAJO to 0 and calls Limpiar, whose placeholder masks match the ones
' Mostrar writes for empty values. Habilitado is the single switch for edit mode and decides which
' of Panel1 and Panel2 is shown.
Imports BrimeLin
Imports QuaneVan
Imports System.IO

Partial Public Class frmPersonalLegajos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets Enabled on every editable control to the same flag, then shows Panel1 when editing is
    ''' off and Panel2 when it is on, so exactly one panel is visible. The read-only description
    ''' boxes (txtDescripcion_categoria, txtDEJOS_Descripcion_funcion and the like),
    ''' txtSICOSS_Codigo_situacion and lbxGrupos are not touched and keep whatever state they
    ''' already had.
    ''' </summary>
    Private Sub Habilitado(ByVal habilitar As Boolean)
        Me.txtLegajo.Enabled = habilitar
        Me.txtNombre.Enabled = habilitar
        Me.txtTipo_documento.Enabled = habilitar
        Me.txtNumero_documento.Enabled = habilitar
        Me.txtNacimiento.Enabled = habilitar
        Me.txtSexo.Enabled = habilitar
        Me.txtNacionalidad.Enabled = habilitar
        Me.txtEstado_civil.Enabled = habilitar
        Me.txtTitulo.Enabled = habilitar
        Me.txtDomicilio.Enabled = habilitar
        Me.txtLocalidad.Enabled = habilitar
        Me.txtCP.Enabled = habilitar
        Me.txtCuil.Enabled = habilitar
        Me.txtTipo_cuil.Enabled = habilitar
        Me.txtProvincia.Enabled = habilitar
        Me.txtIngreso.Enabled = habilitar
        Me.txtEgreso.Enabled = habilitar
        Me.txtCodigo_situacion.Enabled = habilitar
        Me.txtFecha_situacion.Enabled = habilitar
        Me.txtResolucion_situacion.Enabled = habilitar
        Me.txtCodigo_categoria.Enabled = habilitar
        Me.txtFecha_categoria.Enabled = habilitar
        Me.txtResolucion_categoria.Enabled = habilitar
        Me.cmdBuscarCategoria.Enabled = habilitar
        Me.txtCondicion.Enabled = habilitar
        Me.txtFuncion.Enabled = habilitar
        Me.txtArea.Enabled = habilitar
        Me.txtParticion.Enabled = habilitar
        Me.txtAntiguedad_acumulada.Enabled = habilitar
        Me.txtDejos_regjub.Enabled = habilitar
        Me.txtCr_sucursal.Enabled = habilitar
        Me.txtCr_cuenta.Enabled = habilitar
        Me.txtCr_cbu.Enabled = habilitar
        Me.txtCodigo_lista_cr.Enabled = habilitar
        Me.cmdBuscarLista_cr.Enabled = habilitar
        Me.txtObservaciones.Enabled = habilitar
        Me.txtCorte_control.Enabled = habilitar
        Me.txtDEJOS_Codigo_funcion.Enabled = habilitar
        Me.cmdBuscarFuncionDejos.Enabled = habilitar
        Me.txtDejos_codigo_lugar_pago.Enabled = habilitar
        Me.cmdBuscarLugarPagoDejos.Enabled = habilitar
        Me.txtSICOSS_Codigo_condicion.Enabled = habilitar
        Me.txtSICOSS_Codigo_siniestrado.Enabled = habilitar
        Me.txtSICOSS_Codigo_actividad.Enabled = habilitar
        Me.txtSICOSS_codigo_contratacion.Enabled = habilitar
        Me.txtSICOSS_Localidad.Enabled = habilitar
        Me.txtSICOSS_Codigo_os.Enabled = habilitar
        Me.txtAdherentes_OS.Enabled = habilitar
        Me.txtSICOSS_Trabajador_convencionado.Enabled = habilitar
        Me.txtSICOSS_Corresponde_reduccion.Enabled = habilitar
        Me.chkSICOSS_scvo.Enabled = habilitar
        Me.txtSICOSS_porc_td.Enabled = habilitar
        Me.txtSICOSS_porc_aporte_adicional_ss.Enabled = habilitar
        Me.chkSICOSS_Omitir_931.Enabled = habilitar
        Me.txtSICOSS_Omitir_931_observaciones.Enabled = habilitar
        Me.txtSICOSS_Forma_pago.Enabled = habilitar
        Me.txtVigencia.Enabled = habilitar
        Me.txtComentarios_vigencia.Enabled = habilitar
        Me.txtLeyenda_recibos.Enabled = habilitar
        Me.txtEmail.Enabled = habilitar
        Me.Panel1.Visible = Not habilitar
        Me.Panel2.Visible = habilitar
    End Sub
    ''' <summary>
    ''' Fills every control from the LEGAJOS row whose key equals LEGAJO, using a parameterized
    ''' query on a connection that is opened and disposed here. Values are written straight into the
    ''' controls in order. If any step throws, the catch below shows the message, and the controls
    ''' set before the failure keep the new record's values while later ones still show the previous
    ''' record.
    ''' </summary>
    Private Sub Mostrar()

        Me.Cursor = Cursors.WaitCursor
        Try
            Using oSQLConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
                oSQLConnection.Open()
                Using oSQLCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT * FROM LEGAJOS WHERE LEGAJO = @LEGAJO", oSQLConnection)
                    oSQLCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                    oSQLCommand.CommandTimeout = 120
                    Using oSQLDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(oSQLCommand)
                        Dim oDataTable As DataTable = New DataTable
                        oSQLDataAdapter.Fill(oDataTable)
                        ' Only the first row is read. When no row matches, Rows(0) raises an index
                        ' error, which lands in the catch and appears as a message box instead of
                        ' clearing the form.
                        With oDataTable.Rows(0)
                            Me.txtLegajo.Text = .Item("legajo").ToString
                            Me.txtNombre.Text = .Item("nombre").ToString
                            Me.txtTipo_documento.Text = .Item("tipo_documento").ToString
                            Me.txtNumero_documento.Text = .Item("numero_documento").ToString
                            ' Testing the string form lets a DBNull pass safely, because
                            ' DBNull.ToString gives an empty string that IsDate rejects, and the
                            ' empty date mask is shown instead.
                            If IsDate(.Item("nacimiento").ToString) Then
                                Me.txtNacimiento.Text = Format(.Item("nacimiento"), "dd/MM/yyyy")
                            Else
                                Me.txtNacimiento.Text = "__/__/____"
                            End If
                            Me.txtSexo.Text = .Item("sexo").ToString
                            Me.txtNacionalidad.Text = .Item("nacionalidad").ToString
                            Me.txtEstado_civil.Text = .Item("estado_civil").ToString
                            Me.txtTitulo.Text = .Item("titulo").ToString
                            Me.txtDomicilio.Text = .Item("domicilio").ToString
                            Me.txtLocalidad.Text = .Item("localidad").ToString
                            Me.txtCP.Text = .Item("cp").ToString
                            Me.txtProvincia.Text = .Item("provincia").ToString
                            If .Item("cuil").ToString <> "" Then
                                ' Splits the stored 11-digit CUIL into 2-8-1 groups with 1-based
                                ' Mid. For example "20123456789" becomes "20" & "-" & "12345678" &
                                ' "-" & "9", which gives "20-12345678-9". A shorter value yields
                                ' shorter or empty groups, since Mid returns an empty string past
                                ' the end, rather than throwing.
                                Me.txtCuil.Text = Mid(.Item("cuil").ToString, 1, 2) & "-" & Mid(.Item("cuil").ToString, 3, 8) & "-" & Strings.Right(.Item("cuil").ToString, 1)
                            Else
                                Me.txtCuil.Text = "__-________-_"
                            End If
                            ' The text is matched exactly: "CUIL" selects item 1 and "CUIT"
                            ' selects item 2. Null, empty or any other text falls to item 0, the
                            ' same index Limpiar resets to.
                            If .Item("tipo_cuil").ToString = "CUIL" Then
                                Me.txtTipo_cuil.SelectedIndex = 1
                            ElseIf .Item("tipo_cuil").ToString = "CUIT" Then
                                Me.txtTipo_cuil.SelectedIndex = 2
                            Else
                                Me.txtTipo_cuil.SelectedIndex = 0
                            End If
                            ' Like the other dates, a null or non-date ingreso shows the empty
                            ' mask.
                            If IsDate(.Item("ingreso").ToString) Then
                                Me.txtIngreso.Text = Format(CDate(.Item("ingreso").ToString), "dd/MM/yyyy")
                            Else
                                Me.txtIngreso.Text = "__/__/____"
                            End If
                            If IsDate(.Item("egreso").ToString) Then
                                Me.txtEgreso.Text = Format(CDate(.Item("egreso")), "dd/MM/yyyy")
                            Else
                                Me.txtEgreso.Text = "__/__/____"
                            End If
                            ' Assigning SelectedValue finds the item by the combo's ValueMember,
                            ' so the combo has to be bound to its list with a ValueMember before
                            ' Mostrar runs.
                            Me.txtCondicion.SelectedValue = .Item("condicion")
                            Me.txtAntiguedad_acumulada.Text = .Item("antiguedad_acumulada").ToString
                            Me.txtCodigo_situacion.SelectedValue = .Item("codigo_situacion")
                            If IsDate(.Item("fecha_situacion").ToString) Then
                                Me.txtFecha_situacion.Text = Format(CDate(.Item("fecha_situacion").ToString), "dd/MM/yyyy")
                            Else
                                Me.txtFecha_situacion.Text = "__/__/____"
                            End If
                            Me.txtResolucion_situacion.Text = .Item("resolucion_situacion").ToString
                            Me.txtFuncion.Text = .Item("FUNCION").ToString
                            ' Pads the area code with two spaces and keeps the first two
                            ' characters, so the code column is always two wide. For example "7"
                            ' becomes "7 " and the box shows "7  - " plus the description, while a
                            ' code of "123" would be cut to "12".
                            Me.txtArea.Text = Strings.Left(.Item("codigo_area").ToString & Space(2), 2) & " - " & oAREAS.SELECT_DESCRIPCION(.Item("codigo_area"))
                            ' The partition number is formatted with two digits, so 3 shows as
                            ' "03". Its description is looked up by area and partition together,
                            ' because a partition code alone is not passed to the lookup.
                            Me.txtParticion.Text = Format(.Item("codigo_particion"), "00") & " - " & oAREAS_PARTICIONES.SELECT_DESCRIPCION(.Item("codigo_area"), .Item("codigo_particion"))
                            Me.txtCodigo_categoria.Text = .Item("codigo_categoria").ToString
                            Me.txtDescripcion_categoria.Text = oCATEGORIAS.SELECT_DESCRIPCION(.Item("codigo_categoria"))
                            ' Unlike the other dates, this one checks only for DBNull and formats
                            ' any non-null value directly, without an IsDate test.
                            If Not IsDBNull(.Item("fecha_categoria")) Then
                                Me.txtFecha_categoria.Text = Format(.Item("fecha_categoria"), "dd/MM/yyyy")
                            Else
                                Me.txtFecha_categoria.Text = "__/__/____"
                            End If
                            Me.txtResolucion_categoria.Text = .Item("resolucion_categoria").ToString
                            Me.txtAdherentes_OS.Text = .Item("adherentes_os").ToString
                            Me.txtObservaciones.Text = .Item("comentarios").ToString
                            Me.txtCr_sucursal.Text = .Item("cr_sucursal").ToString
                            ' Lays out a 15-character account value as 1-3-10-1. For example
                            ' "123456789012345" gives Mid(1,1)="1", Mid(2,3)="234",
                            ' Mid(5,10)="5678901234" and Mid(15,1)="5", which shows as
                            ' "1-234-5678901234-5".
                            If .Item("cr_cuenta").ToString <> "" Then
                                Dim Temp = .Item("cr_cuenta").ToString
                                Me.txtCr_cuenta.Text = Mid(Temp, 1, 1) & "-" & Mid(Temp, 2, 3) & "-" & Mid(Temp, 5, 10) & "-" & Mid(Temp, 15, 1)
                            Else
                                Me.txtCr_cuenta.Text = "_-___-__________-_"
                            End If
                            ' Lays out the 22-digit CBU as 3-4-1-13-1. For example
                            ' "0123456789012345678901" becomes "012-3456-7-8901234567890-1".
                            ' Positions 9 to 21 form the long block and position 22 is the last
                            ' digit.
                            If .Item("cr_cbu").ToString <> "" Then
                                Dim Temp = .Item("cr_cbu").ToString
                                Me.txtCr_cbu.Text = Mid(Temp, 1, 3) & "-" & Mid(Temp, 4, 4) & "-" & Mid(Temp, 8, 1) & "-" & Mid(Temp, 9, 13) & "-" & Mid(Temp, 22, 1)
                            Else
                                Me.txtCr_cbu.Text = "___-____-_-_____________-_"
                            End If
                            Me.txtCodigo_lista_cr.Text = .Item("codigo_lista_cr").ToString
                            Me.txtDescripcion_lista_cr.Text = oLISTAS_CR.SELECT_DESCRIPCION(.Item("codigo_lista_cr"))
                            ' Each entry in lbxGrupos is checked or unchecked explicitly so no
                            ' tick is left over from the previously shown record. The list must
                            ' already hold its items, and the record number is parsed from
                            ' txtLegajo, which was set a few lines above. The loop makes one
                            ' EXISTE_GRUPOS call per list item.
                            For i = 0 To Me.lbxGrupos.Items.Count - 1
                                If oLEGAJOS_GRUPOS.EXISTE_GRUPOS(Long.Parse(Me.txtLegajo.Text), Me.lbxGrupos.Items(i).ToString) Then
                                    Me.lbxGrupos.SetItemChecked(i, True)
                                Else
                                    Me.lbxGrupos.SetItemChecked(i, False)
                                End If
                            Next
                            ' A stored 1 selects item 0 and any other number selects item 1. CInt
                            ' of a null column throws, which stops the load here and sends it to
                            ' the catch.
                            If CInt(.Item("dejos_regjub")) = 1 Then
                                Me.txtDejos_regjub.SelectedIndex = 0
                            Else
                                Me.txtDejos_regjub.SelectedIndex = 1
                            End If
                            Me.txtDEJOS_Codigo_funcion.Text = .Item("dejos_codigo_funcion").ToString
                            Me.txtDEJOS_Descripcion_funcion.Text = oTABLAS_DEJOS.DESCRIPCION(.Item("dejos_codigo_funcion"))
                            Me.txtDejos_codigo_lugar_pago.Text = .Item("dejos_numero_lugar_pago").ToString
                            Me.txtDejos_descripcion_lugar_pago.Text = oDEJOS_LUGARES_PAGO.SELECT_DESCRIPCION(.Item("dejos_numero_lugar_pago"))
                            Me.txtSICOSS_Codigo_situacion.Text = .Item("sicoss_codigo_situacion").ToString
                            Me.txtSICOSS_Codigo_condicion.Text = .Item("sicoss_codigo_condicion").ToString
                            Me.txtSICOSS_Codigo_siniestrado.Text = .Item("sicoss_codigo_siniestrado").ToString
                            Me.txtSICOSS_Codigo_actividad.Text = .Item("sicoss_codigo_actividad").ToString
                            Me.txtSICOSS_codigo_contratacion.Text = .Item("sicoss_codigo_contratacion").ToString
                            Me.txtSICOSS_Localidad.Text = .Item("sicoss_localidad").ToString
                            Me.txtSICOSS_Codigo_os.Text = .Item("sicoss_codigo_os").ToString
                            ' These columns go to SelectedIndex and Checked through implicit
                            ' conversion, so they need non-null values of a compatible type. A
                            ' null raises an exception and ends the load at that field.
                            Me.txtSICOSS_Trabajador_convencionado.SelectedIndex = .Item("sicoss_trabajador_convencionado")
                            Me.txtSICOSS_Corresponde_reduccion.Checked = .Item("sicoss_corresponde_reduccion")
                            Me.chkSICOSS_scvo.Checked = .Item("sicoss_scvo")
                            Me.txtSICOSS_porc_td.Text = .Item("sicoss_porc_td").ToString
                            Me.txtSICOSS_porc_aporte_adicional_ss.Text = .Item("sicoss_porc_aporte_adicional_ss").ToString
                            Me.chkSICOSS_Omitir_931.Checked = .Item("sicoss_omitir_931")
                            Me.txtSICOSS_Omitir_931_observaciones.Text = .Item("sicoss_omitir_931_observaciones").ToString
                            ' A null payment form falls back to item 0, the same default Limpiar
                            ' uses. Otherwise the stored number is used directly as the list
                            ' index.
                            If .Item("SICOSS_FORMA_PAGO") IsNot System.DBNull.Value Then
                                Me.txtSICOSS_Forma_pago.SelectedIndex = .Item("SICOSS_FORMA_PAGO")
                            Else
                                Me.txtSICOSS_Forma_pago.SelectedIndex = 0
                            End If

                            ' Vigencia is shown as stored; only an empty or null value gets the
                            ' "____/__" mask.
                            If .Item("vigencia").ToString <> "" Then
                                Me.txtVigencia.Text = .Item("vigencia").ToString
                            Else
                                Me.txtVigencia.Text = "____/__"
                            End If

                            Me.txtComentarios_vigencia.Text = .Item("comentarios_vigencia").ToString

                            Me.txtLeyenda_recibos.Text = .Item("leyenda_recibo").ToString

                            ' The photo bytes are wrapped in a MemoryStream and decoded into a
                            ' Bitmap. The stream is not closed here, because a GDI+ Bitmap built
                            ' from a stream needs that stream for as long as the image is in use.
                            If Not IsDBNull(.Item("foto")) Then
                                Dim bytes() As Byte = .Item("foto")
                                Dim ms As New System.IO.MemoryStream(bytes)
                                Dim bm As New System.Drawing.Bitmap(ms)
                                picFoto.Image = bm
                            Else
                                picFoto.Image = Nothing
                            End If

                            Me.txtEmail.Text = .Item("EMAIL").ToString

                        End With
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' Any failure, including a missing row, a null in a converted column or a lookup
            ' error, is shown as a plain message and nothing is rethrown.
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Restoring the cursor after the Try block resets it whether the load succeeded or failed.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Returns every field to its empty state: text boxes to "", masked fields to the same
    ''' underscore patterns Mostrar uses for nulls, and photo to Nothing. Most combos go to -1 (no
    ''' selection), but Estado_civil, Titulo, Tipo_cuil and SICOSS_Forma_pago go to item 0.
    ''' lbxGrupos checks and LEGAJO itself are left unchanged, so callers reset LEGAJO separately,
    ''' as cmdBorrar_Click does.
    ''' </summary>
    Private Sub Limpiar()
        Me.txtLegajo.Text = ""
        Me.txtNombre.Text = ""
        Me.txtTipo_documento.SelectedIndex = -1
        Me.txtNumero_documento.Text = ""
        Me.txtNacimiento.Text = "__/__/____"
        Me.txtSexo.SelectedIndex = -1
        Me.txtNacionalidad.Text = ""
        Me.txtEstado_civil.SelectedIndex = 0
        Me.txtTitulo.SelectedIndex = 0
        Me.txtDomicilio.Text = ""
        Me.txtLocalidad.Text = ""
        Me.txtCP.Text = ""
        Me.txtCuil.Text = "__-________-_"
        Me.txtTipo_cuil.SelectedIndex = 0
        Me.txtProvincia.Text = ""
        Me.txtIngreso.Text = "__/__/____"
        Me.txtEgreso.Text = "__/__/____"
        Me.txtCondicion.SelectedIndex = -1
        Me.txtAntiguedad_acumulada.Text = ""
        Me.txtCodigo_situacion.SelectedIndex = -1
        Me.txtFecha_situacion.Text = "__/__/____"
        Me.txtResolucion_situacion.Text = ""
        Me.txtArea.SelectedIndex = -1
        Me.txtParticion.SelectedIndex = -1
        Me.txtCodigo_categoria.Text = ""
        Me.txtDescripcion_categoria.Text = ""
        Me.txtFecha_categoria.Text = "__/__/____"
        Me.txtResolucion_categoria.Text = ""
        Me.txtFuncion.Text = ""
        Me.txtCorte_control.Text = ""
        Me.txtDEJOS_Codigo_funcion.Text = ""
        Me.txtDEJOS_Descripcion_funcion.Text = ""
        Me.txtDejos_codigo_lugar_pago.Text = ""
        Me.txtDejos_descripcion_lugar_pago.Text = ""
        Me.txtDejos_regjub.SelectedIndex = -1
        Me.txtCr_sucursal.Text = ""
        Me.txtCr_cuenta.Text = "_-___-__________-_"
        Me.txtCr_cbu.Text = "___-____-_-_____________-_"
        Me.txtCodigo_lista_cr.Text = ""
        Me.txtDescripcion_lista_cr.Text = ""
        Me.txtSICOSS_Codigo_situacion.Text = ""
        Me.txtSICOSS_Codigo_condicion.Text = ""
        Me.txtSICOSS_Codigo_siniestrado.Text = ""
        Me.txtSICOSS_Codigo_actividad.Text = ""
        Me.txtSICOSS_codigo_contratacion.Text = ""
        Me.txtSICOSS_Localidad.Text = ""
        Me.txtSICOSS_Codigo_os.Text = ""
        Me.txtAdherentes_OS.Text = ""
        Me.txtSICOSS_Trabajador_convencionado.SelectedIndex = -1
        Me.txtSICOSS_Corresponde_reduccion.Checked = False
        Me.chkSICOSS_scvo.Checked = False
        Me.txtSICOSS_porc_td.Text = ""
        Me.txtSICOSS_porc_aporte_adicional_ss.Text = ""
        Me.chkSICOSS_Omitir_931.Checked = False
        Me.txtSICOSS_Omitir_931_observaciones.Text = ""
        Me.txtSICOSS_Forma_pago.SelectedIndex = 0
        Me.txtVigencia.Text = "____/__"
        Me.txtComentarios_vigencia.Text = ""
        Me.txtLeyenda_recibos.Text = ""
        Me.txtEmail.Text = ""
        Me.picFoto.Image = Nothing
    End Sub
    ''' <summary>
    ''' Deletion runs a fixed chain: delete permission, then a selected record (LEGAJO not 0), then
    ''' no payroll receipts for it, then the user's confirmation, and finally the delete in a
    ''' transaction. Each guard exits before any change is made.
    ''' </summary>
    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click

        ' A user without delete permission gets no message at all; the click simply does nothing.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "LEGAJOS") Then

            ' LEGAJO is 0 when nothing is loaded, including right after a successful delete, which
            ' resets it.
            If LEGAJO = 0 Then
                MessageBox.Show("No ha seleccionado el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Using oSQLConnection2 As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
                oSQLConnection2.Open()

                Using oSQLCommand As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS WHERE LEGAJO = @LEGAJO", oSQLConnection2)
                    oSQLCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                    ' COUNT(*) comes back from ExecuteScalar as an Object and is converted
                    ' implicitly to Int64. Any count above zero blocks the delete, and the Using
                    ' blocks close this first connection on the early exit.
                    Dim existen_recibos As Int64 = oSQLCommand.ExecuteScalar

                    If existen_recibos > 0 Then
                        MessageBox.Show("Se han encotrado recibos de este legajo. No puede eliminarlo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End Using
            End Using
            ' Button2 (No) is the default so Enter does not delete by accident. With YesNo
            ' buttons, any result other than No can only be Yes.
            If MessageBox.Show("Al elimiar el registro, también eliminará la configuración de conceptos fijos relacionada al mismo. Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                Using oSQLConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
                    oSQLConnection.Open()
                    ' The transaction is handed to oLEGAJOS.DELETE so the work it does can be
                    ' committed or rolled back as one unit on this connection.
                    Dim oSQLTransaction As SqlClient.SqlTransaction = oSQLConnection.BeginTransaction
                    Try
                        oLEGAJOS.DELETE(oSQLTransaction, LEGAJO)
                        oSQLTransaction.Commit()
                        ' Resetting LEGAJO before clearing means a second click hits the "not
                        ' selected" guard instead of trying the same delete again.
                        LEGAJO = 0
                        Call Limpiar()
                        oSQLConnection.Close()
                        MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        ' Rollback can itself throw when the connection is gone. Catching that
                        ' separately keeps the original error as the one reported to the user.
                        Try
                            oSQLTransaction.Rollback()
                        Catch ex2 As Exception
                            'POR SI SE CAE LA CONEXION 
                        End Try
                        MessageBox.Show("Error mientras se intentaba eliminar el registro." & vbNewLine & vbNewLine & "DETALLE: " & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End Using
            End If
        End If

    End Sub
    ''' <summary>
    ''' Selecting all text on focus lets the user overwrite the whole value by typing; the other
    ''' GotFocus handlers below do the same for their own boxes.
    ''' </summary>
    Private Sub txtCr_sucursal_GotFocus(sender As Object, e As EventArgs) Handles txtCr_sucursal.GotFocus
        Me.txtCr_sucursal.SelectAll()

    End Sub
    ''' <summary>
    ''' Hands the keystroke and the Entero mode to the shared KeyPressed helper. The same mode is
    ''' used for the other number boxes and for the date boxes.
    ''' </summary>
    Private Sub txtCr_sucursal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCr_sucursal.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    ''' <summary>
    ''' On leaving the box, a numeric branch is reformatted to three digits, so "7" becomes "007"
    ''' and "45" becomes "045". Non-numeric text is left as typed.
    ''' </summary>
    Private Sub txtCr_sucursal_LostFocus(sender As Object, e As EventArgs) Handles txtCr_sucursal.LostFocus
        If IsNumeric(txtCr_sucursal.Text) Then
            txtCr_sucursal.Text = Format(Short.Parse(txtCr_sucursal.Text), "000")
        End If
    End Sub

    Private Sub txtAntiguedad_acumulada_GotFocus(sender As Object, e As EventArgs) Handles txtAntiguedad_acumulada.GotFocus
        Me.txtAntiguedad_acumulada.SelectAll()
    End Sub

    Private Sub txtNumero_documento_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_documento.GotFocus
        Me.txtNumero_documento.SelectAll()
    End Sub

    Private Sub txtNacimiento_GotFocus(sender As Object, e As EventArgs) Handles txtNacimiento.GotFocus
        Me.txtNacimiento.SelectAll()
    End Sub

    Private Sub txtNacionalidad_GotFocus(sender As Object, e As EventArgs) Handles txtNacionalidad.GotFocus
        Me.txtNacionalidad.SelectAll()
    End Sub

    Private Sub txtDomicilio_GotFocus(sender As Object, e As EventArgs) Handles txtDomicilio.GotFocus

        Me.txtDomicilio.SelectAll()
    End Sub

    Private Sub txtLocalidad_GotFocus(sender As Object, e As EventArgs) Handles txtLocalidad.GotFocus
        Me.txtLocalidad.SelectAll()
    End Sub

    Private Sub txtCP_GotFocus(sender As Object, e As EventArgs) Handles txtCP.GotFocus
        Me.txtCP.SelectAll()
    End Sub

    Private Sub txtCuil_GotFocus(sender As Object, e As EventArgs) Handles txtCuil.GotFocus
        Me.txtCuil.SelectAll()
    End Sub

    Private Sub txtIngreso_GotFocus(sender As Object, e As EventArgs) Handles txtIngreso.GotFocus
        Me.txtIngreso.SelectAll()
    End Sub

    Private Sub txtEgreso_GotFocus(sender As Object, e As EventArgs) Handles txtEgreso.GotFocus
        Me.txtEgreso.SelectAll()
    End Sub

    Private Sub txtResolucion_situacion_GotFocus(sender As Object, e As EventArgs) Handles txtResolucion_situacion.GotFocus
        Me.txtResolucion_situacion.SelectAll()
    End Sub

    ''' <summary>
    ''' txtDejos_regjub is filled through SelectedIndex in Mostrar, and SelectAll here selects its
    ''' editable text in the same way as for the text boxes.
    ''' </summary>
    Private Sub txtDEJOS_regjub_GotFocus(sender As Object, e As EventArgs) Handles txtDejos_regjub.GotFocus
        Me.txtDejos_regjub.SelectAll()
    End Sub

    Private Sub txtCr_cbu_GotFocus(sender As Object, e As EventArgs) Handles txtCr_cbu.GotFocus
        Me.txtCr_cbu.SelectAll()
    End Sub

    Private Sub txtCr_cuenta_GotFocus(sender As Object, e As EventArgs) Handles txtCr_cuenta.GotFocus
        Me.txtCr_cuenta.SelectAll()
    End Sub

    Private Sub txtSICOSS_Codigo_actividad_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_Codigo_actividad.GotFocus
        Me.txtSICOSS_Codigo_actividad.SelectAll()
    End Sub

    Private Sub txtSICOSS_Codigo_condicion_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_Codigo_condicion.GotFocus
        Me.txtSICOSS_Codigo_condicion.SelectAll()
    End Sub

    Private Sub txtSICOSS_codigo_contratacion_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_codigo_contratacion.GotFocus
        Me.txtSICOSS_codigo_contratacion.SelectAll()
    End Sub

    Private Sub txtSICOSS_Codigo_os_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_Codigo_os.GotFocus
        Me.txtSICOSS_Codigo_os.SelectAll()
    End Sub

    Private Sub txtSICOSS_Codigo_siniestrado_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_Codigo_siniestrado.GotFocus
        Me.txtSICOSS_Codigo_siniestrado.SelectAll()
    End Sub

    Private Sub txtSICOSS_Localidad_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_Localidad.GotFocus
        Me.txtSICOSS_Localidad.SelectAll()
    End Sub

    Private Sub txtSICOSS_porc_td_GotFocus(sender As Object, e As EventArgs) Handles txtSICOSS_porc_td.GotFocus
        Me.txtSICOSS_porc_td.SelectAll()
    End Sub

    Private Sub txtLegajo_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo.GotFocus
        Me.txtLegajo.SelectAll()
    End Sub

    ''' <summary>
    ''' Accumulated seniority is the only field here passed to KeyPressed with the Dec mode instead
    ''' of Entero.
    ''' </summary>
    Private Sub txtAntiguedad_acumulada_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAntiguedad_acumulada.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)

    End Sub

    Private Sub txtCP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCP.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtCr_cbu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCr_cbu.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtCr_cuenta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCr_cuenta.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtCuil_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCuil.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtDEJOS_regjub_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDejos_regjub.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Address, locality and nationality are the fields passed to KeyPressed with the Mayusculas
    ''' mode.
    ''' </summary>
    Private Sub txtDomicilio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDomicilio.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Mayusculas)

    End Sub

    ''' <summary>
    ''' The exit, situation, entry and birth date boxes share the Entero mode with the plain number
    ''' boxes.
    ''' </summary>
    Private Sub txtEgreso_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEgreso.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtFecha_situacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_situacion.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtIngreso_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIngreso.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLocalidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLocalidad.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNacimiento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNacimiento.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNacionalidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNacionalidad.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNumero_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Resolution text is the only field here passed to KeyPressed with the Otros mode.
    ''' </summary>
    Private Sub txtResolucion_situacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtResolucion_situacion.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSICOSS_Codigo_actividad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Codigo_actividad.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSICOSS_Codigo_condicion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Codigo_condicion.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSICOSS_codigo_contratacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_codigo_contratacion.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSICOSS_Codigo_os_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Codigo_os.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtSICOSS_Codigo_siniestrado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Codigo_siniestrado.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

End Class
