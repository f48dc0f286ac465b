Imports System.Data.SqlClient
Imports Melrilia_Tipos_SM.mTipos
Imports BrimeLin
Imports QuaneVan

''' <summary>
''' Movimientos > Listas de acreditación de sueldos: the Banco Macro credit lists of the active
''' liquidation (LIQUIDACIONES_CR_MACRO1) and their lines (LIQUIDACIONES_CR_MACRO2), each line with
''' the legajo's account (CR_CUENTA). The adds are frmMovimientosPagosVentanilla's Macro adds acting on
''' these lists; Generar writes the bank's TXT in the format PARAMETROS chooses.
''' </summary>
Public Class frmMovimientosAcreditacionesMacro
    ''' <summary>
    ''' Set on Load from the activated liquidation, these three values key every query and call on
    ''' this screen.
    ''' </summary>
    Dim anio, mes, liquidacion As Int16
    ''' <summary>
    ''' dtListas holds the list headers loaded by MOSTRAR, and Grabar reads it to prefill the edit
    ''' dialog. dt holds the selected list's lines and is bound through bs to dg.
    ''' </summary>
    Dim dtListas As New DataTable
    Dim dt As New DataTable
    Dim bs As New BindingSource
    ''' <summary>
    ''' This table is handed to AgregarGrupoMacro to collect errors and is shown by MostrarErrores.
    ''' No code on this screen clears it.
    ''' </summary>
    Dim dtListaErrores As New DataSetListaAcreditacionErrores.DataTableListaAcreditacionErroresDataTable
    ''' <summary>
    ''' calculo and Valor are passed unchanged to both Macro adds; this form never modifies them.
    ''' </summary>
    Dim calculo As Integer = 1
    Dim Valor As Decimal = 100

    Private Sub frmMovimientosAcreditacionesMacro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' The height comes from MaximoSizeHeightMdiForm, while the width stays at its designed
        ' size.
        Me.Height = MaximoSizeHeightMdiForm()
        anio = ANIO_ACTIVADO
        mes = MES_ACTIVADO
        liquidacion = LIQUIDACION_ACTIVADO
        ' Caption such as 2024/03-01 followed by the liquidation's description.
        txtDescripcion_periodo.Text = Format(anio, "0000") & "/" & Format(mes, "00") & "-" & Format(liquidacion, "00") & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(anio, mes, liquidacion)
        MOSTRAR()
    End Sub

    ''' <summary>
    ''' The lists of the liquidation; sub-items 1 number, 2 detail, 3 agreement, 4 payment date, 5 type,
    ''' 6 generated, 7 legajos, 8 total.
    ''' </summary>
    Private Sub MOSTRAR()
        ' Clearing dt also empties the grid, because dg is bound to it through bs.
        lv.Items.Clear()
        dt.Rows.Clear()
        dtListas.Clear()
        ' The correlated subquery sums IMPORTE over the lines sharing the list's four-part key. A
        ' list with no lines gets NULL, which is shown as 0.00 below.
        Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_CR_MACRO1.*, (SELECT SUM(IMPORTE) FROM LIQUIDACIONES_CR_MACRO2 WHERE LIQUIDACIONES_CR_MACRO2.ANIO = LIQUIDACIONES_CR_MACRO1.ANIO AND LIQUIDACIONES_CR_MACRO2.MES = LIQUIDACIONES_CR_MACRO1.MES AND LIQUIDACIONES_CR_MACRO2.LIQUIDACION = LIQUIDACIONES_CR_MACRO1.LIQUIDACION AND LIQUIDACIONES_CR_MACRO2.NUMERO = LIQUIDACIONES_CR_MACRO1.NUMERO) AS TOTAL FROM LIQUIDACIONES_CR_MACRO1 WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY NUMERO", CADENA_CONEXION_SQLSERVER())
            da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            da.SelectCommand.Parameters.AddWithValue("@MES", mes)
            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            da.Fill(dtListas)
        End Using
        For Each r As DataRow In dtListas.Rows
            Dim lvi = lv.Items.Add("")
            lvi.SubItems.Add(r("NUMERO").ToString)
            lvi.SubItems.Add(r("DETALLE").ToString)
            lvi.SubItems.Add(r("NUMERO_CONVENIO").ToString)
            ' An empty payment date shows as blank instead of failing in Format.
            lvi.SubItems.Add(If(IsDBNull(r("FECHA_PAGO")), "", Format(r("FECHA_PAGO"), "dd/MM/yyyy")))
            lvi.SubItems.Add(oTIPOS_PAGO_VENTANILLA.SELECT_DESCRIPCION(r("TIPO_PAGO")))
            ' A NULL GENERADO value is shown as NO.
            lvi.SubItems.Add(If(Not IsDBNull(r("GENERADO")) AndAlso CBool(r("GENERADO")), "SI", "NO"))
            ' Runs one COUNT query per list to fill the legajos column.
            lvi.SubItems.Add(oLIQUIDACIONES_CR_MACRO2.COUNT(anio, mes, liquidacion, r("NUMERO")).ToString)
            ' Formatted with thousands grouping, e.g. 12345.5 becomes 12,345.50 under the current
            ' culture's separators. FillDataGridView copies this text into txtTotal.
            lvi.SubItems.Add(Format(If(IsDBNull(r("TOTAL")), 0D, r("TOTAL")), "#,##0.00"))
        Next
    End Sub

    ''' <summary>The lists again, the list numero selected and its grid positioned on legajo (0: none).</summary>
    Private Sub Refrescar(numero As Int16, legajo As Long)
        ' MOSTRAR rebuilds the items, so the selection is lost. It is restored by matching
        ' sub-item 1 against numero. Selecting fires SelectedIndexChanged, which fills the grid
        ' with legajo 0, and the explicit call then repositions it on the given legajo.
        MOSTRAR()
        For Each lvi As ListViewItem In lv.Items
            If lvi.SubItems(1).Text = numero.ToString Then lvi.Selected = True
        Next
        ' A nonzero Count converts to True, so this runs only when the list was found again.
        If lv.SelectedItems.Count Then FillDataGridView(legajo)
    End Sub

    Private Function NumeroLista() As Int16
        ' Reads sub-item 1 of the first selected item. With no selection the index throws, so the
        ' add, edit, delete, generate and print handlers test SelectedItems.Count before calling
        ' it.
        Return Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)
    End Function

    Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        ' The event also fires on deselection. With nothing selected, the grid keeps its previous
        ' rows.
        If lv.SelectedItems.Count Then
            FillDataGridView(0)
        End If
    End Sub

    Private Sub FillDataGridView(ByVal legajo As Long)
        dt.Rows.Clear()
        ' The inner join leaves out lines whose legajo has no LEGAJOS row. MOSTRAR's TOTAL
        ' subquery has no such join and still sums them.
        Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_CR_MACRO2.*, LEGAJOS.NOMBRE, LEGAJOS.NUMERO_DOCUMENTO FROM LIQUIDACIONES_CR_MACRO2 INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_CR_MACRO2.LEGAJO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND NUMERO = @NUMERO ORDER BY LEGAJOS.NOMBRE", CADENA_CONEXION_SQLSERVER())
            da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            da.SelectCommand.Parameters.AddWithValue("@MES", mes)
            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            da.SelectCommand.Parameters.AddWithValue("@NUMERO", NumeroLista())
            da.Fill(dt)
        End Using
        bs.DataSource = dt
        ' AutoGenerateColumns is False, so only the designer's columns, such as dgcLegajo, are
        ' shown.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
        ' bs.Find returns the index of the row whose LEGAJO equals legajo; passing 0 matches no
        ' row.
        bs.Position = bs.Find("LEGAJO", legajo)
        txtRegistros.Text = dt.Rows.Count.ToString
        ' The total is the formatted text from the list item, not a sum of the rows in dt.
        txtTotal.Text = lv.SelectedItems(0).SubItems(8).Text
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Grabar(0)
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If lv.SelectedItems.Count Then Grabar(NumeroLista())
    End Sub

    ''' <summary>
    ''' A new list (numero 0, numbered after the month's last one) or the list numero, through
    ''' frmMovimientosCrMacroNuevaLista.
    ''' </summary>
    Private Sub Grabar(numero As Int16)
        ' The dialog is the default instance. It is disposed at the end, so each Grabar gets a
        ' fresh form and the Load handler added below goes away with it.
        Dim dlg = frmMovimientosCrMacroNuevaLista
        dlg.anio = anio
        dlg.mes = mes
        dlg.liquidacion = liquidacion
        If numero = 0 Then
            ' A new list's number is the month's last number plus one, e.g. last 4 gives 5. The
            ' lookup takes only anio and mes, so the numbering continues across liquidations of
            ' the same month.
            dlg.numero = oLIQUIDACIONES_CR_MACRO1.SELECT_LIQUIDACIONES_CR_MACRO1_ULTIMO_NUMERO_LISTA(anio, mes) + 1
        Else
            Dim r = dtListas.Select("NUMERO = " & numero)(0)
            dlg.numero = numero
            dlg.Text = "Modificación de lista"
            ' The number is locked when editing, because UPDATE is keyed on the original numero.
            dlg.txtNumero.Enabled = False
            dlg.txtDetalle.Text = r("DETALLE").ToString
            dlg.txtObservaciones.Text = r("COMENTARIOS").ToString
            If Not IsDBNull(r("FECHA_PAGO")) Then dlg.txtFecha_pago.Text = Format(r("FECHA_PAGO"), "dd/MM/yyyy")
            ' The dialog fills its agreements on Load: the list's own values go in after.
            AddHandler dlg.Load, Sub()
                                     dlg.txtNumero_convenio.Text = r("NUMERO_CONVENIO").ToString
                                     dlg.txtTipo_pago.SelectedValue = r("TIPO_PAGO")
                                 End Sub
        End If
        ' For a new list the user may change txtNumero. INSERT and Refrescar use the parsed text,
        ' not dlg.numero.
        dlg.txtNumero.Text = dlg.numero.ToString
        dlg.ShowDialog()
        If Not dlg.cancelado Then
            Try
                If numero = 0 Then
                    ' A parse failure from Int16.Parse, Long.Parse or CDate on the dialog's text
                    ' is caught below and shown as a message, and nothing is stored.
                    oLIQUIDACIONES_CR_MACRO1.INSERT(anio, mes, liquidacion, Int16.Parse(dlg.txtNumero.Text), Long.Parse(dlg.txtNumero_convenio.Text), dlg.txtDetalle.Text, CDate(dlg.txtFecha_pago.Text), dlg.txtTipo_pago.SelectedValue, dlg.txtObservaciones.Text)
                Else
                    oLIQUIDACIONES_CR_MACRO1.UPDATE(anio, mes, liquidacion, numero, Long.Parse(dlg.txtNumero_convenio.Text), dlg.txtDetalle.Text, CDate(dlg.txtFecha_pago.Text), dlg.txtTipo_pago.SelectedValue, dlg.txtObservaciones.Text)
                End If
                Refrescar(Int16.Parse(dlg.txtNumero.Text), 0)
                MessageBox.Show(If(numero = 0, "El registro ha sido grabado.", "El registro ha sido modificado."), "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Catch EX As Exception
                MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ' Runs whether the dialog was cancelled or the save failed.
        dlg.Dispose()
    End Sub

    ''' <summary>The list goes with its lines (oLIQUIDACIONES_CR_MACRO1.DELETE removes both).</summary>
    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        If lv.SelectedItems.Count Then
            ' Anything other than No proceeds. The default button is No, so pressing Enter
            ' cancels.
            If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                Try
                    oLIQUIDACIONES_CR_MACRO1.DELETE(Nothing, anio, mes, liquidacion, NumeroLista())
                    ' MOSTRAR reloads the lists with nothing selected and clears dt, which empties
                    ' the grid.
                    MOSTRAR()
                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Catch EX As Exception
                    MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

    Private Sub cmdAgregarGrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregarGrupo.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar una lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim numero = NumeroLista()
            ' The group add receives three callbacks bound to the captured list number. EXISTE
            ' skips legajos already on the list, INSERT stores each legajo with the CR_CUENTA
            ' looked up at insert time, and Refrescar reselects the list positioned on that
            ' legajo.
            frmMovimientosPagosVentanilla.AgregarGrupoMacro(Me, anio, mes, liquidacion, calculo, Valor, dtListaErrores,
                                                            Function(legajo) oLIQUIDACIONES_CR_MACRO2.EXISTE(anio, mes, liquidacion, numero, legajo),
                                                            Sub(legajo, importe, grupo) oLIQUIDACIONES_CR_MACRO2.INSERT(anio, mes, liquidacion, numero, legajo, oLEGAJOS.SELECT_CR_CUENTA(legajo), importe, grupo),
                                                            Sub(legajo) Refrescar(numero, legajo))
        End If
    End Sub

    Private Sub cmdAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregar.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar una de las listas.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            lv.Focus()
        Else
            Dim numero = NumeroLista()
            ' The single-legajo add uses the same three callbacks. Unlike the group add, it is not
            ' given this form or the error table.
            frmMovimientosPagosVentanilla.AgregarLegajoMacro(anio, mes, liquidacion, calculo, Valor,
                                                             Function(legajo) oLIQUIDACIONES_CR_MACRO2.EXISTE(anio, mes, liquidacion, numero, legajo),
                                                             Sub(legajo, importe, grupo) oLIQUIDACIONES_CR_MACRO2.INSERT(anio, mes, liquidacion, numero, legajo, oLEGAJOS.SELECT_CR_CUENTA(legajo), importe, grupo),
                                                             Sub(legajo) Refrescar(numero, legajo))
        End If
    End Sub

    Private Sub cmdQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuitar.Click
        ' CurrentRow is Nothing when the grid is empty or has no current cell.
        If IsNothing(dg.CurrentRow) Then
            MessageBox.Show("Debe seleccionar el renglón antes de eliminarlo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf MessageBox.Show("Está seguro que desea eliminar el registro ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            ' The line is deleted by the legajo in the dgcLegajo cell. There is no Try, so a
            ' database error leaves the handler.
            oLIQUIDACIONES_CR_MACRO2.DELETE_LIQUIDACIONES_CR_MACRO2(anio, mes, liquidacion, NumeroLista(), dg.CurrentRow.Cells("dgcLegajo").Value)
            Refrescar(NumeroLista(), 0)
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub cmdListaErrores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdListaErrores.Click
        ' Shows every error collected by the group adds during this form's lifetime.
        frmMovimientosPagosVentanilla.MostrarErrores(dtListaErrores)
    End Sub

    ''' <summary>
    ''' The bank's file of the selected list, named and written as the accounting export writes it
    ''' (oMovimientos_listas_acreditacion: the 2021 layout or the old one); the list is then generated.
    ''' </summary>
    Private Sub cmdGenerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerar.Click
        ' Generating uses the print permission; when the check fails the handler exits silently.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "LISTAS DE ACREDITACION DE SUELDOS") Then
            If lv.SelectedItems.Count = 0 Then
                MessageBox.Show("Debe seleccionar una lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dim numero = NumeroLista()
            Dim numero_convenio As Integer = oLIQUIDACIONES_CR_MACRO1.SELECT_NUMERO_CONVENIO(anio, mes, liquidacion, numero)
            ' The PARAMETROS setting picks both the file-name rule and the writer.
            Dim nuevo As Boolean = oPARAMETROS.SELECT_FORMATO_LISTA_ACREDITACION() = TiposFormatoAcreditacionENUM.Nuevo
            With SaveDlg
                .Filter = "Archivo de texto (*.TXT)|*.TXT"
                .DefaultExt = "TXT"
                ' The suggested name comes from NOMBRE_NUEVO or NOMBRE_VIEJO. Only the old-format
                ' writer is also given the agreement number.
                .FileName = If(nuevo, oMovimientos_listas_acreditacion.NOMBRE_NUEVO(anio, mes, numero, numero_convenio), oMovimientos_listas_acreditacion.NOMBRE_VIEJO(anio, mes, numero, numero_convenio))
                ' Personal maps to the same folder as MyDocuments.
                .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                If .ShowDialog() <> DialogResult.Cancel Then
                    Try
                        Cursor = Cursors.WaitCursor
                        If nuevo Then
                            oMovimientos_listas_acreditacion.GenerarNuevo(anio, mes, liquidacion, numero, .FileName)
                        Else
                            oMovimientos_listas_acreditacion.GenerarViejo(anio, mes, liquidacion, numero, numero_convenio, .FileName)
                        End If
                        ' The lists are reloaded after writing, so the GENERADO column shows what
                        ' the writer stored.
                        Refrescar(numero, 0)
                        Cursor = Cursors.Default
                        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Catch EX As Exception
                        ' The cursor is reset here too, because the success path's reset is
                        ' skipped when the writer throws.
                        Cursor = Cursors.Default
                        MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End With
        End If
    End Sub

    Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "LISTAS DE ACREDITACION DE SUELDOS") Then
            If lv.SelectedItems.Count = 0 Then
                MessageBox.Show("Debe seleccionar una lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ImprimirLista(New crMovimientosListaCRMacro, anio, mes, liquidacion, NumeroLista(), Me.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A list's report (this screen's, or frmMovimientosListasAcreditacionPrestadores') in the report
    ''' viewer, with the company and the list's key as its parameters.
    ''' </summary>
    Friend Shared Sub ImprimirLista(RPT As CrystalDecisions.CrystalReports.Engine.ReportDocument, anio As Int16, mes As Int16, liquidacion As Int16, numero As Int16, titulo As String)
        ' The report is rebound at run time to the configured server, database and login,
        ' replacing its design-time connection. Only the first data-source connection is rebound.
        RPT.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        RPT.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        ' Refresh and VerifyDatabase run before the parameters are set, so the values below apply
        ' to the rebound report.
        RPT.Refresh()
        RPT.VerifyDatabase()
        ' The three company parameters come from the organization settings. The four below form
        ' the list's key, matching the LIQUIDACIONES_CR_MACRO1 key used on this screen.
        RPT.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        RPT.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        RPT.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        RPT.SetParameterValue("ANIO", anio)
        RPT.SetParameterValue("MES", mes)
        RPT.SetParameterValue("LIQUIDACION", liquidacion)
        RPT.SetParameterValue("NUMERO", numero)
        With frmReportesViewer
            ' Shared and Friend, so another form can call it without an instance of this screen.
            .WindowState = FormWindowState.Maximized
            .crv.ReportSource = RPT
            .Text = titulo
            .ShowDialog()    ' Es un formulario modal.
        End With
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
