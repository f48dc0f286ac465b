Imports BrimeLin
Imports QuaneVan

''' <summary>
''' Exports one liquidation to a workbook laid out by a user template (cPlantillaLiquidacionXLSX), one row per receipt.
''' Templates are kept as XML in PLANTILLAS_XLSX, one row per name (mPlantillasXLSX). The columns are added with
''' the frmListadosMovimientosExportarLiquidacionXLSX_* dialogs and edited in the grid; the page, format and data options are on the
''' Propiedades tab.
''' </summary>
Public Class frmListadosMovimientosExportarLiquidacionXLSX

    ''' <summary>
    ''' The template being edited; its dtColumnas is what the grid shows.
    ''' </summary>
    Private WithEvents plantilla As cPlantillaLiquidacionXLSX
    ''' <summary>
    ''' Name under which the template is stored, empty for a new one.
    ''' </summary>
    Private nombre_plantilla As String = ""

    ''' <summary>
    ''' Setting Text does not raise LostFocus, so the handler is called directly to fill the
    ''' liquidation description for the active period.
    ''' </summary>
    Private Sub frmListadosMovimientosExportarLiquidacionXLSX_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        If ANIO_ACTIVADO <> 0 Then
            txtPeriodo.Text = PERIODO_LIQUIDACION_ACTIVO()
            txtPeriodo_LostFocus(sender, e)
        End If
        CargarPlantillas(lvPlantillas)
        ' A blank template is created at once, so plantilla is never Nothing when the other
        ' handlers use it.
        NuevaPlantilla()
    End Sub

#Region "Plantillas"

    Private Sub NuevaPlantilla()
        ' Because plantilla is WithEvents, assigning a new instance moves the Progreso handler
        ' onto it.
        plantilla = New cPlantillaLiquidacionXLSX
        nombre_plantilla = ""
        MostrarPlantilla()
    End Sub

    ''' <summary>
    ''' Loads the stored template of that name.
    ''' </summary>
    Private Sub AbrirPlantilla(nombre As String)
        ' The XML is parsed into a separate object, so a template that cannot be read leaves the
        ' current template and its name untouched.
        Dim xml As String = LeerPlantilla(nombre)
        Dim nueva As New cPlantillaLiquidacionXLSX
        Try
            nueva.LoadCadenaXML(xml)
        Catch ex As Exception
            MessageBox.Show("La plantilla " & nombre & " no se puede leer: " & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        plantilla = nueva
        nombre_plantilla = nombre
        MostrarPlantilla()
    End Sub

    ''' <summary>
    ''' Shows the template's columns in the grid and its options on the Propiedades tab.
    ''' </summary>
    Private Sub MostrarPlantilla()
        dgColumnas.AutoGenerateColumns = False
        dgColumnas.DataSource = plantilla.dtColumnas
        txtTitulo1.Text = plantilla.titulo1
        txtTitulo2.Text = plantilla.titulo2
        txtTitulo3.Text = plantilla.titulo3
        ' Any orientacion other than 0 shows as the second entry; a tamano_papel outside 0 to 2,
        ' for example 5, shows as the first paper size.
        cboOrientacion.SelectedIndex = If(plantilla.orientacion = 0, 0, 1)
        cboTamanoPapel.SelectedIndex = If(plantilla.tamano_papel >= 0 AndAlso plantilla.tamano_papel <= 2, plantilla.tamano_papel, 0)
        ' A tipo_ajuste of 0 selects fitting by percentage, and any other value selects fitting by
        ' pages.
        optAjustePorcentaje.Checked = (plantilla.tipo_ajuste = 0)
        optAjustePaginas.Checked = (plantilla.tipo_ajuste <> 0)
        ' A NumericUpDown throws when Value falls outside Minimum to Maximum, so stored numbers
        ' are clamped: a value above Maximum shows as Maximum, and one below Minimum shows as
        ' Minimum.
        txtAjustarPorcentaje.Value = Math.Min(Math.Max(plantilla.ajustar_porcentaje, txtAjustarPorcentaje.Minimum), txtAjustarPorcentaje.Maximum)
        txtAjustarAncho.Value = Math.Min(Math.Max(plantilla.ajustar_ancho, txtAjustarAncho.Minimum), txtAjustarAncho.Maximum)
        txtAjustarLargo.Value = Math.Min(Math.Max(plantilla.ajustar_largo, txtAjustarLargo.Minimum), txtAjustarLargo.Maximum)
        cboFuente.Text = plantilla.fuente
        txtTamanoFuente.Value = Math.Min(Math.Max(plantilla.tamano_fuente, txtTamanoFuente.Minimum), txtTamanoFuente.Maximum)
        chkSombrearTitulos.Checked = plantilla.sombrear_titulos_columna
        chkSombrearIntercalado.Checked = plantilla.sombrear_intercalado
        chkSombrearTotales.Checked = plantilla.sombrear_totales_columna
        chkSepararColumnas.Checked = plantilla.separar_columnas_lineas
        chkSepararFilas.Checked = plantilla.separar_filas_lineas
        ' A stored field that is not in the combo list, or a Nothing turned into "", gives IndexOf
        ' -1, and Math.Max turns that into 0, the first entry.
        cboOrden.SelectedIndex = Math.Max(cboOrden.Items.IndexOf(If(plantilla.CampoOrderBy, "")), 0)
        cboGrupo.SelectedIndex = Math.Max(cboGrupo.Items.IndexOf(If(plantilla.CampoGroupBy, "")), 0)
        txtFiltro.Text = plantilla.filtro
        chkTotalesFila.Checked = plantilla.totales_fila
        PlantillaToolStripStatusLabel.Text = If(nombre_plantilla = "", "Plantilla nueva", "Plantilla: " & nombre_plantilla)
    End Sub

    ''' <summary>
    ''' Copies the Propiedades tab back into the template.
    ''' </summary>
    Private Sub LeerPropiedades()
        ' EndEdit commits a cell still being edited, so dtColumnas holds it before the template is
        ' saved or generated.
        dgColumnas.EndEdit()
        plantilla.titulo1 = txtTitulo1.Text
        plantilla.titulo2 = txtTitulo2.Text
        plantilla.titulo3 = txtTitulo3.Text
        plantilla.orientacion = CShort(cboOrientacion.SelectedIndex)
        plantilla.tamano_papel = cboTamanoPapel.SelectedIndex
        ' Only 0 or 1 is written back, whatever other value the template was loaded with.
        plantilla.tipo_ajuste = If(optAjustePorcentaje.Checked, 0, 1)
        plantilla.ajustar_porcentaje = txtAjustarPorcentaje.Value
        plantilla.ajustar_ancho = CInt(txtAjustarAncho.Value)
        plantilla.ajustar_largo = CInt(txtAjustarLargo.Value)
        plantilla.fuente = cboFuente.Text
        plantilla.tamano_fuente = txtTamanoFuente.Value
        plantilla.sombrear_titulos_columna = chkSombrearTitulos.Checked
        plantilla.sombrear_intercalado = chkSombrearIntercalado.Checked
        plantilla.sombrear_totales_columna = chkSombrearTotales.Checked
        plantilla.separar_columnas_lineas = chkSepararColumnas.Checked
        plantilla.separar_filas_lineas = chkSepararFilas.Checked
        plantilla.CampoOrderBy = cboOrden.Text
        plantilla.CampoGroupBy = cboGrupo.Text
        plantilla.filtro = txtFiltro.Text
        plantilla.totales_fila = chkTotalesFila.Checked
    End Sub

    ''' <summary>
    ''' Stores the template under nombre, replacing a stored one of the same name.
    ''' </summary>
    Private Sub GrabarPlantilla(nombre As String)
        ' The Propiedades tab is read first, so edits not yet copied into the template are
        ' included in the stored XML.
        LeerPropiedades()
        mPlantillasXLSX.GrabarPlantilla(nombre, plantilla.CodigoXML.OuterXml)
        nombre_plantilla = nombre
        PlantillaToolStripStatusLabel.Text = "Plantilla: " & nombre_plantilla
        ' The list is reloaded so that the saved name appears in it and is found by the next
        ' Guardar como.
        CargarPlantillas(lvPlantillas)
    End Sub

    Private Sub lvPlantillas_DoubleClick(sender As Object, e As EventArgs) Handles lvPlantillas.DoubleClick
        If lvPlantillas.SelectedItems.Count = 0 Then Exit Sub
        ' The template being edited is replaced as it stands, with no prompt about changes.
        AbrirPlantilla(lvPlantillas.SelectedItems(0).Text)
    End Sub

    Private Sub lvPlantillas_KeyDown(sender As Object, e As KeyEventArgs) Handles lvPlantillas.KeyDown
        If e.KeyCode = Keys.Enter AndAlso lvPlantillas.SelectedItems.Count > 0 Then
            AbrirPlantilla(lvPlantillas.SelectedItems(0).Text)
        End If
    End Sub

    Private Sub NuevaToolStripButton_Click(sender As Object, e As EventArgs) Handles NuevaToolStripButton.Click
        NuevaPlantilla()
    End Sub

    Private Sub GuardarToolStripButton_Click(sender As Object, e As EventArgs) Handles GuardarToolStripButton.Click
        ' A template with no name yet goes through Guardar como to get one.
        If nombre_plantilla = "" Then
            GuardarComoToolStripButton_Click(sender, e)
        Else
            GrabarPlantilla(nombre_plantilla)
        End If
    End Sub

    Private Sub GuardarComoToolStripButton_Click(sender As Object, e As EventArgs) Handles GuardarComoToolStripButton.Click
        Dim nombre As String = ""
        With frmListadosMovimientosExportarLiquidacionXLSX_Nombre
            ' The dialog starts with the current name; nombre stays "" on cancel or on an empty
            ' entry, and that ends the save.
            .txtNombre.Text = nombre_plantilla
            .ShowDialog()
            If Not .cancelado Then nombre = .txtNombre.Text
            ' Disposing the default instance means the next use builds a fresh dialog, not one
            ' holding the last entry.
            .Dispose()
        End With
        If nombre = "" Then Exit Sub
        ' Saving again under the template's own name asks nothing; any other existing name asks
        ' first, and No is the default.
        If nombre <> nombre_plantilla AndAlso lvPlantillas.Items.ContainsKey(nombre) Then
            If MessageBox.Show("Ya existe una plantilla con ese nombre. ¿Desea reemplazarla?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        End If
        GrabarPlantilla(nombre)
    End Sub

    Private Sub EliminarToolStripButton_Click(sender As Object, e As EventArgs) Handles EliminarToolStripButton.Click
        If lvPlantillas.SelectedItems.Count = 0 Then Exit Sub
        Dim nombre As String = lvPlantillas.SelectedItems(0).Text
        If MessageBox.Show("¿Elimina la plantilla " & nombre & "?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        BorrarPlantilla(nombre)
        ' Deleting the template being edited starts a blank one, while deleting any other keeps
        ' the current edit.
        If nombre = nombre_plantilla Then NuevaPlantilla()
        CargarPlantillas(lvPlantillas)
    End Sub

#End Region

#Region "Columnas"

    ''' <summary>
    ''' The dialog lists employee fields and concepts; each checked item becomes a column keyed by
    ''' SubItems(1), captioned by SubItems(2), of the kind in SubItems(3). Columns already in the
    ''' template are left out of the dialog's list.
    ''' </summary>
    Private Sub cmdAgregarCampos_Click(sender As Object, e As EventArgs) Handles cmdAgregarCampos.Click
        Dim seleccion As New ListView
        For Each r As DataRow In plantilla.dtColumnas.Rows
            ' Each existing column's CAMPO is used both as the item's key and as its text.
            seleccion.Items.Add(r("CAMPO").ToString, r("CAMPO").ToString, 0)
        Next
        With frmListadosMovimientosExportarLiquidacionXLSX_Agregar_campos
            .lvSeleccion = seleccion
            .ShowDialog()
            If Not .cancelado Then
                ' "1 - Totaliza la columna" is the first entry of the combo.
                Dim totaliza As Boolean = (.TotalizaToolStripButton.SelectedIndex = 0)
                ' Every checked item gets the same totaliza choice from the combo.
                For Each lvi As ListViewItem In .lv.CheckedItems
                    AgregarColumna(plantilla.dtColumnas, lvi.SubItems(1).Text, lvi.SubItems(2).Text, lvi.SubItems(3).Text, totaliza)
                Next
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' One column per concept of the chosen type, with the values ticked in the dialog.
    ''' </summary>
    Private Sub cmdAgregarTipoConceptos_Click(sender As Object, e As EventArgs) Handles cmdAgregarTipoConceptos.Click
        With frmListadosMovimientosExportarLiquidacionXLSX_AgregarTipoConceptos
            .ShowDialog()
            If Not .cancelado Then
                ' When no value box is checked, nothing is added.
                If Not (.chkMonto.Checked Or .chkImporte.Checked Or .chkPorcentaje.Checked Or .chkPrecio.Checked Or .chkCantidad.Checked) Then
                    MessageBox.Show("Seleccione al menos un valor de los conceptos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    Dim r As DataRow = AgregarColumna(plantilla.dtColumnas, CampoTipoConcepto(CInt(.txtTipo.SelectedValue)), .txtTipo.Text, "TIPO_CONCEPTO", False)
                    ' A Nothing return means no row was added, so the value flags are only set on
                    ' a row that exists.
                    If r IsNot Nothing Then
                        r("MONTO") = .chkMonto.Checked
                        r("IMPORTE") = .chkImporte.Checked
                        r("PORCENTAJE") = .chkPorcentaje.Checked
                        r("PRECIO") = .chkPrecio.Checked
                        r("CANTIDAD") = .chkCantidad.Checked
                        r("TOTALIZA_MONTO") = .chkTotalizaMonto.Checked
                        r("TOTALIZA_IMPORTE") = .chkTotalizaImporte.Checked
                        r("TOTALIZA_PORCENTAJE") = .chkTotalizaPorcentaje.Checked
                        r("TOTALIZA_PRECIO") = .chkTotalizaPrecio.Checked
                        r("TOTALIZA_CANTIDAD") = .chkTotalizaCantidad.Checked
                    End If
                End If
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmdAgregarTotalTipo_Click(sender As Object, e As EventArgs) Handles cmdAgregarTotalTipo.Click
        With frmListadosMovimientosExportarLiquidacionXLSX_AgregarCampoTotalTipo
            .ShowDialog()
            If Not .cancelado Then
                AgregarColumna(plantilla.dtColumnas, .txtTipo.SelectedValue.ToString, .txtTipo.Text, "TOTAL_TIPO", .chkTotaliza.Checked)
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmdAgregarCampoCalculado_Click(sender As Object, e As EventArgs) Handles cmdAgregarCampoCalculado.Click
        With frmListadosMovimientosExportarLiquidacionXLSX_AgregarCampoCalculado
            .ShowDialog()
            If Not .cancelado Then
                AgregarColumna(plantilla.dtColumnas, .txtTipo.SelectedValue.ToString, .txtTipo.Text, "CAMPO_CALCULADO", .chkTotaliza.Checked)
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The autosum adds up the numeric columns placed right before it, so it goes at the end and
    ''' the user moves it where it belongs.
    ''' </summary>
    Private Sub cmdAgregarAutosuma_Click(sender As Object, e As EventArgs) Handles cmdAgregarAutosuma.Click
        Dim n As Integer = 1
        ' Rows.Find searches the table's primary key; the first free number is taken, so with
        ' AUTOSUMA_1 and AUTOSUMA_2 present the new one is AUTOSUMA_3, and if only AUTOSUMA_2
        ' exists, AUTOSUMA_1 is reused.
        While plantilla.dtColumnas.Rows.Find("AUTOSUMA_" & n.ToString) IsNot Nothing
            n += 1
        End While
        AgregarColumna(plantilla.dtColumnas, "AUTOSUMA_" & n.ToString, "SUMA", "TIPO_AUTOSUMA", True)
    End Sub

    Private Sub cmdQuitar_Click(sender As Object, e As EventArgs) Handles cmdQuitar.Click
        If dgColumnas.CurrentRow Is Nothing Then Exit Sub
        ' The grid is bound straight to dtColumnas, and the current grid row index is used as the
        ' table row index.
        plantilla.dtColumnas.Rows.RemoveAt(dgColumnas.CurrentRow.Index)
    End Sub

    Private Sub cmdSubir_Click(sender As Object, e As EventArgs) Handles cmdSubir.Click
        ' The offset -1 moves the current column up one place, and 1 moves it down.
        MoverColumna(dgColumnas, plantilla.dtColumnas, -1)
    End Sub

    Private Sub cmdBajar_Click(sender As Object, e As EventArgs) Handles cmdBajar.Click
        MoverColumna(dgColumnas, plantilla.dtColumnas, 1)
    End Sub

    ''' <summary>
    ''' The filter is a DataTable.Select expression over the template columns; the dialog lists
    ''' them to build it.
    ''' </summary>
    Private Sub cmdFiltro_Click(sender As Object, e As EventArgs) Handles cmdFiltro.Click
        With frmListadosmovimientosExportarLiquidacionXLSX_Propiedades_EditarFiltro
            ' Select() with no condition returns every column row, so the dialog sees the full
            ' template.
            .arowsCamposSeleccionados = plantilla.dtColumnas.Select()
            .txtCondicion.Text = txtFiltro.Text
            .ShowDialog()
            ' The edited condition only goes into the box; LeerPropiedades copies it into the
            ' template when saving or generating.
            If Not .cancelado Then txtFiltro.Text = .txtCondicion.Text
            .Dispose()
        End With
    End Sub

#End Region

#Region "Generación"

    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPeriodo.KeyDown
        ' F3 opens the liquidation search, and Handled keeps the key from reaching the box.
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarPeriodo_Click(sender, e)
        End If
    End Sub

    Private Sub txtPeriodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        ' The description is cleared first, so an invalid period leaves it empty; a valid one
        ' shows the liquidation description and its group, joined by " - ".
        txtDescripcion.Text = ""
        If PeriodoOk(txtPeriodo.Text) Then
            txtDescripcion.Text = oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
        End If
    End Sub

    Private Sub cmdBuscarPeriodo_Click(sender As Object, e As EventArgs) Handles cmdBuscarPeriodo.Click
        With frmBuscarLiquidacion
            .ShowDialog()
            If Not .cancelado Then
                ' The period text is year/month-liquidation with month and liquidation padded to
                ' two digits, so month 3 and liquidation 1 give year/03-01.
                txtPeriodo.Text = .anio.ToString & "/" & Format(.mes, "00") & "-" & Format(.liquidacion, "00")
                txtPeriodo.Focus()
                SendTab()
            End If
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Builds the workbook with the template as shown, whether stored or not.
    ''' </summary>
    Private Sub GenerarToolStripButton_Click(sender As Object, e As EventArgs) Handles GenerarToolStripButton.Click
        ' The checks run in this order (permission, period, then at least one column) before
        ' anything is read from the form.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LIQUIDACION - EXPORTAR A MICROSOFT EXCEL") Then Exit Sub
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If
        If plantilla.dtColumnas.Rows.Count = 0 Then
            MessageBox.Show("La plantilla no tiene columnas.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Generation uses the form's current properties, whether or not they have been saved to
        ' the template.
        LeerPropiedades()

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        ' The suggested file name is the template name, or LIQUIDACION for an unnamed one, then
        ' the period; for month 3 and liquidation 1 it ends in yyyy-03-1, with the year padded to
        ' four digits, the month to two, and the liquidation left unpadded.
        SaveDlg.FileName = If(nombre_plantilla = "", "LIQUIDACION", nombre_plantilla) & " " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & GetLiquidacionPeriodo(txtPeriodo.Text).ToString
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If SaveDlg.ShowDialog() = DialogResult.Cancel Then Exit Sub

        Cursor = Cursors.WaitCursor
        ToolStripProgressBar.Value = 0
        ToolStripProgressBar.Visible = True
        ' Every exception is caught and shown, so the progress bar and cursor below are always
        ' restored.
        Try
            plantilla.GenerarXLSX(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), SaveDlg.FileName)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ToolStripProgressBar.Visible = False
        Cursor = Cursors.Default
    End Sub

    Private Sub plantilla_Progreso(n As Integer, registros As Integer) Handles plantilla.Progreso
        ' Maximum is kept at least 1 even for zero records, and Value is clamped because a
        ' ProgressBar throws when Value leaves Minimum to Maximum.
        ToolStripProgressBar.Maximum = Math.Max(registros, 1)
        ToolStripProgressBar.Value = Math.Min(Math.Max(n, 0), ToolStripProgressBar.Maximum)
        ' DoEvents repaints the bar while GenerarXLSX runs on the UI thread; it also processes any
        ' other pending input.
        Application.DoEvents()
    End Sub

#End Region

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
