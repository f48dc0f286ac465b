' Exports the workers grid for the liquidation selected in lv to a new Excel workbook through COM
' Interop, and starts the external DEJOS.EXE program. The export writes a fixed layout:
' organization data in rows 1 to 3, an underlined title in row 5, and a period description in row
' 8. Grid headers go in row 9 and data rows start at row 10. The file is written only after the
' user picks a path in SaveDlg, and it is opened afterwards only if SaveAs succeeded.
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Net.Mail
Imports BrimeLin
Imports BrimeLin.Module1

Partial Public Class frmListadosDeclaracionesJuradasDEJOS_Mejorado
    Inherits System.Windows.Forms.Form


    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarExcelToolStripButton.Click

        ' Every later step reads lv.SelectedItems(0), so nothing can run without a selection.
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione una liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        Dim bOK As Boolean
        Dim sArch As String = ""

        ' The suggested name pads the year to four digits and the month to two, so month 3 becomes
        ' "03", and then adds the selected item's second column.
        sArch = "NOMINA DE DEJOS " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & Format(GetMesPeriodo(txtPeriodo.Text), "00") & " - " & lv.SelectedItems(0).SubItems(1).Text

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sArch
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Any result other than Cancel continues with the export.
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
            ' The leading apostrophe makes Excel store the value as text instead of converting it
            ' to a number.
            xlHoja.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()

            xlHoja.Cells(5, 1) = "NOMINA DE DEJOS"
            xlHoja.Range(xlHoja.Cells(5, 1), xlHoja.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            xlHoja.Cells(8, 1) = "PERIODO: " & txtPeriodo.Text & " - " & lv.SelectedItems(0).SubItems(1).Text & " - " & lv.SelectedItems(0).SubItems(2).Text & " - COMENTARIOS: " & lv.SelectedItems(0).SubItems(3).Text

            Dim X As Integer
            Dim Y As Integer

            X = 9
            ' Grid columns are zero-based and Excel cells are one-based, hence Y - 1.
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
                    ' Data row Y lands on sheet row X + 1 + Y, so the first row (Y = 0) goes to
                    ' row 10.
                    xlHoja.Cells(X + 1 + Y, Z + 1) = dgTrab.Rows(Y).Cells(Z).Value
                Next
            Next

            For Z As Integer = 0 To dtTrab.Columns.Count - 1
                If dtTrab.Columns(Z).DataType Is GetType(Decimal) Or dtTrab.Columns(Z).DataType Is GetType(Double) Or dtTrab.Columns(Z).DataType Is GetType(Single) Then
                    ' Floating-point columns take the grid column's display format, applied to
                    ' data rows only. Right alignment also covers the header row X.
                    xlHoja.Range(xlHoja.Cells(X + 1, Z + 1), xlHoja.Cells(X + dtTrab.Rows.Count, Z + 1)).NumberFormat = dgTrab.Columns(Z).DefaultCellStyle.Format
                    xlHoja.Range(xlHoja.Cells(X, Z + 1), xlHoja.Cells(X + dtTrab.Rows.Count, Z + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                ElseIf dtTrab.Columns(Z).DataType Is GetType(Integer) Then
                    xlHoja.Range(xlHoja.Cells(X, Z + 1), xlHoja.Cells(X + dtTrab.Rows.Count, Z + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End If
            Next

            ' A bottom border is drawn under the last data row. With zero rows this works out to
            ' row X + 1 + 0 - 1 = 9, the header row.
            With xlHoja.Range(xlHoja.Cells(X + 1 + dgTrab.Rows.Count - 1, 1), xlHoja.Cells(X + 1 + dgTrab.Rows.Count - 1, dgTrab.Columns.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            ' AutoFit spans every sheet column from the header row down to the last data row.
            xlHoja.Range(xlHoja.Cells(X, 1), xlHoja.Cells(X + dtTrab.Rows.Count, xlHoja.Columns.Count)).Columns.AutoFit() 'Autoajustamos el ancho de las columnas

            Me.Cursor = Cursors.Default

            Try

                xlLibro.SaveAs(sArch) 'Grabamos el documento
                bOK = True

            Catch ex As Exception

                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                bOK = False

            End Try

            ' Close(False) discards changes without a prompt, since the save has already been
            ' attempted. Quit then ends the Excel instance.
            xlLibro.Close(False)
            xlApp.Quit()
            xlApp = Nothing

            ' This message appears whether or not the save succeeded.
            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If bOK Then
                AbrirArchivo(sArch)
            End If

        End If

    End Sub

    Private Sub DejosToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DejosToolStripButton.Click

        ' The working directory is set before launching, so DEJOS.EXE inherits it. Shell is called
        ' with Wait set to True, so this handler blocks until that program exits.
        My.Computer.FileSystem.CurrentDirectory = CONFIG_PATH_DEJOS
        Shell("DEJOS.EXE", AppWinStyle.NormalFocus, True)

    End Sub

End Class
