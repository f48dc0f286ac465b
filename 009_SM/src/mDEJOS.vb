' Writes the dBASE tables of the DEJOS folder through the Jet OLE DB provider. LUGPA and CONCPA
' get single-row insert, update and delete helpers keyed by their code. TRAB is rebuilt in full
' from a DataTable in one pass, and PackNTX runs an external program from the same folder. Every
' database member builds its connection from sConnDEJOS, so each reads CONFIG_PATH_DEJOS at call
' time and no connection or command is shared between calls.
Imports System.Data.OleDb
Imports BrimeLin
Imports BrimeLin.Module1

''' <summary>
''' The DEJOS (dBASE) writers both declaration screens use, frmListadosDeclaracionesJuradasDEJOS_Mejorado
''' and frmListadosDeclaracionesJuradasDEJOS_SinANR. INSERT_TRAB takes the screen's table, period,
''' selected liquidation and progress bar.
''' </summary>
Module mDEJOS

    ''' <summary>
    ''' The DEJOS folder as a dBASE IV database, as both screens open it.
    ''' </summary>
    Private ReadOnly Property sConnDEJOS As String
        Get
            ' With dBASE IV in Extended Properties, Data Source is a folder and each .dbf file in
            ' it is a table, so LUGPA, CONCPA and TRAB name files there. The Jet 4.0 provider
            ' loads only into a 32-bit process.
            Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CONFIG_PATH_DEJOS & ";Persist Security Info=False;Extended Properties=""dBASE IV"""
        End Get
    End Property

    ''' <summary>
    ''' Each of the LUGPA and CONCPA helpers opens and closes its own connection, which means one
    ''' connection per call. CONFIG_PATH_DEJOS must be set before any of them runs.
    ''' </summary>
    Friend Sub INSERT_LUGPA(ByVal codlug As Integer, ByVal nomlug As String)

        Using oConn As New OleDbConnection(sConnDEJOS)

            oConn.Open()
            ' OleDb binds parameters by position, not by name, so the order of the Add calls below
            ' must follow the order of the placeholders in the text.
            Using oOleDBcmd As New OleDbCommand("INSERT INTO LUGPA (CODLUG, NOMLUG) VALUES (@CODLUG, @NOMLUG)", oConn)

                oOleDBcmd.Parameters.AddWithValue("@CODLUG", codlug)
                oOleDBcmd.Parameters.AddWithValue("@NOMLUG", nomlug)
                oOleDBcmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    Friend Sub UPDATE_LUGPA(ByVal codlug As Integer, ByVal nomlug As String)

        Using oConn As New OleDbConnection(sConnDEJOS)

            oConn.Open()
            ' The code is written into the text as an Integer literal, and only NOMLUG travels as
            ' a parameter. A code with no row updates nothing and raises no error.
            Using oOleDBcmd As New OleDbCommand("UPDATE LUGPA Set NOMLUG = @NOMLUG WHERE CODLUG = " & codlug, oConn)

                oOleDBcmd.Parameters.AddWithValue("@NOMLUG", nomlug)
                oOleDBcmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    Friend Sub DELETE_LUGPA(ByVal codlug As Integer)

        Using oConn As New OleDbConnection(sConnDEJOS)

            oConn.Open()
            ' Deleting a code that is not there affects no rows and raises nothing.
            Using oOleDBcmd As New OleDbCommand("DELETE FROM LUGPA WHERE CODLUG = " & codlug, oConn)

                oOleDBcmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    Friend Sub INSERT_CONCPA(ByVal codconc As Long, ByVal tipo As Integer, ByVal nomconc As String)

        Using oConn As New OleDbConnection(sConnDEJOS)

            oConn.Open()
            Using oOleDBcmd As New OleDbCommand("INSERT INTO CONCPA (CODCONC, TIPO, NOMCONC) VALUES (@CODCONC, @TIPO, @NOMCONC)", oConn)

                oOleDBcmd.Parameters.AddWithValue("@CODCONC", codconc)
                oOleDBcmd.Parameters.AddWithValue("@TIPO", tipo)
                ' Strings.Left keeps the first 30 characters, returns a shorter name whole and
                ' turns Nothing into an empty string.
                oOleDBcmd.Parameters.AddWithValue("@NOMCONC", Strings.Left(nomconc, 30))
                oOleDBcmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    Friend Sub UPDATE_CONCPA(ByVal codconc As Long, ByVal tipo As Integer, ByVal nomconc As String)

        Using oConn As New OleDbConnection(sConnDEJOS)

            oConn.Open()
            ' As in UPDATE_LUGPA, the key is concatenated, while TIPO and NOMCONC are parameters
            ' added in the order they appear.
            Using oOleDBcmd As New OleDbCommand("UPDATE CONCPA SET TIPO = @TIPO, NOMCONC = @NOMCONC WHERE CODCONC = " & codconc, oConn)

                oOleDBcmd.Parameters.AddWithValue("@TIPO", tipo)
                oOleDBcmd.Parameters.AddWithValue("@NOMCONC", nomconc)
                oOleDBcmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    Friend Sub DELETE_CONCPA(ByVal codconc As Long)

        Using oConn As New OleDbConnection(sConnDEJOS)

            oConn.Open()
            Using oOleDBcmd As New OleDbCommand("DELETE FROM CONCPA WHERE CODCONC = @CODCONC", oConn)

                oOleDBcmd.Parameters.AddWithValue("@CODCONC", codconc)
                oOleDBcmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Empties TRAB, then writes one TRAB record per row of dtTrab, all on one connection.
    ''' txtPeriodo must hold a period that GetAnioPeriodo and GetMesPeriodo can read, and lv must
    ''' have a selected item. Every row needs the columns read below, including CON1..CON20,
    ''' CAN1..CAN20 and IMP1..IMP20; CDbl and CLng throw on DBNull, which ends the run.
    ''' </summary>
    Friend Sub INSERT_TRAB(ByVal dtTrab As DataTable, ByVal txtPeriodo As MaskedTextBox, ByVal lv As ListView, ByVal ProgressToolStripProgressBar As ToolStripProgressBar)

        ProgressToolStripProgressBar.Minimum = 0
        ' The bar runs from 0 to Rows.Count - 1 so that Value = i reaches Maximum on the last row:
        ' with 3 rows, Maximum is 2 and Value goes 0, 1, 2.
        ProgressToolStripProgressBar.Maximum = dtTrab.Rows.Count - 1

        Using oConn As New OleDbConnection(sConnDEJOS)

            oConn.Open()

            'borro
            Using cmdDELETE As New OleDbCommand("DELETE FROM TRAB", oConn)
                ' Emptying first means TRAB holds only this run's rows. There is no transaction,
                ' so an exception in the loop leaves only the rows inserted before it, with the
                ' old rows already gone.
                cmdDELETE.ExecuteNonQuery()
            End Using

            ' inserto
            For i As Integer = 0 To dtTrab.Rows.Count - 1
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

                    ' CODIGO is built from the year, the month padded to two digits (4 gives "04")
                    ' and the selected item's second-column text right-aligned in two characters
                    ' ("7" gives " 7", "123" gives "23"). Every row of the run gets the same
                    ' value.
                    oOleDBcmd.Parameters.AddWithValue("@CODIGO", CStr(GetAnioPeriodo(txtPeriodo.Text)) & Format(GetMesPeriodo(txtPeriodo.Text), "00") & Strings.Right("  " & lv.SelectedItems(0).SubItems(1).Text, 2))
                    oOleDBcmd.Parameters.AddWithValue("@LEGA", dtTrab.Rows(i)("legajo"))
                    oOleDBcmd.Parameters.AddWithValue("@LUGPA", dtTrab.Rows(i)("dejos_numero_lugar_pago"))
                    oOleDBcmd.Parameters.AddWithValue("@NUDOC", dtTrab.Rows(i)("numero_documento"))
                    oOleDBcmd.Parameters.AddWithValue("@FUNCION", dtTrab.Rows(i)("dejos_codigo_funcion"))
                    oOleDBcmd.Parameters.AddWithValue("@CATE", dtTrab.Rows(i)("codigo_categoria"))
                    oOleDBcmd.Parameters.AddWithValue("@REGJUB", dtTrab.Rows(i)("dejos_regjub"))
                    oOleDBcmd.Parameters.AddWithValue("@TIPAG", 0)
                    ' The name is cut to its first 25 characters; ToString turns a DBNull name
                    ' into an empty string.
                    oOleDBcmd.Parameters.AddWithValue("@APEYNOM", Strings.Left(dtTrab.Rows(i)("nombre").ToString, 25))
                    oOleDBcmd.Parameters.AddWithValue("@SEXO", dtTrab.Rows(i)("sexo"))
                    oOleDBcmd.Parameters.AddWithValue("@ADHOBSOC", dtTrab.Rows(i)("adherentes_os"))
                    ' SUELBRU adds sac to remunerativo, while SUELBRU2 keeps remunerativo alone:
                    ' remunerativo 1000 and sac 500 give 1500 and 1000.
                    oOleDBcmd.Parameters.AddWithValue("@SUELBRU", CDbl(dtTrab.Rows(i)("remunerativo")) + CDbl(dtTrab.Rows(i)("sac")))
                    oOleDBcmd.Parameters.AddWithValue("@SUELBRU2", CDbl(dtTrab.Rows(i)("remunerativo")))
                    oOleDBcmd.Parameters.AddWithValue("@APJUB", CDbl(dtTrab.Rows(i)("apju")))
                    oOleDBcmd.Parameters.AddWithValue("@APOBSOC", CDbl(dtTrab.Rows(i)("apos")))
                    oOleDBcmd.Parameters.AddWithValue("@APSERFU", CDbl(dtTrab.Rows(i)("apsf")))
                    oOleDBcmd.Parameters.AddWithValue("@APADOB", CDbl(dtTrab.Rows(i)("apadhos")))
                    oOleDBcmd.Parameters.AddWithValue("@APADFU", CDbl(dtTrab.Rows(i)("apadhsf")))

                    ' Each worker has twenty concept slots of code, units and amount. The triples
                    ' are added in slot order to match the placeholders, since position decides
                    ' the binding.
                    For j As Integer = 1 To 20

                        oOleDBcmd.Parameters.AddWithValue("@COD" & j, CLng(dtTrab.Rows(i)("CON" & j)))
                        oOleDBcmd.Parameters.AddWithValue("@UNI" & j, CDbl(dtTrab.Rows(i)("CAN" & j)))
                        oOleDBcmd.Parameters.AddWithValue("@IMP" & j, CDbl(dtTrab.Rows(i)("IMP" & j)))

                    Next

                    oOleDBcmd.ExecuteNonQuery()

                End Using
                ProgressToolStripProgressBar.Value = i
            Next

        End Using

        ' The bar is reset to empty once TRAB is rebuilt; this line is not reached if an insert
        ' throws.
        ProgressToolStripProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Runs PACK_NTX.EXE with the DEJOS folder as its working directory and returns only after it
    ''' has exited.
    ''' </summary>
    Friend Sub PackNTX()

        Dim _oprocess As New Process

        _oprocess.StartInfo.UseShellExecute = False
        _oprocess.StartInfo.FileName = CONFIG_PATH_DEJOS & "\PACK_NTX.EXE"
        _oprocess.StartInfo.WorkingDirectory = CONFIG_PATH_DEJOS
        _oprocess.StartInfo.RedirectStandardInput = True
        _oprocess.StartInfo.RedirectStandardOutput = True
        _oprocess.StartInfo.RedirectStandardError = True
        _oprocess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        _oprocess.Start()
        ' Standard error is read asynchronously and discarded, since no handler is attached, while
        ' standard output is read to its end on this thread. Draining both pipes keeps the child
        ' from blocking on a full buffer.
        _oprocess.BeginErrorReadLine()
        _oprocess.StandardOutput.ReadToEnd()
        ' Integer.MaxValue milliseconds is about 24.8 days, so the wait is practically unbounded.
        _oprocess.WaitForExit(Integer.MaxValue)
        ' Close frees the process handle and does not stop the program.
        _oprocess.Close()

    End Sub

End Module
