Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

#Region "SUB DE BOTON NUEVO - PRECIO"

    ''' <summary>
    ''' Same flow as the amount entry, for a price.
    ''' </summary>
    Private Sub cmdNuevoPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoPrecio.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        With frmMovimientosPeriodosLiquidacionLegajosConceptosPrecio
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            If _ultimo_precio <> Decimal.MinValue Then
                .txtPrecio.Text = Format(_ultimo_precio, "#,###,##0.00####")
            End If
            .ShowDialog()
            If .cancelado = False Then
                Try
                    Dim current_legajo As Long = Long.Parse(.txtLegajo.Text)
                    Dim current_fecha As Date = Date.Now
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()
                        Dim tr As SqlTransaction = cn.BeginTransaction
                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO(tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), current_legajo, Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text, current_fecha)
                        tr.Commit()
                    End Using

                    Dim dr As DataRow = dtPrecio.NewRow()

                    dr("legajo") = current_legajo
                    dr("nombre") = .txtNombre.Text
                    dr("precio") = Decimal.Parse(.txtPrecio.Text)
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_alta") = current_fecha
                    dr("f_modi") = DBNull.Value

                    dtPrecio.Rows.Add(dr)
                    bsPrecio.Position = bsPrecio.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    TabControl1.TabPages("TabPagePrecio").Text = "Precio" & " (" & dtPrecio.Rows.Count & ")"

                    MuestraTotalesPrecio()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    AppActivate(GLOBAL_CURRENT_PROCESS_ID)

                    ' Only reached after a successful save.
                    _ultimo_precio = Decimal.Parse(.txtPrecio.Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Close()
            .Dispose()
        End With

    End Sub

#End Region

    ''' <summary>
    ''' Exports the grid of one tab to a workbook the user names: the organization block, the
    ''' title, the grid's column titles and its rows in the grid's order, with the decimal columns
    ''' in the grid's format and the numbers right-aligned. The file is opened after it is saved.
    ''' </summary>
    Private Sub ExportarExcel(ByVal titulo As String, ByVal dt As DataTable, ByVal dg As DataGridView)

        Dim filename As String = titulo & " PERIODO " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format(GetLiquidacionPeriodo(txtPeriodo.Text), "00") & ".XLSX"
        For Each c As Char In IO.Path.GetInvalidFileNameChars()
            filename = filename.Replace(c, "_"c)
        Next

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = filename
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveDlg.ShowDialog() = DialogResult.Cancel Then Exit Sub
        filename = SaveDlg.FileName

        Me.Cursor = Cursors.WaitCursor

        Dim objExcel As New Microsoft.Office.Interop.Excel.Application
        Dim objWorkBook As Microsoft.Office.Interop.Excel.Workbook = objExcel.Workbooks.Add
        objExcel.DisplayAlerts = False
        Dim objWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = CType(objWorkBook.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
        objWorkSheet.Name = "Hoja1"

        objWorkSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
        objWorkSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
        objWorkSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT
        objWorkSheet.Cells(5, 1) = titulo
        objWorkSheet.Range(objWorkSheet.Cells(5, 1), objWorkSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        objWorkSheet.Cells(7, 1) = "PERIODO : " & txtPeriodo.Text

        ' Column titles on row 9, the rows from row 10 in grid order.
        Dim iExcelRow As Integer = 9
        For NroCol As Integer = 0 To dg.Columns.Count - 1
            objWorkSheet.Cells(iExcelRow, NroCol + 1) = dg.Columns(NroCol).HeaderText
        Next
        With objWorkSheet.Range(objWorkSheet.Cells(iExcelRow, 1), objWorkSheet.Cells(iExcelRow, dg.Columns.Count))
            .VerticalAlignment = Microsoft.Office.Interop.Excel.XlTopBottom.xlTop10Top
            .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        End With
        For NroRow As Integer = 0 To dg.Rows.Count - 1
            For NroCol As Integer = 0 To dg.Columns.Count - 1
                objWorkSheet.Cells(iExcelRow + 1 + NroRow, NroCol + 1) = dg.Rows.Item(NroRow).Cells(NroCol).Value
            Next
        Next
        For NroCol As Integer = 0 To dg.Columns.Count - 1
            Dim propiedad As String = dg.Columns.Item(NroCol).DataPropertyName
            If propiedad = "" OrElse Not dt.Columns.Contains(propiedad) Then Continue For
            Dim tipo As Type = dt.Columns.Item(propiedad).DataType
            If tipo Is GetType(Decimal) OrElse tipo Is GetType(Double) OrElse tipo Is GetType(Single) Then
                If dg.Columns.Item(NroCol).DefaultCellStyle.Format <> "" AndAlso dg.Rows.Count > 0 Then
                    objWorkSheet.Range(objWorkSheet.Cells(iExcelRow + 1, NroCol + 1), objWorkSheet.Cells(iExcelRow + dg.Rows.Count, NroCol + 1)).NumberFormat = dg.Columns.Item(NroCol).DefaultCellStyle.Format
                End If
                objWorkSheet.Range(objWorkSheet.Cells(iExcelRow, NroCol + 1), objWorkSheet.Cells(iExcelRow + dg.Rows.Count, NroCol + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
            ElseIf tipo Is GetType(Integer) OrElse tipo Is GetType(Long) OrElse tipo Is GetType(Short) Then
                objWorkSheet.Range(objWorkSheet.Cells(iExcelRow, NroCol + 1), objWorkSheet.Cells(iExcelRow + dg.Rows.Count, NroCol + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
            End If
        Next
        objWorkSheet.Range(objWorkSheet.Cells(iExcelRow + dg.Rows.Count, 1), objWorkSheet.Cells(iExcelRow + dg.Rows.Count, dg.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        objWorkSheet.Range(objWorkSheet.Cells(iExcelRow, 1), objWorkSheet.Cells(iExcelRow + dg.Rows.Count, objWorkSheet.Columns.Count)).Columns.AutoFit()

        Me.Cursor = Cursors.Default

        Dim grabado As Boolean
        Try
            objWorkBook.SaveAs(filename)
            grabado = True
        Catch ex As Exception
            grabado = False
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        objWorkBook.Close()
        objExcel.Quit()

        If grabado Then
            Try
                Process.Start(filename)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
        End If
    End Sub

End Class
