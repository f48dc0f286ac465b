' Lets the user choose a saved report template, fill in its parameters, and then print it or
' export it to an XLSX file. Template names come from PLANTILLAS_REPORTE on load. Selecting one
' loads its XML into the shared oPlantilla and rebuilds lvParametros with one row per parameter,
' prefilled from the active year, month, liquidation and period. Values are edited in txtValor,
' whose LostFocus handler writes them back to the selected row, and cmdBuscar opens lookup forms.
' Printing and exporting copy the row values into oPlantilla.Parametros, validate them, call
' GenerarDataTableRecibos, and report progress and poll cancellation through the Avance event.
Imports BrimeLin

Public Class frmInformesXMLImprimir

    ''' <summary>
    ''' Shared by every handler: lv_SelectedIndexChanged replaces its template, the edit handlers
    ''' look up parameters in it, and the print and export commands run it. Declared WithEvents so
    ''' ReporteXML_Avance can receive its Avance event.
    ''' </summary>
    Private WithEvents oPlantilla As New cInformeXML

    ''' <summary>
    ''' Fills lv with the template names only; a template's XML is fetched later, when a name is
    ''' selected.
    ''' </summary>
    Private Sub frmReportesXMLImprimir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As New DataTable
        Dim dr As DataRow
        '--------------------------------------------------------------------
        Me.Top = 0
        Me.Left = 0
        '--------------------------------------------------------------------
        Using oConn As New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            ' The ORDER BY sets the order in which names appear in lv.
            Using oDa As New SqlClient.SqlDataAdapter("SELECT * FROM PLANTILLAS_REPORTE ORDER BY NOMBRE", oConn)
                oDa.Fill(dt)
            End Using
        End Using
        '--------------------------------------------------------------------
        For Each dr In dt.Rows
            lv.Items.Add(dr.Item("nombre").ToString())
        Next
        '--------------------------------------------------------------------
        ToolStripProgressBar.Visible = False
        '--------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Prints the selected template. Nothing happens at all if the permission check fails, and
    ''' after a failed check below each exit path turns lv back on before leaving.
    ''' </summary>
    Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        Dim i As ListViewItem
        ' The user must hold the "IMPRIMIR REPORTES A MEDIDA" permission under SUELDOS/LISTADOS;
        ' cmdGenerarXLSX checks the same one.
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "IMPRIMIR REPORTES A MEDIDA") Then

            If lv.SelectedItems.Count = 0 Then
                MessageBox.Show("Seleccione un reporte.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If
            '------------------------------------------------------------------------------
            Try
                '------------------------------------------------
                With oPlantilla
                    '--------------------------------------------------
                    For Each i In lvParametros.Items
                        ' Parametros is looked up by the legend text stored in column 1, so every
                        ' row's legend must match a key in the collection. Column 2 becomes Valor
                        ' and column 3 becomes ValorExtendido, overwriting any default that
                        ' lv_SelectedIndexChanged put in Valor.
                        With CType(.Parametros(i.SubItems(1).Text), cParametroInformeXML)
                            .Valor = i.SubItems(2).Text
                            .ValorExtendido = i.SubItems(3).Text
                        End With
                    Next
                    '--------------------------------------------------
                    For Each o As cParametroInformeXML In .Parametros
                        If o.Obligatorio Then
                            If o.Valor = "" Then
                                MessageBox.Show("El campo " & o.Leyenda & " es obligatorio.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                lvParametros.Focus()
                                Exit Sub
                            End If
                        End If
                    Next
                    '--------------------------------------------------
                    For Each i1 As ListViewItem In lvParametros.Items
                        If i1.SubItems(2).Text <> "" Then
                            If i1.SubItems(4).Text = "NUMERO" Then
                                If Not IsNumeric(i1.SubItems(2).Text) Then
                                    lvParametros.SelectedIndices.Clear()
                                    lvParametros.SelectedIndices.Add(i1.Index)
                                    MessageBox.Show("Se esperaba un dato numérico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                    Exit Sub
                                End If
                            End If
                        End If
                    Next
                    '--------------------------------------------------
                    lv.Enabled = False
                    '----------genero las fuentes------------
                    Try
                        ' An exception thrown while building the data, for example from a value
                        ' that does not fit the expected type, is reported here and printing
                        ' stops.
                        oPlantilla.GenerarDataTableRecibos()
                    Catch ex As Exception
                        'Genero error el parametro no es al tipo de datos solicitado
                        MessageBox.Show("Parámetros incorrectos" + vbCrLf + vbCrLf + "Error devuelto por el sistema: " + vbCrLf + ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        lv.Enabled = True
                        Exit Sub
                    End Try
                    '----------controlo si no hay registros---
                    If oPlantilla.dtRecibos.Rows.Count = 0 Then
                        MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        lv.Enabled = True
                        Exit Sub
                    End If
                    '--------------------------------------------------
                    If PrintDlg.ShowDialog = DialogResult.Cancel Then
                        lv.Enabled = True
                        Exit Sub
                    End If
                End With
                '-------------------------------------------------
                Panel1.Visible = False
                Panel2.Visible = True
                Refresh()
                '-------------------------------------------------
                ToolStripProgressBar.Minimum = 0
                ' Each Avance value must stay between 0 and this row count, or setting the
                ' progress bar's Value throws.
                ToolStripProgressBar.Maximum = oPlantilla.dtRecibos.Rows.Count
                ToolStripProgressBar.Value = 0
                ToolStripProgressBar.Visible = True
                '-------------------------------------------------
                cancelar_impresion = False
                ' Runs synchronously. Progress and cancellation reach the form only through the
                ' Avance event handled below.
                oPlantilla.Imprimir(PrintDlg.PrinterSettings.PrinterName)
                '-------------------------------------------------
                ToolStripProgressBar.Visible = False
                Panel1.Visible = True
                Panel2.Visible = False
                lv.Enabled = True
                '-------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Raised by oPlantilla while printing or exporting. n is the current progress count. cancelar
    ''' is ByRef so the flag set here is read by the caller after the event returns.
    ''' </summary>
    Public Sub ReporteXML_Avance(ByVal n As Integer, ByRef cancelar As Boolean) Handles oPlantilla.Avance
        ToolStripProgressBar.Value = n
        ' Lets pending UI messages, such as a cmdCancelar click, be handled during the long
        ' synchronous run; without it cancel could never take effect.
        Application.DoEvents()
        cancelar = cancelar_impresion
    End Sub
    ''' <summary>
    ''' Set by cmdCancelar, cleared by both output commands before they start, and handed back to
    ''' oPlantilla on each Avance event.
    ''' </summary>
    Dim cancelar_impresion As Boolean = False
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelar_impresion = True
    End Sub

    ''' <summary>
    ''' Loads the chosen template's XML by name and rebuilds the parameter grid. Row columns: 0
    ''' holds "*" for required parameters, 1 the legend, 2 the value, 3 the description, and 4 the
    ''' type.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        If lv.SelectedItems.Count = 0 Then Exit Sub
        Dim strPlantillaXML As String = ""
        '------------------------------------------------------
        Using oConn As New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            ' The name is sent as a parameter, not joined into the SQL text.
            Using oCmd As New SqlClient.SqlCommand("SELECT PLANTILLA FROM PLANTILLAS_REPORTE WHERE NOMBRE = @NOMBRE", oConn)
                oCmd.Parameters.AddWithValue("@NOMBRE", lv.SelectedItems(0).Text)
                strPlantillaXML = CType(oCmd.ExecuteScalar(), String)
            End Using
        End Using
        '------------------------------------------------------
        oPlantilla.LoadCadenaXML(strPlantillaXML)
        '------------------------------------------------------
        lvParametros.Items.Clear()
        '------------------------------------------------------
        For Each p As cParametroInformeXML In oPlantilla.Parametros
            ' Column 0 starts empty and is marked "*" only for required parameters.
            Dim oLv As ListViewItem = lvParametros.Items.Add("")
            If p.Obligatorio Then
                oLv.Text = "*"
            End If
            oLv.SubItems.Add(p.Leyenda)
            oLv.SubItems.Add("")
            oLv.SubItems.Add("")
            oLv.SubItems.Add(p.Tipo)
            '---------------------------------------------
            ' Seteo un valor por defecto
            '---------------------------------------------
            If p.Nombre_campo = "ANIO" Then
                ' Defaults come from the active period globals. They appear in column 2 and are
                ' also stored in Valor.
                oLv.SubItems(2).Text = ANIO_ACTIVADO
                p.Valor = ANIO_ACTIVADO
            ElseIf p.Nombre_campo = "MES" Then
                oLv.SubItems(2).Text = MES_ACTIVADO
                p.Valor = MES_ACTIVADO
            ElseIf p.Nombre_campo = "LIQUIDACION" Then
                ' Shown as year/month-liquidation: a four-digit year, then "/03-01" for month 3
                ' and liquidation 1. txtValor_LostFocus reads this same layout through PeriodoOk
                ' and the GetXxxPeriodo helpers.
                oLv.SubItems(2).Text = Format(ANIO_ACTIVADO, "0000") & "/" & Format(MES_ACTIVADO, "00") & "-" & Format(LIQUIDACION_ACTIVADO, "00")
                oLv.SubItems(3).Text = oLIQUIDACIONES.SELECT_DESCRIPCION(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO) & " - " & oLIQUIDACIONES.SELECT_GRUPO(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)
                ' Valor gets only the liquidation number, but the output commands replace it with
                ' the column 2 text before generating.
                p.Valor = LIQUIDACION_ACTIVADO
            ElseIf p.Nombre_campo = "PERIODO" Then
                oLv.SubItems(2).Text = PERIODO_ACTIVO()
                p.Valor = PERIODO_ACTIVO()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same flow as cmdImprimir_Click, except a file is chosen instead of a printer and the result
    ''' is written as XLSX and then opened. GenerarDataTableRecibos is not wrapped in its own Try
    ''' here.
    ''' </summary>
    Private Sub cmdGenerarXLSX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerarXLSX.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "IMPRIMIR REPORTES A MEDIDA") Then
            '------------------------------------------------------------------------------
            If lv.SelectedItems.Count = 0 Then
                MessageBox.Show("Seleccione un reporte.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If
            '------------------------------------------------------------------------
            For Each i As ListViewItem In lvParametros.Items
                ' Same copy as in cmdImprimir_Click: rows are matched to parameters by the legend
                ' in column 1.
                With CType(oPlantilla.Parametros(i.SubItems(1).Text), cParametroInformeXML)
                    .Valor = i.SubItems(2).Text
                    .ValorExtendido = i.SubItems(3).Text
                End With
            Next
            '-------------------------------------------------------------------
            For Each c As cParametroInformeXML In oPlantilla.Parametros
                If c.Obligatorio Then
                    If c.Valor = "" Then
                        MessageBox.Show("El campo " & c.Leyenda & " es obligatorio.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        lvParametros.Focus()
                        Exit Sub
                    End If
                End If
            Next
            '--------------------------------------------------
            For Each i1 As ListViewItem In lvParametros.Items
                If i1.SubItems(2).Text <> "" Then
                    If i1.SubItems(4).Text = "NUMERO" Then
                        If Not IsNumeric(i1.SubItems(2).Text) Then
                            lvParametros.SelectedIndices.Clear()
                            lvParametros.SelectedIndices.Add(i1.Index)
                            MessageBox.Show("Se esperaba un dato numérico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Exit Sub
                        End If
                    End If
                End If
            Next
            '------------------------------------------------------------------------
            lv.Enabled = False
            '-------------------------------------------------------------------------
            Dim strArchivo As String = ""
            ' The template's Titulo is offered as the default file name.
            strArchivo = oPlantilla.Titulo

            '-------------------------------------------------------------
            '-----------selecciono la plantilla a imprimir----------------
            '-------------------------------------------------------------
            With SaveDlg
                .DefaultExt = ".XLSX"
                .FileName = strArchivo
                .Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
                ' The dialog starts in the user's Personal (Documents) folder.
                .InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
            End With
            '-------------------------------------------
            If SaveDlg.ShowDialog = DialogResult.Cancel Then
                lv.Enabled = True
                Exit Sub
            End If
            '----------------------------------------------
            oPlantilla.GenerarDataTableRecibos()
            ' The data is built only after a file has been chosen. If it is empty, the user is
            ' told and no file is written.
            If oPlantilla.dtRecibos.Rows.Count = 0 Then
                MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                lv.Enabled = True
                Exit Sub
            End If

            Panel1.Visible = False
            Panel2.Visible = True
            '-----------------------------------------
            ToolStripProgressBar.Maximum = oPlantilla.dtRecibos.Rows.Count
            ToolStripProgressBar.Minimum = 0
            ToolStripProgressBar.Value = 0
            ToolStripProgressBar.Visible = True
            ' Cleared so that a cancel from an earlier run does not stop this export through the
            ' Avance event.
            cancelar_impresion = False
            oPlantilla.ExportarXLSX(SaveDlg.FileName, "XLSX")
            ToolStripProgressBar.Visible = False
            Panel1.Visible = True
            Panel2.Visible = False
            lv.Enabled = True

            Try
                ' Only opening the finished file is guarded; an error is shown and the file stays
                ' on disk.
                AbrirArchivo(SaveDlg.FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Selecting the existing text lets typing replace the value at once.
    ''' </summary>
    Private Sub txtValor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValor.GotFocus
        txtValor.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter saves the current row, moves to the next row, and saves again. Clearing and re-adding
    ''' the selection fires lvParametros_SelectedIndexChanged, which loads the new row's value into
    ''' txtValor, so the second call writes that value back and refreshes its description.
    ''' </summary>
    Private Sub txtValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValor.KeyPress
        If lvParametros.SelectedItems.Count = 0 Then Exit Sub
        If e.KeyChar = Chr(13) Then
            txtValor_LostFocus(sender, e)
            e.Handled = True
            ' With 3 rows and row 1 selected, 2 > 1 moves the selection to row 2. On row 2, 2 > 2
            ' is false, so the selection stays on the last row.
            If lvParametros.Items.Count - 1 > lvParametros.SelectedIndices(0) Then
                Dim i As Integer = lvParametros.SelectedIndices(0)
                lvParametros.SelectedIndices.Clear()
                lvParametros.SelectedIndices.Add(i + 1)
            End If
            txtValor_LostFocus(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Clicking a row sends the cursor straight to txtValor for editing.
    ''' </summary>
    Private Sub lvParametros_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvParametros.Click
        txtValor.Focus()
    End Sub

    ''' <summary>
    ''' Clears the three boxes first, so they stay empty when nothing is selected, including the
    ''' moment between Clear and Add in txtValor_KeyPress.
    ''' </summary>
    Private Sub lvParametros_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvParametros.SelectedIndexChanged
        txtParametro.Text = ""
        txtDescripcion.Text = ""
        txtValor.Text = ""
        '------------------------------------------------------------------------
        If lvParametros.SelectedIndices.Count = 0 Then Exit Sub
        '------------------------------------------------------------------------
        txtParametro.Text = lvParametros.Items(lvParametros.SelectedIndices(0)).SubItems(1).Text
        txtValor.Text = lvParametros.Items(lvParametros.SelectedIndices(0)).SubItems(2).Text
        txtDescripcion.Text = lvParametros.Items(lvParametros.SelectedIndices(0)).SubItems(3).Text
        ' ----------------------------------------------------------------------
        Select Case CType(oPlantilla.Parametros(lvParametros.SelectedItems(0).SubItems(1).Text), cParametroInformeXML).Nombre_campo
            ' cmdBuscar is enabled only for fields that have a lookup branch in cmdBuscar_Click.
            Case "LEGAJO", "CODIGO_AREA", "CODIGO_CATEGORIA", "CODIGO_SITUACION", "LIQUIDACION"
                cmdBuscar.Enabled = True
            Case Else
                cmdBuscar.Enabled = False
        End Select

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        MyBase.Close()
    End Sub

    ''' <summary>
    ''' Saves txtValor to column 2 of the selected row and then rebuilds column 3 from a lookup
    ''' chosen by the parameter's Nombre_campo. Fields with no branch get an empty description.
    ''' </summary>
    Private Sub txtValor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValor.LostFocus
        ' Also called directly by txtValor_KeyPress and cmdBuscar_Click, so it must tolerate
        ' having no selected row.
        If lvParametros.SelectedItems.Count = 0 Then Exit Sub
        '-----------------------------------------------------------
        lvParametros.SelectedItems(0).SubItems(2).Text = txtValor.Text
        '-----------------------------------------------------------
        txtDescripcion.Text = ""
        ' The parameter is found through the legend shown in txtParametro, which is the same key
        ' as column 1.
        Select Case CType(oPlantilla.Parametros(txtParametro.Text), cParametroInformeXML).Nombre_campo
            Case "LEGAJO"
                ' A non-numeric value exits before column 3 is written, so the row keeps whatever
                ' description it had before, while txtDescripcion stays empty.
                If IsNumeric(txtValor.Text) Then
                    txtDescripcion.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtValor.Text))
                Else
                    Exit Sub
                End If
            Case "CODIGO_AREA"
                If IsNumeric(txtValor.Text) Then
                    txtDescripcion.Text = oAREAS.SELECT_DESCRIPCION(Short.Parse(txtValor.Text))
                Else
                    Exit Sub
                End If
            Case "CODIGO_CATEGORIA"
                If IsNumeric(txtValor.Text) Then
                    txtDescripcion.Text = oCATEGORIAS.SELECT_DESCRIPCION(Integer.Parse(txtValor.Text))
                Else
                    Exit Sub
                End If
            Case "CODIGO_SITUACION"
                If IsNumeric(txtValor.Text) Then
                    txtDescripcion.Text = oSITUACIONES_REVISTA.SELECT_SITUACIONES_REVISTA_DESCRIPCION(Short.Parse(txtValor.Text))
                Else
                    Exit Sub
                End If
            Case "LIQUIDACION"
                ' PeriodoOk checks the year/month-liquidation text before it is split. The
                ' description joins the liquidation's description and group with " - ", as in
                ' lv_SelectedIndexChanged.
                If PeriodoOk(txtValor.Text) Then
                    txtDescripcion.Text = oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtValor.Text), GetMesPeriodo(txtValor.Text), GetLiquidacionPeriodo(txtValor.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtValor.Text), GetMesPeriodo(txtValor.Text), GetLiquidacionPeriodo(txtValor.Text))
                Else
                    Exit Sub
                End If
        End Select
        '-----------------------------------------------------------
        lvParametros.SelectedItems(0).SubItems(3).Text = txtDescripcion.Text
    End Sub

    ''' <summary>
    ''' Opens the lookup for the selected parameter's field. Each accepted result is put into
    ''' txtValor and then saved through txtValor_LostFocus, which writes both row columns.
    ''' </summary>
    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        ' txtParametro is empty when no row is selected.
        If txtParametro.Text = "" Then Exit Sub
        '-------------------------------------------------------------------------
        Select Case CType(oPlantilla.Parametros(txtParametro.Text), cParametroInformeXML).Nombre_campo
            Case "LEGAJO"
                Dim result As Long
                result = BuscarLegajo(True, False)
                ' A result of 0 is treated as no employee chosen, and nothing changes.
                If result <> 0 Then
                    txtValor.Text = result.ToString
                    txtDescripcion.Text = oLEGAJOS.SELECT_NOMBRE(result)
                    txtValor.Focus()
                    txtValor_LostFocus(sender, e)
                End If
            Case "CODIGO_AREA"
                Dim f As frmBuscarArea1
                ' Uses the Visual Basic default form instance. After Dispose, the next access to
                ' frmBuscarArea1 creates a fresh one.
                f = frmBuscarArea1
                f.ShowDialog()
                If Not f.Cancelado Then
                    txtValor.Text = f.Codigo.ToString
                    txtDescripcion.Text = oAREAS.SELECT_DESCRIPCION(f.Codigo)
                    txtValor.Focus()
                    txtValor_LostFocus(sender, e)
                End If
                ' Runs whether the lookup was accepted or cancelled.
                f.Dispose()
                f = Nothing
            Case "CODIGO_CATEGORIA"
                Dim f As frmBuscarCategoria1
                f = frmBuscarCategoria1
                f.ShowDialog()
                If Not f.Cancelado Then
                    txtValor.Text = f.Codigo.ToString
                    txtDescripcion.Text = oCATEGORIAS.SELECT_DESCRIPCION(f.Codigo)
                    txtValor.Focus()
                    txtValor_LostFocus(sender, e)
                End If
                f.Dispose()
                f = Nothing
            Case "CODIGO_SITUACION"
                Dim f As frmBuscarSituacion1
                f = frmBuscarSituacion1
                f.ShowDialog()
                If Not f.Cancelado Then
                    txtValor.Text = f.Codigo.ToString
                    txtDescripcion.Text = oSITUACIONES_REVISTA.SELECT_SITUACIONES_REVISTA_DESCRIPCION(f.Codigo)
                    txtValor.Focus()
                    txtValor_LostFocus(sender, e)
                End If
                f.Dispose()
                f = Nothing
            Case "LIQUIDACION"
                Dim f As frmBuscarLiquidacion
                f = frmBuscarLiquidacion
                f.ShowDialog()
                If Not f.cancelado Then
                    ' Builds the same year/month-liquidation text used for the default in
                    ' lv_SelectedIndexChanged, so txtValor_LostFocus can parse it and fill the
                    ' description.
                    txtValor.Text = Format(f.anio, "0000") & "/" & Format(f.mes, "00") & "-" & Format(f.liquidacion, "00")
                    txtValor.Focus()
                    txtValor_LostFocus(sender, e)
                End If
                f = Nothing
        End Select
    End Sub

End Class
