''' <summary>
''' Dialog that offers candidate export columns in the lv list, filled from one of three sources: a
''' fixed set of employee-record fields, the concepts paid in a settlement picked through
''' frmBuscarLiquidacion, or the whole CONCEPTOS table. The last two sources are filtered by an
''' options dialog. Every item stores its key in SubItems(1), a caption in SubItems(2) and a
''' category tag such as CAMPO_LEGAJO or MONTO_CONCEPTO in SubItems(3). After each fill, entries
''' whose key already exists in lvSeleccion are removed, so the caller must assign lvSeleccion
''' before any source button is used. Aceptar and Cancelar only hide the form, so lv and cancelado
''' can still be read by the code that showed it.
''' </summary>
Public Class frmListadosMovimientosExportarLiquidacionXLSX_Agregar_campos
  ''' <summary>
  ''' Set by the Aceptar and Cancelar handlers. Escape also runs the Cancelar handler, because
  ''' cmdCancelar is the form's CancelButton. It starts True, so closing the dialog without
  ''' Aceptar counts as a cancel.
  ''' </summary>
  Public cancelado As Boolean = True
  ''' <summary>
  ''' List of columns already chosen, supplied by the caller and never assigned in this class. Its
  ''' item keys are compared with the field keys built here, so its items must use the same strings
  ''' (e.g. LEGAJO or MONTO_105) for the filtering to work.
  ''' </summary>
  Public lvSeleccion As ListView

  Private Sub frmListadosMovimientosExportarXLSXDialogoColumnas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' Starts at index 0, the same value the two concept sources set; only the employee-record
    ' source moves it to 1 and locks it.
    Me.TotalizaToolStripButton.SelectedIndex = 0
  End Sub

  'Aceptar
  Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
    Me.cancelado = False

    ' Hide rather than Close keeps the instance and the checks in lv alive, so the code that
    ' showed the dialog can still read them after ShowDialog returns.
    Me.Hide()
  End Sub

  'Cancelar
  Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
    ' Set explicitly because an earlier Aceptar on the same hidden instance may have left it
    ' False.
    Me.cancelado = True

    Me.Hide()
  End Sub

#Region "Datos legajo"
  ''' <summary>
  ''' Fills lv with a fixed list of employee-record fields; no dialog or database is involved.
  ''' </summary>
  Private Sub DatosLegajosToolStripButton_Click(sender As Object, e As EventArgs) Handles DatosLegajosToolStripButton.Click
    ' Employee fields force index 1 and disable the selector so it cannot be changed while this
    ' list is shown; the concept sources re-enable it.
    Me.TotalizaToolStripButton.SelectedIndex = 1
    Me.TotalizaToolStripButton.Enabled = False

    ' Replaces whatever an earlier source put in the list.
    Me.lv.Items.Clear()

    Dim lvi As ListViewItem

    ' Each entry uses the field name as item key, empty item text and image 0; SubItems(1) repeats
    ' the key for the removal loop below, SubItems(2) is the caption and SubItems(3) tags the
    ' entry as an employee-record field.
    lvi = Me.lv.Items.Add("LEGAJO", "", 0)
    lvi.SubItems.Add("LEGAJO")
    lvi.SubItems.Add("LEGAJO")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("NOMBRE", "", 0)
    lvi.SubItems.Add("NOMBRE")
    lvi.SubItems.Add("NOMBRE")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("TIPO_DOCUMENTO", "", 0)
    lvi.SubItems.Add("TIPO_DOCUMENTO")
    lvi.SubItems.Add("TIPO DOCUMENTO")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("NUMERO_DOCUMENTO", "", 0)
    lvi.SubItems.Add("NUMERO_DOCUMENTO")
    lvi.SubItems.Add("NUMERO DOCUMENTO")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("NACIMIENTO", "", 0)
    lvi.SubItems.Add("NACIMIENTO")
    lvi.SubItems.Add("NACIMIENTO")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("EDAD", "", 0)
    lvi.SubItems.Add("EDAD")
    lvi.SubItems.Add("EDAD")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("CUIL", "", 0)
    lvi.SubItems.Add("CUIL")
    lvi.SubItems.Add("CUIL")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("SEXO", "", 0)
    lvi.SubItems.Add("SEXO")
    lvi.SubItems.Add("SEXO")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("NACIONALIDAD", "", 0)
    lvi.SubItems.Add("NACIONALIDAD")
    lvi.SubItems.Add("NACIONALIDAD")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("ESTADO_CIVIL", "", 0)
    lvi.SubItems.Add("ESTADO_CIVIL")
    lvi.SubItems.Add("ESTADO CIVIL")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("TITULO", "", 0)
    lvi.SubItems.Add("TITULO")
    lvi.SubItems.Add("TITULO")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("INGRESO", "", 0)
    lvi.SubItems.Add("INGRESO")
    lvi.SubItems.Add("INGRESO")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("EGRESO", "", 0)
    lvi.SubItems.Add("EGRESO")
    lvi.SubItems.Add("EGRESO")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("ANTIGUEDAD_ACUMULADA", "", 0)
    lvi.SubItems.Add("ANTIGUEDAD_ACUMULADA")
    lvi.SubItems.Add("ANTIGUEDAD_ACUMULADA")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("CONDICION", "", 0)
    lvi.SubItems.Add("CONDICION")
    lvi.SubItems.Add("CONDICION")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("CODIGO_SITUACION", "", 0)
    lvi.SubItems.Add("CODIGO_SITUACION")
    lvi.SubItems.Add("CODIGO SITUACION")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("DESCRIPCION_SITUACION", "", 0)
    lvi.SubItems.Add("DESCRIPCION_SITUACION")
    lvi.SubItems.Add("DESCRIPCION SITUACION")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("ANTIGUEDAD", "", 0)
    lvi.SubItems.Add("ANTIGUEDAD")
    lvi.SubItems.Add("ANTIGUEDAD")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("ADHERENTES_OS", "", 0)
    lvi.SubItems.Add("ADHERENTES_OS")
    lvi.SubItems.Add("ADHERENTES_OS OS")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("ADHERENTES_SF", "", 0)
    lvi.SubItems.Add("ADHERENTES_SF")
    lvi.SubItems.Add("ADHERENTES_SF SF")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("DEJOS_REGJUB", "", 0)
    lvi.SubItems.Add("DEJOS_REGJUB")
    ' Caption and key differ here, so anything matching on the key must use DEJOS_REGJUB, not the
    ' caption text.
    lvi.SubItems.Add("REG. JUB.")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("CODIGO_CATEGORIA", "", 0)
    lvi.SubItems.Add("CODIGO_CATEGORIA")
    lvi.SubItems.Add("CODIGO CATEGORIA")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("DESCRIPCION_CATEGORIA", "", 0)
    lvi.SubItems.Add("DESCRIPCION_CATEGORIA")
    lvi.SubItems.Add("DESCRIPCION CATEGORIA")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("FECHA_CATEGORIA", "", 0)
    lvi.SubItems.Add("FECHA_CATEGORIA")
    lvi.SubItems.Add("FECHA CATEGORIA")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("CODIGO_CONVENIO", "", 0)
    lvi.SubItems.Add("CODIGO_CONVENIO")
    lvi.SubItems.Add("CODIGO CONVENIO")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("DESCRIPCION_CONVENIO", "", 0)
    lvi.SubItems.Add("DESCRIPCION_CONVENIO")
    lvi.SubItems.Add("DESCRIPCION CONVENIO")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("FUNCION", "", 0)
    lvi.SubItems.Add("FUNCION")
    lvi.SubItems.Add("FUNCION")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("CODIGO_AREA", "", 0)
    lvi.SubItems.Add("CODIGO_AREA")
    lvi.SubItems.Add("CODIGO AREA")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("DESCRIPCION_AREA", "", 0)
    lvi.SubItems.Add("DESCRIPCION_AREA")
    lvi.SubItems.Add("DESCRIPCION AREA")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("CODIGO_PARTICION", "", 0)
    lvi.SubItems.Add("CODIGO_PARTICION")
    lvi.SubItems.Add("CODIGO PARTICION")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("CORTE_CONTROL", "", 0)
    lvi.SubItems.Add("CORTE_CONTROL")
    lvi.SubItems.Add("CORTE CONTROL")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("DIAS_TRABAJADOS", "", 0)
    lvi.SubItems.Add("DIAS_TRABAJADOS")
    lvi.SubItems.Add("DIAS TRABAJADOS")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    lvi = Me.lv.Items.Add("BASICO", "", 0)
    lvi.SubItems.Add("BASICO")
    lvi.SubItems.Add("BASICO")
    lvi.SubItems.Add("CAMPO_LEGAJO")

    'Quito los ya presentes en las columnas seleccionadas
    For Each lvi In Me.lv.Items
      ' Matches by key (SubItems(1)) against lvSeleccion, so a field already chosen is not offered
      ' twice; e.g. if lvSeleccion holds an item keyed CUIL, the CUIL entry is removed here.
      If Me.lvSeleccion.Items.ContainsKey(lvi.SubItems(1).Text) Then
        Me.lv.Items.RemoveByKey(lvi.SubItems(1).Text)
      End If
    Next
  End Sub
#End Region

#Region "Conceptos liquidados"
  ''' <summary>
  ''' Asks which concept types and value kinds to offer, then which settlement to read, and lists
  ''' one entry per checked value kind for each concept paid in that settlement.
  ''' </summary>
  Private Sub ConceptosLiquidadosToolStripButton_Click(sender As Object, e As EventArgs) Handles ConceptosLiquidadosToolStripButton.Click
    ' Concept lists reset the selector to index 0 and unlock it after the employee-record source
    ' may have disabled it.
    Me.TotalizaToolStripButton.SelectedIndex = 0
    Me.TotalizaToolStripButton.Enabled = True

    Dim lvi As ListViewItem
    Dim vChkTipo1 As Boolean
    Dim vChkTipo2 As Boolean
    Dim vChkTipo3 As Boolean
    Dim vChkTipo4 As Boolean
    Dim vChkTipo5 As Boolean
    Dim vChkTipo6 As Boolean
    Dim vChkTipo7 As Boolean
    Dim vChkTipo8 As Boolean
    Dim vChkTipo9 As Boolean
    Dim vChkTipo10 As Boolean
    Dim vChkTipo11 As Boolean
    Dim vChkMonto As Boolean
    Dim vChkImporte As Boolean
    Dim vChkPorcentaje As Boolean
    Dim vChkPrecio As Boolean
    Dim vChkCantidad As Boolean

    Dim vCancelado As Boolean

    ' The options dialog is used through its default instance; its choices are copied to locals
    ' before Dispose, and after disposal the next access gets a fresh instance with its designer
    ' defaults.
    With frmListadosMovimientosExportarLiquidacionXLSX_AgregarCampos_Opciones
      .ShowDialog()

      If Not (.cancelado) Then
        vChkMonto = .chkMonto.Checked
        vChkImporte = .chkImporte.Checked
        vChkPorcentaje = .chkPorcentaje.Checked
        vChkPrecio = .chkPrecio.Checked
        vChkCantidad = .chkCantidad.Checked
        ' chkTipos must have at least eleven items; index 0 maps to TIPO 1, up to index 10 for
        ' TIPO 11.
        vChkTipo1 = .chkTipos.GetItemChecked(0)
        vChkTipo2 = .chkTipos.GetItemChecked(1)
        vChkTipo3 = .chkTipos.GetItemChecked(2)
        vChkTipo4 = .chkTipos.GetItemChecked(3)
        vChkTipo5 = .chkTipos.GetItemChecked(4)
        vChkTipo6 = .chkTipos.GetItemChecked(5)
        vChkTipo7 = .chkTipos.GetItemChecked(6)
        vChkTipo8 = .chkTipos.GetItemChecked(7)
        vChkTipo9 = .chkTipos.GetItemChecked(8)
        vChkTipo10 = .chkTipos.GetItemChecked(9)
        vChkTipo11 = .chkTipos.GetItemChecked(10)

        vCancelado = False
      Else
        vCancelado = True
      End If

      .Dispose()
    End With

    ' On cancel the current list is left untouched.
    If Not (vCancelado) Then
      ' Cleared before the settlement search, so cancelling that second dialog leaves the list
      ' empty rather than restoring the previous one.
      Me.lv.Items.Clear()

      With frmBuscarLiquidacion
        .ShowDialog()

        'Cargo
        If Not (.cancelado) Then
          Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            ' Each type becomes 'TIPO = n AND 1 = flag' with flag 1 or 0, and AND binds tighter
            ' than OR, so only checked types match; e.g. with types 1 and 3 checked, TIPO 2 rows
            ' meet 'AND 1 = 0' and drop out, and with none checked no row matches. The OR chain is
            ' parenthesised so the period filter applies to all of it. GROUP BY gives one row per
            ' type and code, the subquery fetching one DESCRIPCION for that code in the same
            ' period; the ORDER BY sorts by type then code, e.g. type 2 code 150 gives 2000150.
            Using da As New SqlClient.SqlDataAdapter("SELECT TIPO, CODIGO, (SELECT TOP 1 DESCRIPCION FROM LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND X.ANIO = " & .anio & " AND X.MES = " & .mes & " AND X.LIQUIDACION = " & .liquidacion & ") AS DESCRIPCION FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = " & .anio & " AND MES = " & .mes & " AND LIQUIDACION = " & .liquidacion & " AND (TIPO = 1 AND 1 = " & CInt(IIf(vChkTipo1, 1, 0)) & " OR TIPO = 2 AND 1 = " & CInt(IIf(vChkTipo2, 1, 0)) & " OR TIPO = 3 AND 1 = " & CInt(IIf(vChkTipo3, 1, 0)) & " OR TIPO = 4 AND 1 = " & CInt(IIf(vChkTipo4, 1, 0)) & " OR TIPO = 5 AND 1 = " & CInt(IIf(vChkTipo5, 1, 0)) & " OR TIPO = 6 AND 1 = " & CInt(IIf(vChkTipo6, 1, 0)) & " OR TIPO = 7 AND 1 = " & CInt(IIf(vChkTipo7, 1, 0)) & " OR TIPO = 8 AND 1 = " & CInt(IIf(vChkTipo8, 1, 0)) & " OR TIPO = 9 AND 1 = " & CInt(IIf(vChkTipo9, 1, 0)) & " OR TIPO = 10 AND 1 = " & CInt(IIf(vChkTipo10, 1, 0)) & " OR TIPO = 11 AND 1 = " & CInt(IIf(vChkTipo11, 1, 0)) & ") GROUP BY TIPO, CODIGO ORDER BY TIPO * 1000000 + CODIGO", cn)
              Dim dt As New DataTable

              da.Fill(dt)

              ' Each row yields up to five entries, one per checked value kind, keyed by kind
              ' prefix plus code; e.g. code 105 with Monto and Importe checked gives MONTO_105 and
              ' IMPORTE_105.
              For Each dr As DataRow In dt.Rows
                If (vChkMonto) Then
                  lvi = Me.lv.Items.Add("MONTO_" & dr("codigo").ToString, "", 0)
                  lvi.SubItems.Add("MONTO_" & dr("codigo").ToString)
                  ' Only the MONTO caption puts ' - ' before its bracketed tag; the other kinds
                  ' append the tag after a single space.
                  lvi.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " - [MONTO]")
                  ' The tag names the value kind only; the concept code is carried just in the key
                  ' and the caption.
                  lvi.SubItems.Add("MONTO_CONCEPTO")
                End If

                If (vChkImporte) Then
                  lvi = Me.lv.Items.Add("IMPORTE_" & dr("codigo").ToString, "", 0)
                  lvi.SubItems.Add("IMPORTE_" & dr("codigo").ToString)
                  lvi.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [IMPORTE]")
                  lvi.SubItems.Add("IMPORTE_CONCEPTO")
                End If

                If (vChkPorcentaje) Then
                  lvi = Me.lv.Items.Add("PORCENTAJE_" & dr("codigo").ToString, "", 0)
                  lvi.SubItems.Add("PORCENTAJE_" & dr("codigo").ToString)
                  lvi.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [PORCENTAJE]")
                  lvi.SubItems.Add("PORCENTAJE_CONCEPTO")
                End If

                If (vChkPrecio) Then
                  lvi = Me.lv.Items.Add("PRECIO_" & dr("codigo").ToString, "", 0)
                  lvi.SubItems.Add("PRECIO_" & dr("codigo").ToString)
                  lvi.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [PRECIO]")
                  lvi.SubItems.Add("PRECIO_CONCEPTO")
                End If

                If (vChkCantidad) Then
                  lvi = Me.lv.Items.Add("CANTIDAD_" & dr("codigo").ToString, "", 0)
                  lvi.SubItems.Add("CANTIDAD_" & dr("codigo").ToString)
                  lvi.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [CANTIDAD]")
                  lvi.SubItems.Add("CANTIDAD_CONCEPTO")
                End If
              Next
            End Using
          End Using
        End If

        ' Disposed whether or not the search was cancelled, so the next use starts from a new
        ' default instance.
        .Dispose()
      End With

      'Quito los que ya han sido seleccionados
      For Each lvi In Me.lv.Items
        ' Same removal by key as the employee source; it also runs when the settlement search was
        ' cancelled, in which case the list is already empty.
        If Me.lvSeleccion.Items.ContainsKey(lvi.SubItems(1).Text) Then
          Me.lv.Items.RemoveByKey(lvi.SubItems(1).Text)
        End If
      Next
    End If
  End Sub
#End Region

#Region "Padrón de conceptos"
  ''' <summary>
  ''' Same flow as the settled-concepts source, but it reads every concept from the CONCEPTOS table,
  ''' with no settlement or period to choose.
  ''' </summary>
  Private Sub PadronConceptosToolStripButton_Click(sender As Object, e As EventArgs) Handles PadronConceptosToolStripButton.Click
    Me.TotalizaToolStripButton.SelectedIndex = 0
    Me.TotalizaToolStripButton.Enabled = True

    Dim lvi As ListViewItem
    Dim vChkTipo1 As Boolean
    Dim vChkTipo2 As Boolean
    Dim vChkTipo3 As Boolean
    Dim vChkTipo4 As Boolean
    Dim vChkTipo5 As Boolean
    Dim vChkTipo6 As Boolean
    Dim vChkTipo7 As Boolean
    Dim vChkTipo8 As Boolean
    Dim vChkTipo9 As Boolean
    Dim vChkTipo10 As Boolean
    Dim vChkTipo11 As Boolean
    Dim vChkMonto As Boolean
    Dim vChkImporte As Boolean
    Dim vChkPorcentaje As Boolean
    Dim vChkPrecio As Boolean
    Dim vChkCantidad As Boolean

    Dim vCancelado As Boolean

    With frmListadosMovimientosExportarLiquidacionXLSX_AgregarCampos_Opciones
      .ShowDialog()

      If Not (.cancelado) Then
        vChkMonto = .chkMonto.Checked
        vChkImporte = .chkImporte.Checked
        vChkPorcentaje = .chkPorcentaje.Checked
        vChkPrecio = .chkPrecio.Checked
        vChkCantidad = .chkCantidad.Checked
        vChkTipo1 = .chkTipos.GetItemChecked(0)
        vChkTipo2 = .chkTipos.GetItemChecked(1)
        vChkTipo3 = .chkTipos.GetItemChecked(2)
        vChkTipo4 = .chkTipos.GetItemChecked(3)
        vChkTipo5 = .chkTipos.GetItemChecked(4)
        vChkTipo6 = .chkTipos.GetItemChecked(5)
        vChkTipo7 = .chkTipos.GetItemChecked(6)
        vChkTipo8 = .chkTipos.GetItemChecked(7)
        vChkTipo9 = .chkTipos.GetItemChecked(8)
        vChkTipo10 = .chkTipos.GetItemChecked(9)
        vChkTipo11 = .chkTipos.GetItemChecked(10)

        vCancelado = False
      Else
        vCancelado = True
      End If

      .Dispose()
    End With

    ' A cancelled options dialog leaves the current list as it was.
    If Not (vCancelado) Then
      Me.lv.Items.Clear()

      Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        cn.Open()

        ' Same 'TIPO = n AND 1 = flag' filter, here forming the whole WHERE clause, so no
        ' surrounding parentheses are needed. Descriptions come straight from each CONCEPTOS row.
        ' ORDER BY TIPO * 100000 + CODIGO sorts by type then code, e.g. type 3 code 42 gives
        ' 300042.
        Using da As New SqlClient.SqlDataAdapter("SELECT * FROM CONCEPTOS WHERE TIPO = 1 AND 1 = " & CInt(IIf(vChkTipo1, 1, 0)) & " OR TIPO = 2 AND 1 = " & CInt(IIf(vChkTipo2, 1, 0)) & " OR TIPO = 3 AND 1 = " & CInt(IIf(vChkTipo3, 1, 0)) & " OR TIPO = 4 AND 1 = " & CInt(IIf(vChkTipo4, 1, 0)) & " OR TIPO = 5 AND 1 = " & CInt(IIf(vChkTipo5, 1, 0)) & " OR TIPO = 6 AND 1 = " & CInt(IIf(vChkTipo6, 1, 0)) & " OR TIPO = 7 AND 1 = " & CInt(IIf(vChkTipo7, 1, 0)) & " OR TIPO = 8 AND 1 = " & CInt(IIf(vChkTipo8, 1, 0)) & " OR TIPO = 9 AND 1 = " & CInt(IIf(vChkTipo9, 1, 0)) & " OR TIPO = 10 AND 1 = " & CInt(IIf(vChkTipo10, 1, 0)) & " OR TIPO = 11 AND 1 = " & CInt(IIf(vChkTipo11, 1, 0)) & " ORDER BY TIPO * 100000 + CODIGO", cn)
          Dim dt As New DataTable

          da.Fill(dt)

          ' Builds the same keys, captions and tags as the settled-concepts source, so a concept
          ' gets identical keys from either source, e.g. MONTO_105 from both.
          For Each dr As DataRow In dt.Rows
            If (vChkMonto) Then
              lvi = Me.lv.Items.Add("MONTO_" & dr("codigo").ToString, "", 0)
              lvi.SubItems.Add("MONTO_" & dr("codigo").ToString)
              lvi.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [MONTO]")
              lvi.SubItems.Add("MONTO_CONCEPTO")
            End If

            If (vChkImporte) Then
              lvi = Me.lv.Items.Add("IMPORTE_" & dr("codigo").ToString, "", 0)
              lvi.SubItems.Add("IMPORTE_" & dr("codigo").ToString)
              lvi.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [IMPORTE]")
              lvi.SubItems.Add("IMPORTE_CONCEPTO")
            End If

            If (vChkPorcentaje) Then
              lvi = Me.lv.Items.Add("PORCENTAJE_" & dr("codigo").ToString, "", 0)
              lvi.SubItems.Add("PORCENTAJE_" & dr("codigo").ToString)
              lvi.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [PORCENTAJE]")
              lvi.SubItems.Add("PORCENTAJE_CONCEPTO")
            End If

            If (vChkPrecio) Then
              lvi = Me.lv.Items.Add("PRECIO_" & dr("codigo").ToString, "", 0)
              lvi.SubItems.Add("PRECIO_" & dr("codigo").ToString)
              lvi.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [PRECIO]")
              lvi.SubItems.Add("PRECIO_CONCEPTO")
            End If

            If (vChkCantidad) Then
              lvi = Me.lv.Items.Add("CANTIDAD_" & dr("codigo").ToString, "", 0)
              lvi.SubItems.Add("CANTIDAD_" & dr("codigo").ToString)
              lvi.SubItems.Add(dr("codigo").ToString & " - " & dr("descripcion").ToString & " [CANTIDAD]")
              lvi.SubItems.Add("CANTIDAD_CONCEPTO")
            End If
          Next
        End Using
      End Using

      'Quito los que ya han sido seleccionados
      For Each lvi In Me.lv.Items
        ' A key already in lvSeleccion is dropped whichever source produced it, e.g. PRECIO_20
        ' chosen earlier from the settled-concepts list is not offered again here.
        If Me.lvSeleccion.Items.ContainsKey(lvi.SubItems(1).Text) Then
          Me.lv.Items.RemoveByKey(lvi.SubItems(1).Text)
        End If
      Next
    End If
  End Sub
#End Region

  'Seleccionar todo
  Private Sub cmdTodo_Click(sender As Object, e As EventArgs) Handles cmdTodo.Click
    ' Checks every entry in the current list, whichever source filled it.
    For Each lvi As ListViewItem In Me.lv.Items
      lvi.Checked = True
    Next
  End Sub

  'Seleccionar ninguno
  Private Sub cmdNinguno_Click(sender As Object, e As EventArgs) Handles cmdNinguno.Click
    ' Clears every check box in the current list; the items themselves stay.
    For Each lvi As ListViewItem In Me.lv.Items
      lvi.Checked = False
    Next
  End Sub
End Class
