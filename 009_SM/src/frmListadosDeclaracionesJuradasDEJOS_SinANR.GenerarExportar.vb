Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports BrimeLin
Imports BrimeLin.Module1
Imports Sylania_Mensajes_Pantalla
Imports Melrilia_Tipos_SM.mTipos

''' <summary>
''' The load, generate, spreadsheet and DEJOS buttons of this statement, as the improved DEJOS
''' statement (frmListadosDeclaracionesJuradasDEJOS_Mejorado) has them.
''' </summary>
Partial Public Class frmListadosDeclaracionesJuradasDEJOS_SinANR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the form loads. It builds the in-memory tables that generation fills and the grids
    ''' show, then fills in the active period if one is set. Generating stays disabled, and the
    ''' delete button stays hidden, until the period and settlement handlers enable them.
    ''' </summary>
    Private Sub frmListadosDeclaracionesJuradasDEJOS_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        cmdGenerar.Enabled = False
        cmdBorrarDejos.Visible = False

        ' dtTrab holds one row per employee line that NuevaLineaTXT adds. Its column names must
        ' match the DataPropertyName of the grid columns, because the grid is bound with
        ' AutoGenerateColumns off.
        dtTrab = New DataTable
        dtTrab.Columns.Add("RENGLON", GetType(Integer))
        dtTrab.Columns.Add("LEGAJO", GetType(Long))
        dtTrab.Columns.Add("NOMBRE", GetType(String))
        dtTrab.Columns.Add("SEXO", GetType(String))
        dtTrab.Columns.Add("NUMERO_DOCUMENTO", GetType(Integer))
        dtTrab.Columns.Add("CODIGO_CATEGORIA", GetType(Integer))
        dtTrab.Columns.Add("DEJOS_REGJUB", GetType(Integer))
        dtTrab.Columns.Add("DEJOS_NUMERO_LUGAR_PAGO", GetType(Integer))
        dtTrab.Columns.Add("DEJOS_CODIGO_FUNCION", GetType(Integer))
        dtTrab.Columns.Add("ADHERENTES_OS", GetType(Short))
        dtTrab.Columns.Add("ADHERENTES_SF", GetType(Short))
        dtTrab.Columns.Add("REMUNERATIVO", GetType(Double))
        dtTrab.Columns.Add("SAC", GetType(Double))
        dtTrab.Columns.Add("NOREMUNERATIVO", GetType(Double))
        dtTrab.Columns.Add("APJU", GetType(Double))
        dtTrab.Columns.Add("APOS", GetType(Double))
        dtTrab.Columns.Add("APSF", GetType(Double))
        dtTrab.Columns.Add("APADHOS", GetType(Double))
        dtTrab.Columns.Add("APADHSF", GetType(Double))
        dtTrab.Columns.Add("APOT", GetType(Double))
        dtTrab.Columns.Add("CONTJU", GetType(Double))
        dtTrab.Columns.Add("CONTOS", GetType(Double))
        ' This statement declares no concept lines, so the 20 slots the DEJOS writer reads stay
        ' at zero.
        For i As Integer = 1 To 20
            dtTrab.Columns.Add("CON" & i.ToString, GetType(Integer)).DefaultValue = 0
            dtTrab.Columns.Add("CAN" & i.ToString, GetType(Double)).DefaultValue = 0
            dtTrab.Columns.Add("IMP" & i.ToString, GetType(Double)).DefaultValue = 0
        Next

        For l = 1 To 20
            ' Columns.Add returns the index of the new column. The two Adds below append right
            ' after it, so they land at d + 1 and d + 2. For l = 1, for example, CON1, CAN1 and
            ' IMP1 occupy three consecutive grid positions.
            Dim d As Integer = dgTrab.Columns.Add("dgcIncluir_con" & l.ToString, "CON" & l.ToString)
            dgTrab.Columns(d).DataPropertyName = "CON" & l.ToString
            ' The "0000" format pads the concept code to four digits, so 12 shows as 0012. The
            ' same format string is later copied into the Excel number format by column position.
            dgTrab.Columns(d).DefaultCellStyle.Format = "0000"
            dgTrab.Columns(d).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            dgTrab.Columns.Add("dgcIncluir_can" & l.ToString, "CAN" & l.ToString)
            dgTrab.Columns(d + 1).DataPropertyName = "CAN" & l.ToString
            dgTrab.Columns(d + 1).DefaultCellStyle.Format = "#,###,##0.00"
            dgTrab.Columns(d + 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            dgTrab.Columns.Add("dgcIncluir_imp" & l.ToString, "IMP" & l.ToString)
            dgTrab.Columns(d + 2).DataPropertyName = "IMP" & l.ToString
            dgTrab.Columns(d + 2).DefaultCellStyle.Format = "#,###,##0.00"
            dgTrab.Columns(d + 2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        ' dtErrores collects one row per employee that fails validation. It is shown, sorted by
        ' NOMBRE, after generation.
        dtErrores = New DataTable
        dtErrores.Columns.Add("LEGAJO", GetType(Long))
        dtErrores.Columns.Add("NOMBRE", GetType(String))
        dtErrores.Columns.Add("ERROR", GetType(String))

        ' A nonzero ANIO_ACTIVADO means a period is already active. Its year and month become the
        ' text "YYYY/MM".
        If ANIO_ACTIVADO Then
            txtPeriodo.Text = Format(ANIO_ACTIVADO, "0000") & "/" & Format(MES_ACTIVADO, "00")
            ' The lost-focus handler is called directly so that the period is processed as if the
            ' user had typed it. SendTab then moves focus past the field.
            txtPeriodo_LostFocus(sender, e)
            SendTab()
        End If
    End Sub

    ''' <summary>
    ''' Reads the selected settlement's receipts for the period and turns each employee who has a
    ''' DEJOS place of payment into a line. It then asks GenerarDEJOS to save the lines, and marks
    ''' the settlement done only if EXISTE_DEJOS then finds saved records.
    ''' </summary>
    Private Sub cmdGenerar_Click(sender As System.Object, e As System.EventArgs) Handles cmdGenerar.Click
        'LEBO EL CODIGO DEL CONCEPTO PARA ACUMULAR NO REMUNERATIVOS
        DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO = oPARAMETROS.SELECT_PARAMETROS_DEJOS_CONCEPTOS_NO_REMUNERATIVOS()

        If lv.Items.Count = 0 Then
            MessageBox.Show("Debe indicar un período y luego click en mostrar para cargar las liquidaciones del mes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar una liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A concept code of zero means no accumulating concept is configured, so the type check is
        ' skipped. A nonzero code must be of DEJOS type ANR, or generation stops before anything
        ' is cleared.
        If DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO Then
            If oCONCEPTOS.SELECT_CONCEPTOS_TIPO_DEJOS(DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO) <> TiposDejosEnum.ANR Then
                MessageBox.Show("El tipo Dejos del concepto " & CStr(DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO) & " indicado para acumular conceptos no es no remunerativo. Corrija este problema y reintente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' Both tables are emptied so that a second run does not mix its rows with the first.
        dtTrab.Rows.Clear()
        dtErrores.Rows.Clear()

        pnlGenerar.Visible = False
        pnlCancelar.Visible = True
        ' The cancelado flag is read once per employee in the loop below, so resetting it here
        ' keeps an old cancel from stopping this run.
        cancelado = False

        Dim cantErrores As Integer = 0
        ' The grids are unbound while the tables fill, and are bound again only when the run was
        ' not cancelled. A cancelled run therefore leaves both grids empty.
        dgTrab.DataSource = Nothing
        dgErrores.DataSource = Nothing
        Me.Cursor = Cursors.WaitCursor
        Me.ProcesoToolStripStatusLabel.Text = "Calculando..."
        Dim dtLiquis As New DataTable
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The year and month come from the period text, and the settlement from the second
            ' column of the selected list item. Rows are ordered by NOMBRE, so employees are
            ' processed alphabetically.
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY NOMBRE", cn)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                da.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", lv.SelectedItems(0).SubItems(1).Text)
                da.Fill(dtLiquis)

            End Using
        End Using

        Me.ProgressToolStripProgressBar.Minimum = 0
        ' The bar's Value is set to the row index, 0 to Count - 1. For 50 rows the maximum is 49,
        ' and for no rows Max(-1, 0) keeps the maximum at 0.
        Me.ProgressToolStripProgressBar.Maximum = Math.Max(dtLiquis.Rows.Count - 1, 0)

        Dim cant_pensiones_excluidas As Integer = 0
        For p As Integer = 0 To dtLiquis.Rows.Count - 1
            Dim legajo As Long = dtLiquis.Rows(p).Item("legajo")

            'si paga por dejos
            If oLEGAJOS.SELECT_DEJOS_NUMERO_LUGAR_PAGO(legajo) <> 0 Then
                ' NuevaLineaTXT returns False when it could not build the line, and each failure
                ' raises the error count.
                If Not NuevaLineaTXT(legajo, dtLiquis.Rows(p)) Then
                    cantErrores = cantErrores + 1
                End If
            Else
                cant_pensiones_excluidas = cant_pensiones_excluidas + 1
            End If

            Me.ProgressToolStripProgressBar.Value = p
            ' DoEvents lets the window repaint and handle a cancel click between employees.
            ' Without it the cancelado check below could not change during the loop.
            Application.DoEvents()

            If cancelado Then
                Exit For
            End If
        Next
        Me.ProcesoToolStripStatusLabel.Text = ""
        Me.Cursor = Cursors.Default

        If Not cancelado Then
            ' Saving goes ahead by default. The user is asked only when some rows failed, and the
            ' dialog's default button is No.
            Dim IgnorarErrores As Boolean = True

            If dtTrab.Rows.Count > 0 Then
                If cantErrores > 0 Then
                    If MessageBox.Show("Se encontraron " & cantErrores.ToString & " errores." & vbCrLf & vbCrLf &
                                       "Desea ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        IgnorarErrores = False
                    End If
                End If

                If IgnorarErrores Then
                    Me.Cursor = Cursors.WaitCursor
                    Me.ProcesoToolStripStatusLabel.Text = "Grabando..."
                    Me.Refresh()
                    Try
                        ' A failure while saving is only reported. The EXISTE_DEJOS check below is
                        ' what decides whether the settlement counts as generated.
                        GenerarDEJOS()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    Me.ProcesoToolStripStatusLabel.Text = ""
                    Me.Cursor = Cursors.Default

                    'CONTROL SI GRABO OK REGISTROS
                    Dim grabo_ok As Boolean = False
                    Try
                        ' The settlement code from the list is parsed as a Short. A non-numeric
                        ' value throws, the exception is shown, and grabo_ok stays False.
                        grabo_ok = EXISTE_DEJOS(Short.Parse(lv.SelectedItems(0).SubItems(1).Text))
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    If grabo_ok Then
                        ' The fifth column of the list item shows the check mark. Showing the
                        ' delete button and disabling Generar stop the same settlement from being
                        ' generated twice.
                        lv.SelectedItems(0).SubItems(4).Text = "√"
                        cmdBorrarDejos.Visible = True
                        cmdGenerar.Enabled = False

                        Try
                            Call PackNTX()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try

                        oMessageBox.MostrarInformacion(dtTrab.Rows.Count.ToString + " han sido generados.", "LISTADOS > DECLARACION JURADA DEDOS")
                    Else
                        MessageBox.Show("No se pudieron grabar los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Else
                ' No rows can mean either that nobody pays through DEJOS or that every eligible
                ' employee failed. The message tells the two apart by the error count.
                If cantErrores = 0 Then
                    MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Se han encontrado " & cantErrores.ToString & " errores.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

            If cant_pensiones_excluidas > 0 Then
                oMessageBox.MostrarExclamacion((cant_pensiones_excluidas.ToString.Trim & " exclusiones han sido encontradas."), "LISTADOS > DECLARACION JURADA DEDOS")
            End If


            dgTrab.AutoGenerateColumns = False
            Dim bsTrab As New BindingSource
            bsTrab.DataSource = dtTrab
            ' Sorting by RENGLON shows the lines in the order the generator numbered them, not in
            ' the order of the query.
            bsTrab.Sort = "RENGLON"
            dgTrab.DataSource = bsTrab

            dgErrores.AutoGenerateColumns = False
            Dim bs As New BindingSource
            bs.DataSource = dtErrores
            bs.Sort = "NOMBRE"
            dgErrores.DataSource = bs

        End If

        ' The panels are restored on every path after the loop, including a cancelled run.
        pnlGenerar.Visible = True
        pnlCancelar.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the organization header and the bound grid, as displayed, into a new Excel workbook
    ''' through Office interop. It then offers to open the saved file.
    ''' </summary>
    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarExcelToolStripButton.Click

        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione una liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        Dim bOK As Boolean
        Dim sArch As String = ""

        ' The default file name combines the period as YYYYMM with the settlement code, for
        ' example "NOMINA DE DEJOS 202403 - 5" for period 2024/03 and settlement 5.
        sArch = "NOMINA DE DEJOS " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & Format(GetMesPeriodo(txtPeriodo.Text), "00") & " - " & lv.SelectedItems(0).SubItems(1).Text

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sArch
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        If Not SaveDlg.ShowDialog() = DialogResult.Cancel Then

            sArch = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor

            Dim xlApp As New Excel.Application
            Dim xlLibro As Excel.Workbook
            Dim xlHoja As Excel.Worksheet

            xlLibro = xlApp.Workbooks.Add
            xlHoja = xlLibro.Worksheets(1)
            xlHoja.Name = "Hoja1"

            xlHoja.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
            xlHoja.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
            ' The leading apostrophe makes Excel keep the CUIT as text instead of turning it into
            ' a number.
            xlHoja.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()

            xlHoja.Cells(5, 1) = "NOMINA DE DEJOS"
            xlHoja.Range(xlHoja.Cells(5, 1), xlHoja.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' The period line uses the second, third and fourth columns of the selected list item.
            xlHoja.Cells(8, 1) = "PERIODO: " & txtPeriodo.Text & " - " & lv.SelectedItems(0).SubItems(1).Text & " - " & lv.SelectedItems(0).SubItems(2).Text & " - COMENTARIOS: " & lv.SelectedItems(0).SubItems(3).Text

            Dim X As Integer
            Dim Y As Integer

            X = 9
            ' Excel cells are 1-based and grid columns are 0-based, so sheet column Y takes the
            ' header of grid column Y - 1. The headers go on row 9, and the data starts on row 10.
            For Y = 1 To dgTrab.Columns.Count
                xlHoja.Cells(X, Y) = dgTrab.Columns(Y - 1).HeaderText
            Next

            ' RANGOS
            Dim xlRANGO As Excel.Range

            xlRANGO = xlHoja.Range(xlHoja.Cells(X, 1), xlHoja.Cells(X, dtTrab.Columns.Count))
            xlRANGO.VerticalAlignment = Excel.XlVAlign.xlVAlignTop

            With xlRANGO.Borders(Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            With xlRANGO.Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            For Y = 0 To dtTrab.Rows.Count - 1
                For Z As Integer = 0 To dgTrab.Columns.Count - 1
                    ' Values are read from the grid rows, so the sheet follows the grid's RENGLON
                    ' sort rather than the table's row order.
                    xlHoja.Cells(X + 1 + Y, Z + 1) = dgTrab.Rows(Y).Cells(Z).Value
                Next
            Next

            For Z As Integer = 0 To dtTrab.Columns.Count - 1
                ' Floating-point columns take the grid's display format as their Excel number
                ' format, and their header and data are right-aligned. Integer columns are only
                ' right-aligned.
                If dtTrab.Columns(Z).DataType Is GetType(Decimal) Or dtTrab.Columns(Z).DataType Is GetType(Double) Or dtTrab.Columns(Z).DataType Is GetType(Single) Then
                    xlHoja.Range(xlHoja.Cells(X + 1, Z + 1), xlHoja.Cells(X + dtTrab.Rows.Count, Z + 1)).NumberFormat = dgTrab.Columns(Z).DefaultCellStyle.Format
                    xlHoja.Range(xlHoja.Cells(X, Z + 1), xlHoja.Cells(X + dtTrab.Rows.Count, Z + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                ElseIf dtTrab.Columns(Z).DataType Is GetType(Integer) Then
                    xlHoja.Range(xlHoja.Cells(X, Z + 1), xlHoja.Cells(X + dtTrab.Rows.Count, Z + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End If
            Next

            ' The last data row is X + Count. With 10 rows and X = 9, the bottom border goes under
            ' row 19.
            With xlHoja.Range(xlHoja.Cells(X + 1 + dgTrab.Rows.Count - 1, 1), xlHoja.Cells(X + 1 + dgTrab.Rows.Count - 1, dgTrab.Columns.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            xlHoja.Range(xlHoja.Cells(X, 1), xlHoja.Cells(X + dtTrab.Rows.Count, xlHoja.Columns.Count)).Columns.AutoFit() 'Autoajustamos el ancho de las columnas

            Me.Cursor = Cursors.Default

            Try

                ' The workbook is saved inside the Try so that a bad path or a locked file only
                ' shows a message. The cleanup below still closes Excel.
                xlLibro.SaveAs(sArch) 'Grabamos el documento
                bOK = True

            Catch ex As Exception

                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                bOK = False

            End Try

            ' Close(False) discards any unsaved state, since the save has already happened or
            ' failed. Quit ends the Excel instance this handler started.
            xlLibro.Close(False)
            xlApp.Quit()
            xlApp = Nothing

            ' This message appears whether or not the save worked. Only a successful save opens
            ' the file.
            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If bOK Then
                AbrirArchivo(sArch)
            End If

        End If

    End Sub

    Private Sub DejosToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DejosToolStripButton.Click

        ' The working directory is set to the DEJOS folder so that the bare "DEJOS.EXE" name
        ' resolves there.
        My.Computer.FileSystem.CurrentDirectory = CONFIG_PATH_DEJOS
        ' With Wait set to True, Shell blocks this form until the external program closes.
        Shell("DEJOS.EXE", AppWinStyle.NormalFocus, True)

    End Sub

End Class
