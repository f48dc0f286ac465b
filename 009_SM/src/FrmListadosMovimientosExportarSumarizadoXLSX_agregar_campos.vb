' Offers a caller a list of extra columns for a summarized spreadsheet export and reports which
' list the user built and whether they accepted. Each toolbar button refills the ListView lv from
' one source: a fixed set of employee-record fields, the concepts found in liquidated receipts
' within a period range, or the whole concept register. Every refill then drops any candidate
' whose field name is already a key in lvSeleccion, so that field must be assigned before the
' buttons are used. The caller shows the form, waits for it to hide, then reads cancelado and the
' lists it needs.
Imports BrimeLin.Module1
Imports System.Data.SqlClient

Public Class frmListadosMovimientosExportarSumarizadoXLSX_agregar_campos
    ''' <summary>
    ''' Read by the caller after the dialog returns. It is False only when Aceptar was used, so
    ''' Cancelar, Esc through CancelButton or the close box all count as a cancel.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Holds the caller's columns that are already chosen. Its items must be keyed by the same
    ''' field-name strings placed in subitem 1 here, or the duplicate filter will not match them. It
    ''' is dereferenced by every toolbar handler, so it cannot be Nothing when they run.
    ''' </summary>
    Public lvSeleccion As ListView
    ''' <summary>
    ''' Each load starts the Totaliza selector at its first entry, whatever state it was left in on
    ''' a previous showing.
    ''' </summary>
    Private Sub frmListadosMovimientosExportarXLSXDialogoColumnas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TotalizaToolStripButton.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Hide rather than Close ends the modal ShowDialog but keeps the instance and its controls
    ''' alive, so the caller can still read the result fields afterwards.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        cancelado = False
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Sets the flag explicitly because the same instance can be shown again after an earlier
    ''' Aceptar left it False.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Replaces the candidate list with the fixed employee-record fields. It forces the Totaliza
    ''' selector to index 1 and disables it, so the user cannot change that option for these fields.
    ''' Concept sources re-enable it.
    ''' </summary>
    Private Sub DatosLegajosToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatosLegajosToolStripButton.Click
        Dim lvi As ListViewItem
        Me.TotalizaToolStripButton.SelectedIndex = 1
        Me.TotalizaToolStripButton.Enabled = False
        Me.lv.Items.Clear()
        ' Every candidate has the same shape. The key and subitem 1 hold the field name, the item
        ' text is empty, and image index 0 is used. Subitem 2 is the column header shown to the
        ' user, and subitem 3 tags the kind of field, here CAMPO_LEGAJO for all of them.
        lvi = Me.lv.Items.Add("LEGAJO", "", 0) : lvi.SubItems.Add("LEGAJO") : lvi.SubItems.Add("LEGAJO") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("NOMBRE", "", 0) : lvi.SubItems.Add("NOMBRE") : lvi.SubItems.Add("NOMBRE") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("TIPO_DOCUMENTO", "", 0) : lvi.SubItems.Add("TIPO_DOCUMENTO") : lvi.SubItems.Add("TIPO DOCUMENTO") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("NUMERO_DOCUMENTO", "", 0) : lvi.SubItems.Add("NUMERO_DOCUMENTO") : lvi.SubItems.Add("NUMERO DOCUMENTO") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("NACIMIENTO", "", 0) : lvi.SubItems.Add("NACIMIENTO") : lvi.SubItems.Add("NACIMIENTO") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("EDAD", "", 0) : lvi.SubItems.Add("EDAD") : lvi.SubItems.Add("EDAD") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("CUIL", "", 0) : lvi.SubItems.Add("CUIL") : lvi.SubItems.Add("CUIL") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("SEXO", "", 0) : lvi.SubItems.Add("SEXO") : lvi.SubItems.Add("SEXO") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("NACIONALIDAD", "", 0) : lvi.SubItems.Add("NACIONALIDAD") : lvi.SubItems.Add("NACIONALIDAD") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("ESTADO_CIVIL", "", 0) : lvi.SubItems.Add("ESTADO_CIVIL") : lvi.SubItems.Add("ESTADO CIVIL") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("TITULO", "", 0) : lvi.SubItems.Add("TITULO") : lvi.SubItems.Add("TITULO") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("INGRESO", "", 0) : lvi.SubItems.Add("INGRESO") : lvi.SubItems.Add("INGRESO") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("EGRESO", "", 0) : lvi.SubItems.Add("EGRESO") : lvi.SubItems.Add("EGRESO") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("ANTIGUEDAD_ACUMULADA", "", 0) : lvi.SubItems.Add("ANTIGUEDAD_ACUMULADA") : lvi.SubItems.Add("ANTIGUEDAD ACUMULADA") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("CONDICION", "", 0) : lvi.SubItems.Add("CONDICION") : lvi.SubItems.Add("CONDICION") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("CODIGO_SITUACION", "", 0) : lvi.SubItems.Add("CODIGO_SITUACION") : lvi.SubItems.Add("CODIGO SITUACION") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("DESCRIPCION_SITUACION", "", 0) : lvi.SubItems.Add("DESCRIPCION_SITUACION") : lvi.SubItems.Add("DESCRIPCION SITUACION") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("ANTIGUEDAD", "", 0) : lvi.SubItems.Add("ANTIGUEDAD") : lvi.SubItems.Add("ANTIGUEDAD") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("ADHERENTES_OS", "", 0) : lvi.SubItems.Add("ADHERENTES_OS") : lvi.SubItems.Add("ADHERENTES_OS OS") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("ADHERENTES_SF", "", 0) : lvi.SubItems.Add("ADHERENTES_SF") : lvi.SubItems.Add("ADHERENTES_SF SF") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("DEJOS_REGJUB", "", 0) : lvi.SubItems.Add("DEJOS_REGJUB") : lvi.SubItems.Add("REG. JUB.") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("CODIGO_CATEGORIA", "", 0) : lvi.SubItems.Add("CODIGO_CATEGORIA") : lvi.SubItems.Add("CODIGO CATEGORIA") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("DESCRIPCION_CATEGORIA", "", 0) : lvi.SubItems.Add("DESCRIPCION_CATEGORIA") : lvi.SubItems.Add("DESCRIPCION CATEGORIA") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("FECHA_CATEGORIA", "", 0) : lvi.SubItems.Add("FECHA_CATEGORIA") : lvi.SubItems.Add("FECHA CATEGORIA") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("CODIGO_CONVENIO", "", 0) : lvi.SubItems.Add("CODIGO_CONVENIO") : lvi.SubItems.Add("CODIGO CONVENIO") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("DESCRIPCION_CONVENIO", "", 0) : lvi.SubItems.Add("DESCRIPCION_CONVENIO") : lvi.SubItems.Add("DESCRIPCION CONVENIO") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("FUNCION", "", 0) : lvi.SubItems.Add("FUNCION") : lvi.SubItems.Add("FUNCION") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("CODIGO_AREA", "", 0) : lvi.SubItems.Add("CODIGO_AREA") : lvi.SubItems.Add("CODIGO AREA") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("DESCRIPCION_AREA", "", 0) : lvi.SubItems.Add("DESCRIPCION_AREA") : lvi.SubItems.Add("DESCRIPCION AREA") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("CODIGO_PARTICION", "", 0) : lvi.SubItems.Add("CODIGO_PARTICION") : lvi.SubItems.Add("CODIGO PARTICION") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("CORTE_CONTROL", "", 0) : lvi.SubItems.Add("CORTE_CONTROL") : lvi.SubItems.Add("CORTE CONTROL") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("DIAS_TRABAJADOS", "", 0) : lvi.SubItems.Add("DIAS_TRABAJADOS") : lvi.SubItems.Add("DIAS TRABAJADOS") : lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("BASICO", "", 0) : lvi.SubItems.Add("BASICO") : lvi.SubItems.Add("BASICO") : lvi.SubItems.Add("CAMPO_LEGAJO")
        ' Removes candidates that the caller already has, matching on subitem 1 against
        ' lvSeleccion's keys. For example, if lvSeleccion already contains the key CUIL, the CUIL
        ' row disappears from lv.
        For Each lvi In Me.lv.Items
            If Me.lvSeleccion.Items.ContainsKey(lvi.SubItems(1).Text) Then Me.lv.Items.RemoveByKey(lvi.SubItems(1).Text)
        Next
    End Sub
    ''' <summary>
    ''' Lists concepts that appear in liquidated receipts for a period range. Two dialogs run in
    ''' order: first the value kinds and concept types, then the range. Cancelling the first dialog
    ''' leaves lv untouched. Cancelling the second leaves lv empty, because lv is cleared between
    ''' the two dialogs.
    ''' </summary>
    Private Sub ConceptosLiquidadosToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConceptosLiquidadosToolStripButton.Click
        ' This local shadows the form's public cancelado field, so the outcome of the sub-dialogs
        ' never changes what the caller reads.
        Dim cancelado As Boolean
        Dim i1 As Boolean
        Dim i2 As Boolean
        Dim i3 As Boolean
        Dim i4 As Boolean
        Dim i5 As Boolean
        Dim i6 As Boolean
        Dim i7 As Boolean
        Dim i8 As Boolean
        Dim i9 As Boolean
        Dim i10 As Boolean
        Dim i11 As Boolean
        ' c1 to c5 record which of the five value kinds were ticked: monto, importe, porcentaje,
        ' precio and cantidad. i1 to i11 record the ticks for items 0 to 10 of chkTipos, which map
        ' to TIPO values 1 to 11 in the query.
        Dim c1 As Boolean
        Dim c2 As Boolean
        Dim c3 As Boolean
        Dim c4 As Boolean
        Dim c5 As Boolean
        ' Concept fields reset the Totaliza selector to index 0 and unlock it, undoing what the
        ' employee-record button set.
        Me.TotalizaToolStripButton.SelectedIndex = 0
        Me.TotalizaToolStripButton.Enabled = True
        ' The flags are copied out before Dispose. Disposing the default instance means My.Forms
        ' creates a fresh one next time, so earlier ticks do not carry over.
        With My.Forms.frmListadosMovimientosExportarSumarizadoXLSX_AgregarCampos_Opciones
            .ShowDialog()
            If Not .cancelado Then
                c1 = .chkMonto.Checked
                c2 = .chkImporte.Checked
                c3 = .chkPorcentaje.Checked
                c4 = .chkPrecio.Checked
                c5 = .chkCantidad.Checked
                i1 = .chkTipos.GetItemChecked(0)
                i2 = .chkTipos.GetItemChecked(1)
                i3 = .chkTipos.GetItemChecked(2)
                i4 = .chkTipos.GetItemChecked(3)
                i5 = .chkTipos.GetItemChecked(4)
                i6 = .chkTipos.GetItemChecked(5)
                i7 = .chkTipos.GetItemChecked(6)
                i8 = .chkTipos.GetItemChecked(7)
                i9 = .chkTipos.GetItemChecked(8)
                i10 = .chkTipos.GetItemChecked(9)
                i11 = .chkTipos.GetItemChecked(10)
                cancelado = False
            Else
                cancelado = True
            End If
            .Dispose()
        End With
        If Not cancelado Then
            ' Cleared before the period dialog runs, so a cancel there still leaves an empty list
            ' rather than the previous source's candidates.
            Me.lv.Items.Clear()
            With My.Forms.frmListadosMovimientosExportarSumarizadoXLSX_AgregarCampos_periodos
                .ShowDialog()
                If Not .cancelado Then
                    ' The connection and adapter are in Using blocks, so both are released even if
                    ' the query throws. The exception itself still propagates to the click
                    ' handler.
                    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()
                        Dim r As String
                        ' Each period is rebuilt as text in the form year/two-digit month, and
                        ' compared as strings with @DESDE and @HASTA. For example, month 3 becomes
                        ' "03" through RIGHT('00' + '3', 2), so months sort correctly. The inputs
                        ' therefore need the same padded shape: an unpadded "/3" sorts after
                        ' "/10". The type filter ORs "TIPO = n AND 1 = flag", where the flag is a
                        ' literal 1 or 0, so only ticked types pass, and with no type ticked no
                        ' rows return. DESCRIPCION comes from a TOP 1 subquery because it is not
                        ' part of the GROUP BY.
                        r = "SELECT CODIGO, TIPO, (SELECT TOP 1 DESCRIPCION FROM LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) >= @DESDE AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) <= @HASTA) AS DESCRIPCION FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) >= @DESDE AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) <= @HASTA AND (TIPO = 1 AND 1 = " & CInt(IIf(i1, 1, 0)) & " OR TIPO = 2 AND 1 = " & CInt(IIf(i2, 1, 0)) & " OR TIPO = 3 AND 1 = " & CInt(IIf(i3, 1, 0)) & " OR TIPO = 4 AND 1 = " & CInt(IIf(i4, 1, 0)) & " OR TIPO = 5 AND 1 = " & CInt(IIf(i5, 1, 0)) & " OR TIPO = 6 AND 1 = " & CInt(IIf(i6, 1, 0)) & " OR TIPO = 7 AND 1 = " & CInt(IIf(i7, 1, 0)) & " OR TIPO = 8 AND 1 = " & CInt(IIf(i8, 1, 0)) & " OR TIPO = 9 AND 1 = " & CInt(IIf(i9, 1, 0)) & " OR TIPO = 10 AND 1 = " & CInt(IIf(i10, 1, 0)) & " OR TIPO = 11 AND 1 = " & CInt(IIf(i11, 1, 0)) & ") GROUP BY CODIGO, TIPO ORDER BY CODIGO"
                        Using da As New SqlClient.SqlDataAdapter(r, cn)
                            ' The range text is passed as parameters exactly as typed. Only the
                            ' type flags are concatenated, and they are always the digits 0 or 1.
                            da.SelectCommand.Parameters.AddWithValue("@DESDE", .txtDesde.Text)
                            da.SelectCommand.Parameters.AddWithValue("@HASTA", .txtHasta.Text)
                            Dim dt As New DataTable
                            da.Fill(dt)
                            ' Each concept row yields one candidate per ticked value kind. For
                            ' code 101 with Monto and Cantidad ticked, keys MONTO_101 and
                            ' CANTIDAD_101 are added, tagged MONTO_CONCEPTO and CANTIDAD_CONCEPTO
                            ' in subitem 3.
                            For Each dr As DataRow In dt.Rows
                                If c1 Then
                                    Dim lvi2 As ListViewItem
                                    ' The header joins code, description and kind. This MONTO
                                    ' header has " - " before the bracket, while the other kinds
                                    ' put only a space there.
                                    lvi2 = Me.lv.Items.Add("MONTO_" & dr("codigo").ToString, "", 0) : lvi2.SubItems.Add("MONTO_" & dr("codigo").ToString) : lvi2.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " - [MONTO]") : lvi2.SubItems.Add("MONTO_CONCEPTO")
                                End If
                                If c2 Then
                                    Dim lvi2 As ListViewItem
                                    lvi2 = Me.lv.Items.Add("IMPORTE_" & dr("codigo").ToString, "", 0) : lvi2.SubItems.Add("IMPORTE_" & dr("codigo").ToString) : lvi2.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [IMPORTE]") : lvi2.SubItems.Add("IMPORTE_CONCEPTO")
                                End If
                                If c3 Then
                                    Dim lvi2 As ListViewItem
                                    lvi2 = Me.lv.Items.Add("PORCENTAJE_" & dr("codigo").ToString, "", 0) : lvi2.SubItems.Add("PORCENTAJE_" & dr("codigo").ToString) : lvi2.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [PORCENTAJE]") : lvi2.SubItems.Add("PORCENTAJE_CONCEPTO")
                                End If
                                If c4 Then
                                    Dim lvi2 As ListViewItem
                                    lvi2 = Me.lv.Items.Add("PRECIO_" & dr("codigo").ToString, "", 0) : lvi2.SubItems.Add("PRECIO_" & dr("codigo").ToString) : lvi2.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [PRECIO]") : lvi2.SubItems.Add("PRECIO_CONCEPTO")
                                End If
                                If c5 Then
                                    Dim lvi2 As ListViewItem
                                    lvi2 = Me.lv.Items.Add("CANTIDAD_" & dr("codigo").ToString, "", 0) : lvi2.SubItems.Add("CANTIDAD_" & dr("codigo").ToString) : lvi2.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [CANTIDAD]") : lvi2.SubItems.Add("CANTIDAD_CONCEPTO")
                                End If
                            Next
                        End Using
                    End Using
                End If
                .Dispose()
            End With
            ' Applies the same filter against lvSeleccion as the employee-record list. It runs
            ' even when the period dialog was cancelled, and then it has nothing to remove.
            For Each lvi As ListViewItem In Me.lv.Items
                If Me.lvSeleccion.Items.ContainsKey(lvi.SubItems(1).Text) Then Me.lv.Items.RemoveByKey(lvi.SubItems(1).Text)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Lists every concept in the CONCEPTOS table whose TIPO was ticked, with no period range and
    ''' no second dialog. Otherwise it follows the same option dialog, item layout and duplicate
    ''' filter as the liquidated-concepts button.
    ''' </summary>
    Private Sub PadronConceptosToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PadronConceptosToolStripButton.Click
        Dim cancelado As Boolean
        Dim i1 As Boolean
        Dim i2 As Boolean
        Dim i3 As Boolean
        Dim i4 As Boolean
        Dim i5 As Boolean
        Dim i6 As Boolean
        Dim i7 As Boolean
        Dim i8 As Boolean
        Dim i9 As Boolean
        Dim i10 As Boolean
        Dim i11 As Boolean
        Dim c1 As Boolean
        Dim c2 As Boolean
        Dim c3 As Boolean
        Dim c4 As Boolean
        Dim c5 As Boolean
        Me.TotalizaToolStripButton.SelectedIndex = 0
        Me.TotalizaToolStripButton.Enabled = True
        With My.Forms.frmListadosMovimientosExportarSumarizadoXLSX_AgregarCampos_Opciones
            .ShowDialog()
            If Not .cancelado Then
                c1 = .chkMonto.Checked
                c2 = .chkImporte.Checked
                c3 = .chkPorcentaje.Checked
                c4 = .chkPrecio.Checked
                c5 = .chkCantidad.Checked
                i1 = .chkTipos.GetItemChecked(0)
                i2 = .chkTipos.GetItemChecked(1)
                i3 = .chkTipos.GetItemChecked(2)
                i4 = .chkTipos.GetItemChecked(3)
                i5 = .chkTipos.GetItemChecked(4)
                i6 = .chkTipos.GetItemChecked(5)
                i7 = .chkTipos.GetItemChecked(6)
                i8 = .chkTipos.GetItemChecked(7)
                i9 = .chkTipos.GetItemChecked(8)
                i10 = .chkTipos.GetItemChecked(9)
                i11 = .chkTipos.GetItemChecked(10)
                cancelado = False
            Else
                cancelado = True
            End If
            .Dispose()
        End With
        ' As in the liquidated variant, cancelling the options dialog leaves the current
        ' candidates in place.
        If Not cancelado Then
            Me.lv.Items.Clear()
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()
                ' This uses the same 0/1 literal trick per TIPO, so an unticked type contributes a
                ' branch that is always false. SELECT * is read only for the codigo and
                ' descripcion columns below.
                Using da As New SqlClient.SqlDataAdapter("SELECT * FROM CONCEPTOS WHERE TIPO = 1 AND 1 = " & CInt(IIf(i1, 1, 0)) & " OR TIPO = 2 AND 1 = " & CInt(IIf(i2, 1, 0)) & " OR TIPO = 3 AND 1 = " & CInt(IIf(i3, 1, 0)) & " OR TIPO = 4 AND 1 = " & CInt(IIf(i4, 1, 0)) & " OR TIPO = 5 AND 1 = " & CInt(IIf(i5, 1, 0)) & " OR TIPO = 6 AND 1 = " & CInt(IIf(i6, 1, 0)) & " OR TIPO = 7 AND 1 = " & CInt(IIf(i7, 1, 0)) & " OR TIPO = 8 AND 1 = " & CInt(IIf(i8, 1, 0)) & " OR TIPO = 9 AND 1 = " & CInt(IIf(i9, 1, 0)) & " OR TIPO = 10 AND 1 = " & CInt(IIf(i10, 1, 0)) & " OR TIPO = 11 AND 1 = " & CInt(IIf(i11, 1, 0)) & " ORDER BY CODIGO", cn)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    ' The keys built here match the liquidated-concept keys, for example
                    ' IMPORTE_101. A concept chosen from either source therefore counts as a
                    ' duplicate for the other through lvSeleccion.
                    For Each dr As DataRow In dt.Rows
                        If c1 Then
                            Dim lvi2 As ListViewItem
                            lvi2 = Me.lv.Items.Add("MONTO_" & dr("codigo").ToString, "", 0) : lvi2.SubItems.Add("MONTO_" & dr("codigo").ToString) : lvi2.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [MONTO]") : lvi2.SubItems.Add("MONTO_CONCEPTO")
                        End If
                        If c2 Then
                            Dim lvi2 As ListViewItem
                            lvi2 = Me.lv.Items.Add("IMPORTE_" & dr("codigo").ToString, "", 0) : lvi2.SubItems.Add("IMPORTE_" & dr("codigo").ToString) : lvi2.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [IMPORTE]") : lvi2.SubItems.Add("IMPORTE_CONCEPTO")
                        End If
                        If c3 Then
                            Dim lvi2 As ListViewItem
                            lvi2 = Me.lv.Items.Add("PORCENTAJE_" & dr("codigo").ToString, "", 0) : lvi2.SubItems.Add("PORCENTAJE_" & dr("codigo").ToString) : lvi2.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [PORCENTAJE]") : lvi2.SubItems.Add("PORCENTAJE_CONCEPTO")
                        End If
                        If c4 Then
                            Dim lvi2 As ListViewItem
                            lvi2 = Me.lv.Items.Add("PRECIO_" & dr("codigo").ToString, "", 0) : lvi2.SubItems.Add("PRECIO_" & dr("codigo").ToString) : lvi2.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [PRECIO]") : lvi2.SubItems.Add("PRECIO_CONCEPTO")
                        End If
                        If c5 Then
                            Dim lvi2 As ListViewItem
                            lvi2 = Me.lv.Items.Add("CANTIDAD_" & dr("codigo").ToString, "", 0) : lvi2.SubItems.Add("CANTIDAD_" & dr("codigo").ToString) : lvi2.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [CANTIDAD]") : lvi2.SubItems.Add("CANTIDAD_CONCEPTO")
                        End If
                    Next
                End Using
            End Using
            For Each lvi As ListViewItem In Me.lv.Items
                If Me.lvSeleccion.Items.ContainsKey(lvi.SubItems(1).Text) Then Me.lv.Items.RemoveByKey(lvi.SubItems(1).Text)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Ticks every candidate currently in lv. Items already removed by the duplicate filter are not
    ''' affected.
    ''' </summary>
    Private Sub cmdTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTodo.Click
        For Each lvi As ListViewItem In Me.lv.Items
            lvi.Checked = True
        Next
    End Sub
    ''' <summary>
    ''' Clears every tick in lv. This does not remove items and does not touch lvSeleccion.
    ''' </summary>
    Private Sub cmdNinguno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNinguno.Click
        For Each lvi As ListViewItem In Me.lv.Items
            lvi.Checked = False
        Next
    End Sub
End Class
