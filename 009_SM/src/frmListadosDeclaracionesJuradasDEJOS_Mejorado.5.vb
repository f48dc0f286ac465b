Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Net.Mail
Imports BrimeLin
Imports BrimeLin.Module1

Partial Public Class frmListadosDeclaracionesJuradasDEJOS_Mejorado
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the LUGPA and CONCPA helpers opens and closes its own connection, which means one
    ''' connection per call. sConnDEJOS must be set before any of them runs.
    ''' </summary>
    Private Sub INSERT_LUGPA(ByVal codlug As Integer, ByVal nomlug As String)

        Using oConn As New OleDbConnection(sConnDEJOS)

            oConn.Open()
            Using oOleDBcmd As New OleDbCommand("INSERT INTO LUGPA (CODLUG, NOMLUG) VALUES (@CODLUG, @NOMLUG)", oConn)

                oOleDBcmd.Parameters.AddWithValue("@CODLUG", codlug)
                oOleDBcmd.Parameters.AddWithValue("@NOMLUG", nomlug)
                oOleDBcmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    Private Sub UPDATE_LUGPA(ByVal codlug As Integer, ByVal nomlug As String)

        Using oConn As New OleDbConnection(sConnDEJOS)

            oConn.Open()
            Using oOleDBcmd As New OleDbCommand("UPDATE LUGPA Set NOMLUG = @NOMLUG WHERE CODLUG = " & codlug, oConn)

                oOleDBcmd.Parameters.AddWithValue("@NOMLUG", nomlug)
                oOleDBcmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    Private Sub DELETE_LUGPA(ByVal codlug As Integer)

        Using oConn As New OleDbConnection(sConnDEJOS)

            oConn.Open()
            Using oOleDBcmd As New OleDbCommand("DELETE FROM LUGPA WHERE CODLUG = " & codlug, oConn)

                oOleDBcmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    Private Sub INSERT_CONCPA(ByVal codconc As Long, ByVal tipo As Integer, ByVal nomconc As String)

        Using oConn As New OleDbConnection(sConnDEJOS)

            oConn.Open()
            Using oOleDBcmd As New OleDbCommand("INSERT INTO CONCPA (CODCONC, TIPO, NOMCONC) VALUES (@CODCONC, @TIPO, @NOMCONC)", oConn)

                oOleDBcmd.Parameters.AddWithValue("@CODCONC", codconc)
                oOleDBcmd.Parameters.AddWithValue("@TIPO", tipo)
                ' On insert, the concept name is cut to its first 30 characters.
                oOleDBcmd.Parameters.AddWithValue("@NOMCONC", Strings.Left(nomconc, 30))
                oOleDBcmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    Private Sub UPDATE_CONCPA(ByVal codconc As Long, ByVal tipo As Integer, ByVal nomconc As String)

        Using oConn As New OleDbConnection(sConnDEJOS)

            oConn.Open()
            Using oOleDBcmd As New OleDbCommand("UPDATE CONCPA SET TIPO = @TIPO, NOMCONC = @NOMCONC WHERE CODCONC = " & codconc, oConn)

                oOleDBcmd.Parameters.AddWithValue("@TIPO", tipo)
                oOleDBcmd.Parameters.AddWithValue("@NOMCONC", nomconc)
                oOleDBcmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    Private Sub DELETE_CONCPA(ByVal codconc As Long)

        Using oConn As New OleDbConnection(sConnDEJOS)

            oConn.Open()
            Using oOleDBcmd As New OleDbCommand("DELETE FROM CONCPA WHERE CODCONC = @CODCONC", oConn)

                oOleDBcmd.Parameters.AddWithValue("@CODCONC", codconc)
                oOleDBcmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    Private Sub INSERT_TRAB()

        ' Maximum is one less than the row count so that it matches the last loop index i.
        ProgressToolStripProgressBar.Minimum = 0
        ProgressToolStripProgressBar.Maximum = dtTrab.Rows.Count - 1

        Using oConn As New OleDbConnection(sConnDEJOS)

            oConn.Open()

            'borro
            Using cmdDELETE As New OleDbCommand("DELETE FROM TRAB", oConn)
                ' TRAB is emptied before inserting, so each run replaces the month rather than
                ' merging into it. There is no transaction, so an error partway through leaves
                ' only the rows inserted so far. With zero rows the table simply ends up empty.
                cmdDELETE.ExecuteNonQuery()
            End Using

            ' inserto
            For i As Integer = 0 To dtTrab.Rows.Count - 1
                ' OleDb binds parameters by position, not by name, so the order of the
                ' AddWithValue calls below must match this column list exactly.
                Using oOleDBcmd As New OleDbCommand("INSERT INTO TRAB " & _
                                                    "(CODIGO, LEGA, LUGPA, NUDOC, FUNCION, CATE, REGJUB, TIPAG, APYNOM, SEXO, ADHOBSOC, " & _
                                                    "SUELBRU, SUELBRU2, APJUB, APOBSOC, APSERFU, APADOB, APADFU, " & _
                                                    "COD1, UNI1, IMP1, " & _
                                                    "COD2, UNI2, IMP2, " & _
                                                    "COD3, UNI3, IMP3, " & _
                                                    "COD4, UNI4, IMP4, " & _
                                                    "COD5, UNI5, IMP5, " & _
                                                    "COD6, UNI6, IMP6, " & _
                                                    "COD7, UNI7, IMP7, " & _
                                                    "COD8, UNI8, IMP8, " & _
                                                    "COD9, UNI9, IMP9, " & _
                                                    "COD10, UNI10, IMP10, " & _
                                                    "COD11, UNI11, IMP11, " & _
                                                    "COD12, UNI12, IMP12, " & _
                                                    "COD13, UNI13, IMP13, " & _
                                                    "COD14, UNI14, IMP14, " & _
                                                    "COD15, UNI15, IMP15, " & _
                                                    "COD16, UNI16, IMP16, " & _
                                                    "COD17, UNI17, IMP17, " & _
                                                    "COD18, UNI18, IMP18, " & _
                                                    "COD19, UNI19, IMP19, " & _
                                                    "COD20, UNI20, IMP20" & _
                                                    ") " & _
                                                    "VALUES (" & _
                                                    "@CODIGO, @LEGA, @LUGPA, @NUDOC, @FUNCION, @CATE, @REGJUB, @TIPAG, @APYNOM, @SEXO, @ADHOBSOC, " & _
                                                    "@SUELBRU, @SUELBRU2, @APJUB, @APOBSOC, @APSERFU, @APADOB, @APADFU, " & _
                                                    "@COD1, @UNI1, @IMP1, " & _
                                                    "@COD2, @UNI2, @IMP2, " & _
                                                    "@COD3, @UNI3, @IMP3, " & _
                                                    "@COD4, @UNI4, @IMP4, " & _
                                                    "@COD5, @UNI5, @IMP5, " & _
                                                    "@COD6, @UNI6, @IMP6, " & _
                                                    "@COD7, @UNI7, @IMP7, " & _
                                                    "@COD8, @UNI8, @IMP8, " & _
                                                    "@COD9, @UNI9, @IMP9, " & _
                                                    "@COD10, @UNI10, @IMP10, " & _
                                                    "@COD11, @UNI11, @IMP11, " & _
                                                    "@COD12, @UNI12, @IMP12, " & _
                                                    "@COD13, @UNI13, @IMP13, " & _
                                                    "@COD14, @UNI14, @IMP14, " & _
                                                    "@COD15, @UNI15, @IMP15, " & _
                                                    "@COD16, @UNI16, @IMP16, " & _
                                                    "@COD17, @UNI17, @IMP17, " & _
                                                    "@COD18, @UNI18, @IMP18, " & _
                                                    "@COD19, @UNI19, @IMP19, " & _
                                                    "@COD20, @UNI20, @IMP20)", oConn)

                    ' Example: month 3 with code "5" gives the year, then "03", then " 5". The
                    ' code is left-padded with spaces to two characters, and a longer code keeps
                    ' only its last two. Throws if no item in lv is selected.
                    oOleDBcmd.Parameters.AddWithValue("@CODIGO", CStr(GetAnioPeriodo(txtPeriodo.Text)) & Format(GetMesPeriodo(txtPeriodo.Text), "00") & Strings.Right("  " & lv.SelectedItems(0).SubItems(1).Text, 2))
                    oOleDBcmd.Parameters.AddWithValue("@LEGA", dtTrab.Rows(i)("legajo"))
                    oOleDBcmd.Parameters.AddWithValue("@LUGPA", dtTrab.Rows(i)("dejos_numero_lugar_pago"))
                    oOleDBcmd.Parameters.AddWithValue("@NUDOC", dtTrab.Rows(i)("numero_documento"))
                    oOleDBcmd.Parameters.AddWithValue("@FUNCION", dtTrab.Rows(i)("dejos_codigo_funcion"))
                    oOleDBcmd.Parameters.AddWithValue("@CATE", dtTrab.Rows(i)("codigo_categoria"))
                    oOleDBcmd.Parameters.AddWithValue("@REGJUB", dtTrab.Rows(i)("dejos_regjub"))
                    ' TIPAG is always written as 0.
                    oOleDBcmd.Parameters.AddWithValue("@TIPAG", 0)
                    ' The name is cut to its first 25 characters.
                    oOleDBcmd.Parameters.AddWithValue("@APEYNOM", Strings.Left(dtTrab.Rows(i)("nombre").ToString, 25))
                    oOleDBcmd.Parameters.AddWithValue("@SEXO", dtTrab.Rows(i)("sexo"))
                    oOleDBcmd.Parameters.AddWithValue("@ADHOBSOC", dtTrab.Rows(i)("adherentes_os"))
                    ' SUELBRU includes the SAC and SUELBRU2 leaves it out. For example,
                    ' remunerativo 1000 and sac 500 give 1500 and 1000.
                    oOleDBcmd.Parameters.AddWithValue("@SUELBRU", CDbl(dtTrab.Rows(i)("remunerativo")) + CDbl(dtTrab.Rows(i)("sac")))
                    oOleDBcmd.Parameters.AddWithValue("@SUELBRU2", CDbl(dtTrab.Rows(i)("remunerativo")))
                    oOleDBcmd.Parameters.AddWithValue("@APJUB", CDbl(dtTrab.Rows(i)("apju")))
                    oOleDBcmd.Parameters.AddWithValue("@APOBSOC", CDbl(dtTrab.Rows(i)("apos")))
                    oOleDBcmd.Parameters.AddWithValue("@APSERFU", CDbl(dtTrab.Rows(i)("apsf")))
                    oOleDBcmd.Parameters.AddWithValue("@APADOB", CDbl(dtTrab.Rows(i)("apadhos")))
                    oOleDBcmd.Parameters.AddWithValue("@APADFU", CDbl(dtTrab.Rows(i)("apadhsf")))

                    For j As Integer = 1 To 20

                        ' CLng and CDbl throw on DBNull, so every CONn, CANn and IMPn column from
                        ' 1 to 20 must exist and hold a value in each row.
                        oOleDBcmd.Parameters.AddWithValue("@COD" & j, CLng(dtTrab.Rows(i)("CON" & j)))
                        oOleDBcmd.Parameters.AddWithValue("@UNI" & j, CDbl(dtTrab.Rows(i)("CAN" & j)))
                        oOleDBcmd.Parameters.AddWithValue("@IMP" & j, CDbl(dtTrab.Rows(i)("IMP" & j)))

                    Next

                    oOleDBcmd.ExecuteNonQuery()

                End Using
                ProgressToolStripProgressBar.Value = i
            Next

        End Using

        ProgressToolStripProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Runs the database's index tool from its own folder and blocks this form's thread until the
    ''' tool exits. Integer.MaxValue milliseconds is roughly 24.8 days.
    ''' </summary>
    Private Sub PackNTX()

        Dim _oprocess As New Process

        ' UseShellExecute must be False for the standard streams to be redirected.
        _oprocess.StartInfo.UseShellExecute = False
        _oprocess.StartInfo.FileName = CONFIG_PATH_DEJOS & "\PACK_NTX.EXE"
        _oprocess.StartInfo.WorkingDirectory = CONFIG_PATH_DEJOS
        _oprocess.StartInfo.RedirectStandardInput = True
        _oprocess.StartInfo.RedirectStandardOutput = True
        _oprocess.StartInfo.RedirectStandardError = True
        _oprocess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        _oprocess.Start()
        _oprocess.WaitForExit(Integer.MaxValue)
        _oprocess.Close()

    End Sub

    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarExcelToolStripButton.Click

        If lv.SelectedItems.Count = 0 Then
            ' Both the file name and the period line need the selected settlement's subitems.
            MessageBox.Show("Seleccione una liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        Dim bOK As Boolean
        Dim sArch As String = ""

        ' The year is padded to four digits and the month to two. For example, month 3 with code
        ' "5" gives "NOMINA DE DEJOS " followed by the year, then "03 - 5".
        sArch = "NOMINA DE DEJOS " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & Format(GetMesPeriodo(txtPeriodo.Text), "00") & " - " & lv.SelectedItems(0).SubItems(1).Text

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sArch
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Anything other than Cancel counts as accepted.
        If Not SaveDlg.ShowDialog() = DialogResult.Cancel Then

            sArch = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor

            Dim xlApp As New Excel.Application
            Dim xlLibro As Excel.Workbook
            Dim xlHoja As Excel.Worksheet

            xlLibro = xlApp.Workbooks.Add
            xlHoja = xlLibro.Worksheets(1)
            ' The workbook and Excel are closed at the end whether or not the save succeeds.
            xlHoja.Name = "Hoja1"

            xlHoja.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
            xlHoja.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
            ' The leading apostrophe stores the value as text in Excel, so it is not reformatted
            ' as a number.
            xlHoja.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()

            xlHoja.Cells(5, 1) = "NOMINA DE DEJOS"
            xlHoja.Range(xlHoja.Cells(5, 1), xlHoja.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            xlHoja.Cells(8, 1) = "PERIODO: " & txtPeriodo.Text & " - " & lv.SelectedItems(0).SubItems(1).Text & " - " & lv.SelectedItems(0).SubItems(2).Text & " - COMENTARIOS: " & lv.SelectedItems(0).SubItems(3).Text

            Dim X As Integer
            Dim Y As Integer

            ' Sheet layout: organization header in rows 1 to 3, title in row 5, period line in row
            ' 8, column headers in row 9, and data from row 10 onwards.
            X = 9
            For Y = 1 To dgTrab.Columns.Count
                xlHoja.Cells(X, Y) = dgTrab.Columns(Y - 1).HeaderText
            Next

            ' RANGOS
            Dim xlRANGO As Excel.Range

            xlRANGO = xlHoja.Range(xlHoja.Cells(X, 1), xlHoja.Cells(X, dtTrab.Columns.Count))
            xlRANGO.VerticalAlignment = Excel.XlTopBottom.xlTop10Top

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
                    ' This loop runs for the dtTrab row count but reads from dgTrab, so the grid
                    ' must show the same rows in the same order as the table.
                    xlHoja.Cells(X + 1 + Y, Z + 1) = dgTrab.Rows(Y).Cells(Z).Value
                Next
            Next

            For Z As Integer = 0 To dtTrab.Columns.Count - 1
                If dtTrab.Columns(Z).DataType Is GetType(Decimal) Or dtTrab.Columns(Z).DataType Is GetType(Double) Or dtTrab.Columns(Z).DataType Is GetType(Single) Then
                    ' Column Z of dtTrab is paired with column Z of dgTrab, so the grid's columns
                    ' must follow the table's column order for the number formats to land
                    ' correctly.
                    xlHoja.Range(xlHoja.Cells(X + 1, Z + 1), xlHoja.Cells(X + dtTrab.Rows.Count, Z + 1)).NumberFormat = dgTrab.Columns(Z).DefaultCellStyle.Format
                    xlHoja.Range(xlHoja.Cells(X, Z + 1), xlHoja.Cells(X + dtTrab.Rows.Count, Z + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                ElseIf dtTrab.Columns(Z).DataType Is GetType(Integer) Then
                    xlHoja.Range(xlHoja.Cells(X, Z + 1), xlHoja.Cells(X + dtTrab.Rows.Count, Z + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End If
            Next

            ' This is the last data row, X plus the row count. With no rows it falls back to the
            ' header row itself.
            With xlHoja.Range(xlHoja.Cells(X + 1 + dgTrab.Rows.Count - 1, 1), xlHoja.Cells(X + 1 + dgTrab.Rows.Count - 1, dgTrab.Columns.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            ' AutoFit spans from the header row to the last data row across every sheet column.
            xlHoja.Range(xlHoja.Cells(X, 1), xlHoja.Cells(X + dtTrab.Rows.Count, xlHoja.Columns.Count)).Columns.AutoFit() 'Autoajustamos el ancho de las columnas

            Me.Cursor = Cursors.Default

            Try

                xlLibro.SaveAs(sArch) 'Grabamos el documento
                bOK = True

            Catch ex As Exception

                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                bOK = False

            End Try

            ' This runs after both a successful and a failed save, so Excel is always quit here.
            xlLibro.Close()
            xlApp.Quit()
            xlApp = Nothing

            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The file is only opened when SaveAs completed without an exception.
            If bOK Then
                System.Diagnostics.Process.Start(sArch)
            End If

        End If

    End Sub

    Private Sub DejosToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DejosToolStripButton.Click

        ' The current directory applies to the whole process and is not restored afterwards. Shell
        ' with Wait set to True blocks the form until DEJOS.EXE closes.
        My.Computer.FileSystem.CurrentDirectory = CONFIG_PATH_DEJOS
        Shell("DEJOS.EXE", AppWinStyle.NormalFocus, True)

    End Sub

End Class
