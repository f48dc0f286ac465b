' Event handlers for one part of the LEGAJO form: per-field keystroke filtering and
' select-on-focus, description lookups when a code box loses focus, and three database workflows
' (preparing a new record with defaults, sending the current record to history, and rectifying its
' current category). The workflows share the form-level LEGAJO value, where 0 means no record is
' loaded. cmdNuevo sets it to 0, a successful deactivation resets it to 0, and every menu action
' refuses to run while it is 0. Modal child forms receive the record number through their legajo
' property. They report back through cancelado and their own controls, which must be read before
' the form is disposed. Writes that touch several tables share one SqlTransaction, so they commit
' or roll back together.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan
Imports Melrilia_Tipos_SM

Partial Public Class frmPersonalLegajos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each KeyPress handler in this file only forwards the event to the shared KeyPressed routine.
    ''' The only per-field difference is the KeyPressedEnum value passed, so a field's input rule is
    ''' changed by changing that value.
    ''' </summary>
    Private Sub txtSICOSS_Localidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Localidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtSICOSS_porc_td_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_porc_td.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtCondicion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCondicion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets typing replace the existing value instead of
    ''' appending to it. The other GotFocus handlers below follow the same pattern.
    ''' </summary>
    Private Sub txtCodigo_situacion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_situacion.GotFocus
        txtCodigo_situacion.SelectAll()
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, binds this to txtCodigo_situacion.
    ''' </summary>
    Private Sub txtSituacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_situacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTipo_documento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTitulo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTitulo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSexo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSexo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
    Private Sub txtEstado_civil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEstado_civil.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSICOSS_Trabajador_convencionado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSICOSS_Trabajador_convencionado.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSICOSS_Corresponde_reduccion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSICOSS_Corresponde_reduccion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub chkSICOSS_scvo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkSICOSS_scvo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' A user without the add permission for SUELDOS/PERSONAL/LEGAJOS leaves the form untouched.
    ''' </summary>
    Private Sub cmdNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(BrimeLin.USUARIO, "SUELDOS", "PERSONAL", "LEGAJOS") = False Then Exit Sub

        ' LEGAJO = 0 marks the form as holding a new, unsaved record. Limpiar must run before the
        ' defaults below, or it would wipe them.
        LEGAJO = 0
        Limpiar()

        ' The proposed number from NUEVO_LEGAJO is filled in only when auto-numbering is switched
        ' on in the parameters. Otherwise txtLegajo stays as Limpiar left it, for the user to
        ' type.
        If SELECT_PARAMETROS_AUTONUMERA_LEGAJOS() = True Then
            txtLegajo.Text = oLEGAJOS.NUEVO_LEGAJO
        End If

        Habilitado(True)

        tbControl.SelectedIndex = 0

        ' These fixed defaults for the DEJOS fields are applied only when TabDejos is not attached
        ' to any parent control.
        If TabDejos.Parent Is Nothing Then
            txtDEJOS_Codigo_funcion.Text = "95"
            txtDejos_codigo_lugar_pago.Text = "1"
            txtDejos_regjub.SelectedIndex = 0
        End If


        ' Province, postal code and locality start from the organization's own parameters.
        txtProvincia.Text = oORGANIZACION.SELECT_PARAMETROS_PROVINCIA
        txtCP.Text = oORGANIZACION.SELECT_PARAMETROS_CODIGO_POSTAL
        txtLocalidad.Text = oORGANIZACION.SELECT_PARAMETROS_LOCALIDAD


        ' Long.MinValue and Short.MinValue are the sentinels these getters return when no default
        ' is configured. In that case the box keeps whatever Limpiar left. Each getter is called
        ' twice: once to test the value and once to fill the box.
        If mArchivosParametrosSICOSS.SELECT_PARAMETROS_DEFAULT_SICOSS_CODIGO_OBRA_SOCIAL() <> Long.MinValue Then txtSICOSS_Codigo_os.Text = mArchivosParametrosSICOSS.SELECT_PARAMETROS_DEFAULT_SICOSS_CODIGO_OBRA_SOCIAL.ToString
        If mArchivosParametrosSICOSS.SELECT_PARAMETROS_DEFAULT_SICOSS_CODIGO_ACTIVIDAD() <> Short.MinValue Then txtSICOSS_Codigo_actividad.Text = mArchivosParametrosSICOSS.SELECT_PARAMETROS_DEFAULT_SICOSS_CODIGO_ACTIVIDAD.ToString
        If mArchivosParametrosSICOSS.SELECT_PARAMETROS_DEFAULT_SICOSS_CODIGO_CONTRATACION() <> Short.MinValue Then txtSICOSS_codigo_contratacion.Text = mArchivosParametrosSICOSS.SELECT_PARAMETROS_DEFAULT_SICOSS_CODIGO_CONTRATACION.ToString
        ' Unlike the numeric codes, the SICOSS locality is assigned with no sentinel check.
        txtSICOSS_Localidad.Text = mArchivosParametrosSICOSS.SELECT_PARAMETROS_DEFAULT_SICOSS_LOCALIDAD

        If mArchivosParametrosSICOSS.SELECT_PARAMETROS_DEFAULT_SICOSS_CODIGO_CONDICION() <> Short.MinValue Then txtSICOSS_Codigo_condicion.Text = mArchivosParametrosSICOSS.SELECT_PARAMETROS_DEFAULT_SICOSS_CODIGO_CONDICION.ToString

        If mArchivosParametrosSICOSS.SELECT_PARAMETROS_DEFAULT_SICOSS_CODIGO_SINIESTRADO <> Short.MinValue Then txtSICOSS_Codigo_siniestrado.Text = mArchivosParametrosSICOSS.SELECT_PARAMETROS_DEFAULT_SICOSS_CODIGO_SINIESTRADO.ToString

        ' Relies on the combo's item order: index 1 is chosen when the parameter is True, and
        ' index 0 otherwise.
        If mArchivosParametrosSICOSS.SELECT_PARAMETROS_DEFAULT_SICOSS_TRABAJADOR_CONVENCIONADO() = True Then
            txtSICOSS_Trabajador_convencionado.SelectedIndex = 1
        Else
            txtSICOSS_Trabajador_convencionado.SelectedIndex = 0
        End If

        ' Any non-zero SCVO parameter checks the box.
        chkSICOSS_scvo.Checked = oPARAMETROS.SCVO <> 0

        ' Format(0, "0.00") yields zero with two decimals, using the current culture's decimal
        ' separator.
        txtSICOSS_porc_aporte_adicional_ss.Text = Format(0, "0.00")
        txtSICOSS_porc_td.Text = Format(0, "0.00")

        chkSICOSS_Omitir_931.Checked = False

        txtLegajo.Focus()

    End Sub

    ''' <summary>
    ''' Sending to history is gated by the modify permission, not a delete permission.
    ''' </summary>
    Private Sub cmdDesactivar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDesactivar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(BrimeLin.USUARIO, "SUELDOS", "PERSONAL", "LEGAJOS") = False Then Exit Sub

        ' LEGAJO = 0 means no record is loaded, so there is nothing to deactivate.
        If LEGAJO = 0 Then
            MessageBox.Show("No ha seleccionado el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' "  /  /" is the text of the exit-date box when no date has been typed. The tab is
        ' switched to index 1 and txtEgreso is focused before the message, so the user lands on
        ' the missing field.
        If txtEgreso.Text = "  /  /" Then
            tbControl.SelectedIndex = 1
            txtEgreso.Focus()
            MessageBox.Show("Debe indicar la fecha de baja.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The active flag is checked in the database rather than on screen, so a record already
        ' sent to history cannot get a second exit row.
        If oLEGAJOS.SELECT_ACTIVO(LEGAJO) = False Then
            MessageBox.Show("El legajo no está Activo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' MessageBoxDefaultButton.Button2 makes No the default, so pressing Enter does not confirm
        ' this destructive step.
        If MessageBox.Show("Este proceso elimina los vínculos con los grupos y los conceptos fijos asociados al legajo." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Está seguro que desea enviarlo al Histórico?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim bAbortar As Boolean
        Dim sComentarios_baja As String = ""
        Dim sMes_baja_ddjj As String = ""
        ' Assigning Nothing to an enum gives its zero value. It is replaced only when the exit
        ' dialog is not cancelled, and bAbortar then stays False.
        Dim nTipos_baja As mTipos.TiposBajaENUM = Nothing

        ' frmPersonalLegajos_Baja is used through its default instance. The values are copied out
        ' of its controls before Dispose, and the next use creates a fresh instance.
        With frmPersonalLegajos_Baja
            .legajo = LEGAJO
            .ShowDialog()

            If .cancelado = False Then
                bAbortar = False
                sMes_baja_ddjj = .txtMes_baja_ddjj.Text
                sComentarios_baja = .txtComentarios_baja.Text
                nTipos_baja = CInt(.txtTipos_baja.SelectedValue)

            Else
                bAbortar = True

            End If

            .Dispose()

        End With


        If bAbortar = False Then
            ' All writes below go through one connection and transaction TRA. Either the record is
            ' deactivated and all its links are removed, or nothing changes.
            Using Conn As New SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER)
                Conn.Open()

                Dim TRA As SqlTransaction = Conn.BeginTransaction
                Try
                    ' Marks the record inactive and stores the comments, the declaration month and
                    ' the exit type chosen in the dialog.
                    oLEGAJOS.UPDATE_SET_ACTIVO_FALSO(TRA, LEGAJO, sComentarios_baja, sMes_baja_ddjj, nTipos_baja)
                    ' The new exit row numbers itself as the current maximum plus one: with
                    ' existing rows 1 and 2, MAX_REGISTRO returns 2 and the new row gets 3.
                    ' Date.Parse throws on invalid entry or exit text, and that exception lands in
                    ' the Catch below, which rolls back.
                    oLEGAJOS_EGRESOS.INSERT(TRA, LEGAJO, Date.Parse(txtIngreso.Text), Date.Parse(txtEgreso.Text), sComentarios_baja, oLEGAJOS_EGRESOS.MAX_REGISTRO(LEGAJO) + 1, True)

                    ' Each command is built with TRA because ADO.NET rejects a command on a
                    ' connection with a pending transaction unless that transaction is assigned.
                    ' TRA.Connection here is the same Conn used by the following commands.
                    Using cmdDeleteLEGAJOS_GRUPOS As New SqlCommand("DELETE FROM LEGAJOS_GRUPOS WHERE LEGAJO = " & LEGAJO, TRA.Connection, TRA)
                        cmdDeleteLEGAJOS_GRUPOS.ExecuteNonQuery()
                    End Using

                    ' The next eight deletes clear every LEGAJOS_CONCEPTOS_FIJOS_* table for this
                    ' record, which matches what the confirmation message warns about.
                    Using Cmd_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE LEGAJO = " & LEGAJO, Conn, TRA)
                        Cmd_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.ExecuteNonQuery()
                    End Using

                    Using Cmd_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE LEGAJO = " & LEGAJO, Conn, TRA)
                        Cmd_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.ExecuteNonQuery()
                    End Using

                    Using Cmd_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE LEGAJO = " & LEGAJO, Conn, TRA)
                        Cmd_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.ExecuteNonQuery()
                    End Using

                    Using Cmd_LEGAJOS_CONCEPTOS_FIJOS_PRECIO As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE LEGAJO = " & LEGAJO, Conn, TRA)
                        Cmd_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.ExecuteNonQuery()
                    End Using

                    Using Cmd_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE LEGAJO = " & LEGAJO, Conn, TRA)
                        Cmd_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.ExecuteNonQuery()
                    End Using

                    Using Cmd_LEGAJOS_CONCEPTOS_FIJOS_MONTO As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE LEGAJO = " & LEGAJO, Conn, TRA)
                        Cmd_LEGAJOS_CONCEPTOS_FIJOS_MONTO.ExecuteNonQuery()
                    End Using

                    Using Cmd_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE LEGAJO = " & LEGAJO, Conn, TRA)
                        Cmd_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.ExecuteNonQuery()
                    End Using

                    Using Cmd_LEGAJOS_CONCEPTOS_FIJOS_VALIDO As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_VALIDO WHERE LEGAJO = " & LEGAJO, Conn, TRA)
                        Cmd_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.ExecuteNonQuery()
                    End Using

                    ' Commit happens only after every statement has succeeded. Clearing LEGAJO and
                    ' the screen afterwards leaves the form with no record selected.
                    TRA.Commit()

                    LEGAJO = 0
                    Limpiar()

                Catch ex As Exception
                    ' The rollback is wrapped on its own so that a failed rollback cannot replace
                    ' the original error shown to the user. Exit Sub then skips the success
                    ' message.
                    Try
                        TRA.Rollback()
                    Catch ex_rollback As Exception
                    End Try
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End Using

            ' Reached only when the transaction committed.
            MessageBox.Show("El legajo ha sido enviado al Histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

    Private Sub txtSicoss_porc_adicional_ss_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSICOSS_porc_aporte_adicional_ss.GotFocus
        txtSICOSS_porc_aporte_adicional_ss.SelectAll()
    End Sub

    Private Sub txtSicoss_porc_adicional_ss_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSICOSS_porc_aporte_adicional_ss.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtVigencia_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVigencia.GotFocus
        txtVigencia.SelectAll()
    End Sub

    Private Sub txtVigencia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVigencia.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtComentarios_vigencia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios_vigencia.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Panel2 being visible is treated as an edit in progress, which blocks opening the
    ''' family-members dialog.
    ''' </summary>
    Private Sub FamiliaresToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FamiliaresToolStripMenuItem.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(BrimeLin.USUARIO, "SUELDOS", "PERSONAL", "LEGAJOS") = False Then Exit Sub

        If Panel2.Visible = True Then
            MessageBox.Show("No puede realizar esta operación mientras está editando un Legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If LEGAJO = 0 Then
            MessageBox.Show("Debe seleccionar un legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Modal dialog for the selected record. It is disposed as soon as it closes, so the next
        ' use starts from a fresh default instance.
        With frmPersonalLegajosFamiliares1
            .legajo = LEGAJO
            .ShowDialog()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Unlike the other menu actions, this one does not check Panel2, so it opens even while a
    ''' record is being edited.
    ''' </summary>
    Private Sub PrestamosMacroToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrestamosMacroToolStripMenuItem.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(BrimeLin.USUARIO, "SUELDOS", "PERSONAL", "LEGAJOS") = False Then Exit Sub

        If LEGAJO = 0 Then
            MessageBox.Show("Debe seleccionar un legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        With frmPersonalLegajosPrestamos
            .legajo = LEGAJO
            .ShowDialog()
            ' Close followed by Dispose on the returned dialog.
            .Close()
            .Dispose()

        End With

    End Sub

    Private Sub txtFecha_categoria_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtFecha_categoria.GotFocus
        txtFecha_categoria.SelectAll()
    End Sub

    Private Sub txtCategoria1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodigo_categoria.GotFocus
        txtCodigo_categoria.SelectAll()
    End Sub

    Private Sub txtCategoria1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodigo_categoria.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The description is cleared first, so an empty or non-numeric code leaves it blank instead of
    ''' showing the previous category's text.
    ''' </summary>
    Private Sub txtCategoria1_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodigo_categoria.LostFocus
        txtDescripcion_categoria.Text = ""
        If IsNumeric(txtCodigo_categoria.Text) Then
            txtDescripcion_categoria.Text = oCATEGORIAS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo_categoria.Text))
        End If
    End Sub

    Private Sub txtFecha_categoria_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtFecha_categoria.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtResolucion_categoria_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtResolucion_categoria.GotFocus
        txtResolucion_categoria.SelectAll()
    End Sub

    Private Sub txtResolucion_categoria_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtResolucion_categoria.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtArea_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtArea.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtParticion_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtParticion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFuncion_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtFuncion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtDEJOS_Codigo_funcion1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtDEJOS_Codigo_funcion.GotFocus
        txtDEJOS_Codigo_funcion.SelectAll()
    End Sub

    Private Sub txtCorte_control_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCorte_control.GotFocus
        txtCorte_control.SelectAll()
    End Sub

    Private Sub txtCorte_control_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCorte_control.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCodigo_lista_cr1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodigo_lista_cr.GotFocus
        txtCodigo_lista_cr.SelectAll()
    End Sub

    Private Sub txtCodigo_lista_cr1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodigo_lista_cr.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Short.TryParse rejects both non-numeric text and out-of-range values such as 40000, leaving
    ''' the description blank in those cases.
    ''' </summary>
    Private Sub txtCodigo_lista_cr1_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodigo_lista_cr.LostFocus
        txtDescripcion_lista_cr.Text = ""
        Dim codigo As Short
        If Short.TryParse(txtCodigo_lista_cr.Text, codigo) Then
            txtDescripcion_lista_cr.Text = oLISTAS_CR.SELECT_DESCRIPCION(codigo)
        End If
    End Sub

    Private Sub txtDejos_lugar_pago1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtDejos_codigo_lugar_pago.GotFocus
        txtDejos_codigo_lugar_pago.SelectAll()
    End Sub

    Private Sub txtDejos_lugar_pago1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtDejos_codigo_lugar_pago.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Same clear-then-lookup pattern as the category box, applied to payment places.
    ''' </summary>
    Private Sub txtDejos_lugar_pago1_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtDejos_codigo_lugar_pago.LostFocus
        txtDejos_descripcion_lugar_pago.Text = ""
        If IsNumeric(txtDejos_codigo_lugar_pago.Text) Then
            txtDejos_descripcion_lugar_pago.Text = oDEJOS_LUGARES_PAGO.SELECT_DESCRIPCION(Integer.Parse(txtDejos_codigo_lugar_pago.Text))
        End If
    End Sub

    Private Sub txtDEJOS_Codigo_funcion1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtDEJOS_Codigo_funcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Same clear-then-lookup pattern, here with a Short code looked up in oTABLAS_DEJOS.
    ''' </summary>
    Private Sub txtDEJOS_Codigo_funcion1_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtDEJOS_Codigo_funcion.LostFocus
        txtDEJOS_Descripcion_funcion.Text = ""
        If IsNumeric(txtDEJOS_Codigo_funcion.Text) Then
            txtDEJOS_Descripcion_funcion.Text = oTABLAS_DEJOS.DESCRIPCION(Short.Parse(txtDEJOS_Codigo_funcion.Text))
        End If
    End Sub

    ''' <summary>
    ''' The search dialog writes the code directly and refreshes the description itself. Nothing is
    ''' filled in when the search is cancelled.
    ''' </summary>
    Private Sub cmdBuscarFuncionDejos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBuscarFuncionDejos.Click
        With frmBuscarFuncionDejos1
            .ShowDialog()
            If .cancelado = False Then
                txtDEJOS_Codigo_funcion.Text = .codigo.ToString
                txtDEJOS_Descripcion_funcion.Text = oTABLAS_DEJOS.DESCRIPCION(Short.Parse(txtDEJOS_Codigo_funcion.Text))
            End If

            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as the DEJOS function search. The chosen number goes into the code box and its
    ''' description is looked up immediately.
    ''' </summary>
    Private Sub cmdBuscarLugarPagoDejos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBuscarLugarPagoDejos.Click
        With frmBuscarLugarPagoDejos1
            .ShowDialog()
            If .cancelado = False Then
                txtDejos_codigo_lugar_pago.Text = .numero.ToString
                txtDejos_descripcion_lugar_pago.Text = oDEJOS_LUGARES_PAGO.SELECT_DESCRIPCION(Integer.Parse(txtDejos_codigo_lugar_pago.Text))
            End If

            .Dispose()
        End With
    End Sub


    ''' <summary>
    ''' The partition list is always emptied first, so clearing the area selection (index -1) leaves
    ''' no stale partitions behind.
    ''' </summary>
    Private Sub txtArea_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtArea.SelectedIndexChanged
        txtParticion.Items.Clear()

        If txtArea.SelectedIndex <> -1 Then
            Using cn As New SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using cmd As New SqlCommand("SELECT * FROM AREAS_PARTICIONES WHERE CODIGO = @CODIGO", cn)
                    ' The area code is taken as the first two characters of the area's display
                    ' text, so area items must start with a two-character code.
                    cmd.Parameters.AddWithValue("@CODIGO", Strings.Left(txtArea.Text, 2))
                    Dim dr As SqlDataReader = cmd.ExecuteReader
                    Do While dr.Read
                        ' Items are formatted as a two-digit partition code, a dash and the
                        ' description: codigo_particion 3 with description "NORTE" becomes "03 -
                        ' NORTE".
                        txtParticion.Items.Add(Format(CShort(dr("codigo_particion")), "00") & " - " & dr("descripcion").ToString)
                    Loop
                End Using
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Same guards as the family-members action: the modify permission, no edit in progress and a
    ''' selected record.
    ''' </summary>
    Private Sub RectificarCategoriaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RectificarCategoriaToolStripMenuItem.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(BrimeLin.USUARIO, "SUELDOS", "PERSONAL", "LEGAJOS") = False Then Exit Sub

        If Panel2.Visible = True Then
            MessageBox.Show("No puede realizar esta operación mientras está editando un Legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If LEGAJO = 0 Then
            MessageBox.Show("Debe seleccionar un legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        With frmPersonalLegajos_promocion_categoria
            ' The promotion dialog is reused in rectify mode, with its caption and rectifica flag
            ' set before it is shown.
            .Text = "Rectificación de categoría"
            .rectifica = True

            Dim nRegistro_anterior As Integer
            Using cn As New SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER)
                cn.Open()
                ' Finds the REGISTRO of the record's currently valid (VIGENTE = 1) category row.
                ' If no such row exists, ExecuteScalar returns Nothing and CInt turns it into 0.
                Using cmd As New SqlCommand("SELECT REGISTRO FROM LEGAJOS_CATEGORIAS WHERE LEGAJO = " & LEGAJO & " AND VIGENTE = 1", cn)
                    nRegistro_anterior = CInt(cmd.ExecuteScalar())
                End Using
            End Using

            .legajo = LEGAJO
            .ShowDialog()

            If .cancelado = False Then
                Dim fecha As Date
                ' An empty date mask leaves fecha as Date's default value (Date.MinValue) rather
                ' than failing to parse.
                If .txtFecha_categoria.Text <> "  /  /" Then
                    fecha = Date.Parse(.txtFecha_categoria.Text)
                Else
                    fecha = Nothing
                End If

                Using Cn As New SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER)
                    Cn.Open()
                    Dim TRA As SqlTransaction = Cn.BeginTransaction
                    Try

                        ' The existing category row nRegistro_anterior is overwritten in place
                        ' rather than a new row being added. The new code, its looked-up
                        ' description, the resolution and the date are written, and the same
                        ' values are then mirrored onto the main LEGAJOS row inside the same
                        ' transaction.
                        Call oLEGAJOS_CATEGORIAS.UPDATE(TRA, LEGAJO, nRegistro_anterior, Integer.Parse(.txtCategoria1.Text), oCATEGORIAS.SELECT_DESCRIPCION(Integer.Parse(.txtCategoria1.Text)), .txtResolucion_categoria.Text, fecha, True)
                        oLEGAJOS.UPDATE_UPDATE_CATEGORIA(TRA, LEGAJO, Integer.Parse(.txtCategoria1.Text), .txtResolucion_categoria.Text, fecha)

                        TRA.Commit()
                        ' Mostrar reloads the on-screen record only after the commit, so the form
                        ' shows what was actually saved.
                        Mostrar()

                    Catch ex As Exception
                        Try
                            TRA.Rollback()
                        Catch ex_rollback As Exception

                        End Try
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' The dialog is disposed here because Exit Sub skips the Dispose at the
                        ' end of the With block.
                        .Dispose()
                        Exit Sub
                    End Try
                End Using

                MessageBox.Show("Registro grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

            .Dispose()
        End With
    End Sub


    ''' <summary>
    ''' After a pick, the code and description are filled directly, and focus is placed on the code
    ''' box before SendTab is called.
    ''' </summary>
    Private Sub cmdBuscarCategoria_Click(sender As Object, e As EventArgs) Handles cmdBuscarCategoria.Click
        With frmBuscarCategoria1
            .ShowDialog()

            If .Cancelado = False Then
                txtCodigo_categoria.Text = .Codigo.ToString
                txtDescripcion_categoria.Text = oCATEGORIAS.SELECT_DESCRIPCION(CInt(.Codigo))
                txtCodigo_categoria.Focus()
                SendTab()
            End If

            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Same pattern as the category search, for the CR list code. The Short code from the dialog is
    ''' passed straight to the description lookup.
    ''' </summary>
    Private Sub cmdBuscarLista_cr_Click(sender As Object, e As EventArgs) Handles cmdBuscarLista_cr.Click
        With frmBuscarListasCr1
            .ShowDialog()

            If .Cancelado = False Then
                txtCodigo_lista_cr.Text = .Codigo.ToString
                txtDescripcion_lista_cr.Text = oLISTAS_CR.SELECT_DESCRIPCION(.Codigo)
                txtCodigo_lista_cr.Focus()
                SendTab()
            End If

            .Dispose()

        End With

    End Sub
End Class
