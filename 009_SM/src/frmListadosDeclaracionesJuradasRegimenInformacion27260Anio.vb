' Builds one fixed-width ASCII text file per month for a range of periods typed as yyyy/MM,
' listing each legajo that has receipts that month with CUIL, activity, salary totals and rates,
' and then mails the files and records the mailing. The export click validates both periods, asks
' for a folder and, for each month, calls GENERAR1, which clears the shared dataset, fills PADRON
' through GENERAR2_RELEVAR_PADRON and GENERAR3_INCLUIR_LEGAJO, and splits the rows into EXPORTADO
' and ERRORES. GRABAR writes EXPORTADO and appends the file path to arcs. The mail click sends
' arcs and marks every month of the range in one transaction. Editing either period disables mail
' until a new export writes files.
Imports SM
Imports System.IO
Imports System.Text
Imports BrimeLin
Imports VelreNex
Imports Fenix_Mensajes_Pantalla

Public Class frmListadosDeclaracionesJuradasRegimenInformacion27260Anio

    ''' <summary>
    ''' Checked before each legajo in GENERAR2_RELEVAR_PADRON; when True, the remaining legajos of
    ''' that month are skipped.
    ''' </summary>
    Private cancelado As Boolean = False
    ''' <summary>
    ''' Shared by GENERAR1, GENERAR3_INCLUIR_LEGAJO (which adds PADRON rows) and GRABAR (which reads
    ''' EXPORTADO); it holds one month at a time because GENERAR1 clears it before each month.
    ''' </summary>
    Private dsRegimenInformativoL27260 As New DataSetRegimenInformativoL27260
    ''' <summary>
    ''' Kept as a field because GRABAR reads its SelectedPath to place every file of the run.
    ''' </summary>
    Private FolderBrowserDlg As New System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' Paths of the files written by the current run, for the mail attachment; it starts with one
    ''' empty slot. narchivos restarts at 0 on each export, so the first GRABAR of a run shrinks
    ''' arcs back to one slot, dropping the previous run's paths.
    ''' </summary>
    Private arcs(0) As String
    ''' <summary>
    ''' Count of files written in the current run; GRABAR uses it to size arcs.
    ''' </summary>
    Private narchivos As Integer = 0

    Private Sub frmListadosMovimientosMensualesExportaraSICOSS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub ExportarToolStripButton1_Click(sender As Object, e As EventArgs) Handles ExportarToolStripButton1.Click
        ' Reset so GRABAR rebuilds arcs from index 0 for this run.
        narchivos = 0

        '0. Capturar controles
        If Not PeriodoOk(txtPeriodo_desde.Text) Then
            oMessageBox.MostrarError("Período inválido.", "LISTADOS > MOVIMIENTOS > REGIMEN INFORMACION LEY 27260", "", Nothing)
            txtPeriodo_desde.Focus()
            Exit Sub
        End If
        ' The end period must be valid and not earlier than the start; the "0000/00" mask makes
        ' the texts compare as yyyy/MM.
        If Not PeriodoOk(txtPeriodo_hasta.Text) OrElse txtPeriodo_hasta.Text < txtPeriodo_desde.Text Then
            oMessageBox.MostrarError("Período inválido.", "LISTADOS > MOVIMIENTOS > REGIMEN INFORMACION LEY 27260", "", Nothing)
            txtPeriodo_hasta.Focus()
            Exit Sub
        End If

        '1. Pedir Path destino
        FolderBrowserDlg.SelectedPath = CONFIG_PATH_DOCUMENTOS
        Try
            If FolderBrowserDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        Dim pathorigen As String = FolderBrowserDlg.SelectedPath

        Dim anio_hasta, mes_hasta, anio_desde, mes_desde As Short
        Dim total_periodos, periodos_procesados As Integer

        ' Both periods are locked during the run because the loops below and GRABAR re-read the
        ' period texts and the selected folder.
        Me.Cursor = Cursors.WaitCursor
        SalirToolStripButton1.Enabled = False
        txtPeriodo_desde.Enabled = False
        txtPeriodo_hasta.Enabled = False
        anio_hasta = GetAnioPeriodo(txtPeriodo_hasta.Text)
        mes_hasta = GetMesPeriodo(txtPeriodo_hasta.Text)

        anio_desde = GetAnioPeriodo(txtPeriodo_desde.Text)
        mes_desde = GetMesPeriodo(txtPeriodo_desde.Text)

        ' Months from start to end inclusive. Example: 2023/11 to 2024/02 gives (2023*12+2) -
        ' (2022*12+11) + 1 = 24278 - 24275 + 1 = 4 months (Nov, Dec, Jan, Feb).
        total_periodos = (((anio_hasta - 1) * 12) + mes_hasta) - (((anio_desde - 1) * 12) + mes_desde) + 1
        periodos_procesados = 0

        ToolStripProgressBar.Minimum = 0
        ToolStripProgressBar.Maximum = total_periodos
        Try

            ' The first year starts at the start month, the last year ends at the end month, and
            ' middle years run 1 to 12; when both periods share a year, both bounds apply.
            For anio As Short = GetAnioPeriodo(txtPeriodo_desde.Text) To GetAnioPeriodo(txtPeriodo_hasta.Text)

                Dim mes_de_inicio, mes_fin As Short

                If anio = GetAnioPeriodo(txtPeriodo_desde.Text) Then
                    mes_de_inicio = GetMesPeriodo(txtPeriodo_desde.Text)
                Else
                    mes_de_inicio = 1
                End If

                If anio = GetAnioPeriodo(txtPeriodo_hasta.Text) Then
                    mes_fin = GetMesPeriodo(txtPeriodo_hasta.Text)
                Else
                    mes_fin = 12
                End If

                For mes As Short = mes_de_inicio To mes_fin

                    ' A file is written only when the month has at least one valid row. A month
                    ' with no valid rows still advances the progress bar but adds nothing to arcs.
                    GENERAR1(anio, mes)
                    If dsRegimenInformativoL27260.EXPORTADO.Count > 0 Then
                        GRABAR(anio, mes)
                    End If
                    periodos_procesados += 1
                    ToolStripProgressBar.Value = periodos_procesados

                Next

            Next

            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            oMessageBox.MostrarExepcion("No se pudo concluir con el proceso.", "LISTADOS > DECLARACOINES JURADAS > REGIMEN DE INFORMACION 2726", ex, "")
        End Try

        ' The UI is restored whether the export finished or failed.
        Me.Cursor = Cursors.Default
        ToolStripProgressBar.Value = 0
        txtPeriodo_desde.Enabled = True
        txtPeriodo_hasta.Enabled = True
        SalirToolStripButton1.Enabled = True
        ' Mail is enabled only when this run wrote a file, so a run that writes none leaves no
        ' earlier run's files (nor the empty first entry of arcs) to be mailed. It is enabled
        ' even when the export failed part way; arcs then holds only the files written before
        ' the failure.
        MailToolStripButton2.Enabled = narchivos > 0
    End Sub

    ''' <summary>
    ''' The subject is built from the current period texts as MM/yyyy. They match the exported files
    ''' only because editing them disables this button.
    ''' </summary>
    Private Sub MailToolStripButton2_Click(sender As Object, e As EventArgs) Handles MailToolStripButton2.Click

        oMail.Show(oPARAMETROS.SELECT_SMTP_USER_NAME, oPARAMETROS.SELECT_SMTP_PASSWORD,
                   oPARAMETROS.SELECT_SMTP_HOST, oPARAMETROS.SELECT_SMTP_PORT, oPARAMETROS.SELECT_SMTP_ENABLE_SSL,
                   oPARAMETROS.SELECT_MAIL_SMTP_MAIL, oORGANIZACION.SELECT_PARAMETROS_NOMBRE,
                   oPARAMETROS.SELECT_MAIL_DDJJ_L27260, oPARAMETROS.SELECT_MAIL_SMTP_MAIL,
                   "ARMONIZACION DE SISTEMAS PREVISIONALES PROVINCIALES " & oORGANIZACION.SELECT_PARAMETROS_NOMBRE & " PERIODOS DESDE " & Format(GetMesPeriodo(txtPeriodo_desde.Text), "00") & "/" & GetAnioPeriodo(txtPeriodo_desde.Text) & " HASTA " & Format(GetMesPeriodo(txtPeriodo_hasta.Text), "00") & "/" & GetAnioPeriodo(txtPeriodo_hasta.Text),
                   "Buenos días, " & vbCrLf & vbCrLf & "Se solicita tenga a bien enviarnos el acuse de recibo." & vbCrLf & "Atte" & vbCrLf & vbCrLf & "Enviado automáticamente desde Fenix Liquidación de Sueldos (BRITEVEX)" & vbCrLf & "Atte.",
                   arcs)

        ' The mailing is recorded only when oMail reports no error. It covers every month of the
        ' range, including months for which no file was written, because the loop walks the range
        ' rather than arcs.
        If Not oMail.ERRORR Then
            Using oCon As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                oCon.Open()
                ' All month updates share one transaction, committed only after the last one; an
                ' exception in any update leaves it uncommitted.
                Dim oTrans As SqlClient.SqlTransaction = oCon.BeginTransaction

                Dim mes_desde, mes_hasta As Short

                ' Same year and month split as in the export loop, so the same months are marked.
                For y As Short = GetAnioPeriodo(txtPeriodo_desde.Text) To GetAnioPeriodo(txtPeriodo_hasta.Text)

                    If y = GetAnioPeriodo(txtPeriodo_desde.Text) Then
                        mes_desde = GetMesPeriodo(txtPeriodo_desde.Text)
                    Else
                        mes_desde = 1
                    End If

                    If y = GetAnioPeriodo(txtPeriodo_hasta.Text) Then
                        mes_hasta = GetMesPeriodo(txtPeriodo_hasta.Text)
                    Else
                        mes_hasta = 12
                    End If

                    For x As Short = mes_desde To mes_hasta
                        oLIQUIDACIONES.UPDATE_MAIL_L27260(oTrans, y, x,
                                                          oPARAMETROS.SELECT_MAIL_DDJJ_L27260,
                                                          Now)
                    Next

                Next

                oTrans.Commit()
            End Using
        End If
    End Sub

    Private Sub SalirToolStripButton1_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    '1ra. GENERACION: HACER PADRON SUMARIO
    Private Sub GENERAR1(anio As Short, mes As Short)
        dsRegimenInformativoL27260.PADRON.Clear()
        dsRegimenInformativoL27260.EXPORTADO.Clear()
        dsRegimenInformativoL27260.ERRORES.Clear()

        GENERAR2_RELEVAR_PADRON(anio, mes)

        For Each oPadronRow As DataSetRegimenInformativoL27260.PADRONRow In dsRegimenInformativoL27260.PADRON
            If Not oPadronRow.VALIDO Then
                ' Rows marked invalid (no CUIL) go only to ERRORES and are never written to the
                ' file.
                dsRegimenInformativoL27260.ERRORES.ImportRow(oPadronRow)
            Else
                dsRegimenInformativoL27260.EXPORTADO.ImportRow(oPadronRow)
            End If
        Next

        'CHEQUEO DE ERRORES PATRONALES
        If dsRegimenInformativoL27260.ERRORES.Count > 0 Then
            'HAY ERRORES EN EL CALCULO
            MessageBox.Show("Se han encontrado " & dsRegimenInformativoL27260.ERRORES.Count.ToString & " errores.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Collects each distinct legajo with a receipt in the month, in ascending order, and builds
    ''' its PADRON row one legajo at a time.
    ''' </summary>
    Private Sub GENERAR2_RELEVAR_PADRON(anio As Short, mes As Short)
        Dim tLEGAJOS As New DataTable

        Using oDA As New SqlClient.SqlDataAdapter("SELECT LEGAJO FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES GROUP BY LEGAJO ORDER BY LEGAJO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oDA.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            oDA.SelectCommand.Parameters.AddWithValue("@MES", mes)

            oDA.Fill(tLEGAJOS)
        End Using
        For Each oLEGAJO As DataRow In tLEGAJOS.Rows
            If cancelado Then
                Exit Sub
            End If
            GENERAR3_INCLUIR_LEGAJO(oLEGAJO("LEGAJO"), anio, mes)
            ' Keeps the form painting and the progress bar updating during long months.
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Builds one PADRON row for a legajo, with a new connection per legajo. The validity check
    ''' uses oLEGAJOS.SELECT_CUIL, while the CUIL stored in the row comes from the LEGAJOS table
    ''' column.
    ''' </summary>
    Private Sub GENERAR3_INCLUIR_LEGAJO(legajo As Long, anio As Short, mes As Short)
        Dim CUIL As String = oLEGAJOS.SELECT_CUIL(legajo)
        Dim VALIDO As Boolean = True
        Dim DESCRIPCION As String = ""

        ' An empty CUIL marks the row invalid, but the row is still added so GENERAR1 can count it
        ' in ERRORES.
        If CUIL = "" Then
            DESCRIPCION = "No tiene CUIL."
            VALIDO = False
        End If

        Using oCon As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oCon.Open()
            'OBTENGO LOS IMPORTES PARA LA MASA SALARIAL

            '1. MASA SALARIAL REMUNERATIVA 100-299
            Dim MASA_SALARIAL_REMUNERATIVA As Decimal = 0

            '  A. HABERES REMUNERATIVOS
            Dim sql As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND TIPO = 1 AND LEGAJO = @LEGAJO"
            Using oCMD As New SqlClient.SqlCommand(sql, oCon)
                oCMD.Parameters.AddWithValue("@ANIO", anio)
                oCMD.Parameters.AddWithValue("@MES", mes)
                oCMD.Parameters.AddWithValue("@LEGAJO", legajo)

                ' SUM returns one row even when no concept matches, with NULL as its value; the
                ' DBNull check then leaves the running total unchanged.
                Dim oDR As SqlClient.SqlDataReader = oCMD.ExecuteReader
                If oDR.Read Then
                    If Not oDR(0) Is DBNull.Value Then
                        MASA_SALARIAL_REMUNERATIVA = oDR(0)
                    End If
                End If
                oDR.Close()
            End Using

            '  B. COMPENSACIONES REMUNERATIVAS
            sql = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND TIPO = 2 AND LEGAJO = @LEGAJO"
            Using oCMD As New SqlClient.SqlCommand(sql, oCon)
                oCMD.Parameters.AddWithValue("@ANIO", anio)
                oCMD.Parameters.AddWithValue("@MES", mes)
                oCMD.Parameters.AddWithValue("@LEGAJO", legajo)

                Dim oDR As SqlClient.SqlDataReader = oCMD.ExecuteReader
                If oDR.Read Then
                    If Not oDR(0) Is DBNull.Value Then
                        ' Type 2 amounts are subtracted and type 3 amounts added. Example: type 1
                        ' = 1000, type 2 = 100, type 3 = 50 gives 1000 - 100 + 50 = 950.
                        MASA_SALARIAL_REMUNERATIVA -= CDec(oDR(0))
                    End If
                End If
                oDR.Close()
            End Using

            '  C. DESCUENTOS REMUNERATIVOS
            sql = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND TIPO = 3 AND LEGAJO = @LEGAJO"
            Using oCMD As New SqlClient.SqlCommand(sql, oCon)
                oCMD.Parameters.AddWithValue("@ANIO", anio)
                oCMD.Parameters.AddWithValue("@MES", mes)
                oCMD.Parameters.AddWithValue("@LEGAJO", legajo)

                Dim oDR As SqlClient.SqlDataReader = oCMD.ExecuteReader
                If oDR.Read Then
                    If Not oDR(0) Is DBNull.Value Then
                        MASA_SALARIAL_REMUNERATIVA += CDec(oDR(0))
                    End If
                End If
                oDR.Close()
            End Using

            '2. MASA SALARIAL NO REMUNERATIVA 500-599
            '   A. HABERES NO REMUNERATIVOS
            Dim MASA_SALARIAL_NO_REMUNERATIVA As Decimal = 0
            sql = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND TIPO = 4 AND LEGAJO = @LEGAJO"
            Using oCMD As New SqlClient.SqlCommand(sql, oCon)
                oCMD.Parameters.AddWithValue("@ANIO", anio)
                oCMD.Parameters.AddWithValue("@MES", mes)
                oCMD.Parameters.AddWithValue("@LEGAJO", legajo)

                Dim oDR As SqlClient.SqlDataReader = oCMD.ExecuteReader
                If oDR.Read Then
                    If Not oDR(0) Is DBNull.Value Then
                        ' The non-remunerative total is type 4 plus type 5, for example 150 + 50 =
                        ' 200.
                        MASA_SALARIAL_NO_REMUNERATIVA = oDR(0)
                    End If
                End If
                oDR.Close()
            End Using

            '   B. COMPENSACIONES NO REMUNERATIVAS
            sql = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND TIPO = 5 AND LEGAJO = @LEGAJO"
            Using oCMD As New SqlClient.SqlCommand(sql, oCon)
                oCMD.Parameters.AddWithValue("@ANIO", anio)
                oCMD.Parameters.AddWithValue("@MES", mes)
                oCMD.Parameters.AddWithValue("@LEGAJO", legajo)

                Dim oDR As SqlClient.SqlDataReader = oCMD.ExecuteReader
                If oDR.Read Then
                    If Not oDR(0) Is DBNull.Value Then
                        MASA_SALARIAL_NO_REMUNERATIVA += CDec(oDR(0))
                    End If
                End If
                oDR.Close()
            End Using

            'ALICUOTAS

            Dim oDR_LEGAJO As SqlClient.SqlDataReader
            Dim oROW As DataSetRegimenInformativoL27260.PADRONRow


            sql = "SELECT * FROM LEGAJOS WHERE LEGAJO = @LEGAJO"
            Using oCMD As New SqlClient.SqlCommand(sql, oCon)
                oCMD.Parameters.AddWithValue("@LEGAJO", legajo)

                oDR_LEGAJO = oCMD.ExecuteReader
                ' The result of Read is not checked, so the code relies on the legajo existing in
                ' LEGAJOS.
                oDR_LEGAJO.Read()

                oROW = dsRegimenInformativoL27260.PADRON.NewPADRONRow

                oROW.LEGAJO = legajo
                oROW.CUIL = oDR_LEGAJO("CUIL").ToString
                oROW.NOMBRE = oDR_LEGAJO("NOMBRE").ToString
                ' With a monthly receipt, the activity is that month's function, unless the
                ' category description is "INTENDENTE", which is used as is. Without one, the
                ' activity is empty and GRABAR writes 50 spaces.
                If oLIQUIDACIONES_RECIBOS.EXISTE_MENSUAL(anio, mes, oDR_LEGAJO("LEGAJO")) Then
                    If oCATEGORIAS.SELECT_DESCRIPCION(oLIQUIDACIONES_RECIBOS.SELECT_CODIGO_CATEGORIA_MES(anio, mes, oDR_LEGAJO("LEGAJO"))) <> "INTENDENTE" Then
                        oROW.ACTIVIDAD_EMPLEADO = oLIQUIDACIONES_RECIBOS.SELECT_FUNCION_MES(anio, mes, oDR_LEGAJO("LEGAJO"))
                    Else
                        oROW.ACTIVIDAD_EMPLEADO = "INTENDENTE"
                    End If
                Else
                    oROW.ACTIVIDAD_EMPLEADO = ""
                End If
                ' Total is remunerative plus non-remunerative; with the examples above, 950 + 200
                ' = 1150.
                oROW.MASA_SALARIAL_TOTAL = MASA_SALARIAL_REMUNERATIVA + MASA_SALARIAL_NO_REMUNERATIVA
                oROW.MASA_SALARIAL_REMUNERATIVA = MASA_SALARIAL_REMUNERATIVA
                oROW.MASA_SALARIAL_NO_REMUNERATIVA = MASA_SALARIAL_NO_REMUNERATIVA
                ' A DEJOS_REGJUB value of 6 gets rates of 27 and 18; every other value gets 19 and
                ' 10.
                If CInt(oDR_LEGAJO("DEJOS_REGJUB")) <> 6 Then
                    oROW.ALICUOTA_APORTES = 19
                    oROW.ALICUOTA_CONTRIBUCIONES = 10
                Else
                    oROW.ALICUOTA_APORTES = 27
                    oROW.ALICUOTA_CONTRIBUCIONES = 18
                End If
                oROW.VALIDO = VALIDO
                oROW.DESCRIPCION_ERROR = DESCRIPCION

                dsRegimenInformativoL27260.PADRON.AddPADRONRow(oROW)

                ' The reader is closed before its command is disposed, so the connection is free
                ' when the Using block ends.
                oDR_LEGAJO.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Writes the month's EXPORTADO rows to yyyy_MM.TXT in the chosen folder, replacing any
    ''' existing file. ASCII encoding turns characters outside ASCII, such as accented letters, into
    ''' '?'.
    ''' </summary>
    Private Sub GRABAR(anio As Integer, mes As Integer)

        'GENERO DIR
        Dim archivo As String = FolderBrowserDlg.SelectedPath & "\" & Format(anio, "0000") & "_" & Format(mes, "00") & ".TXT"
        Dim sw As New System.IO.StreamWriter(archivo, False, System.Text.Encoding.ASCII)

        'GENERO EL CUIT
        Dim CUIT_ORGANIZACION As String = oORGANIZACION.SELECT_PARAMETROS_CUIT.Substring(0, 2) & oORGANIZACION.SELECT_PARAMETROS_CUIT.Substring(3, 8) & oORGANIZACION.SELECT_PARAMETROS_CUIT.Substring(12, 1)

        'GENERO EL LOTE SUMARIO
        For Each oROW As DataSetRegimenInformativoL27260.EXPORTADORow In dsRegimenInformativoL27260.EXPORTADO
            ' Each record holds the period (6), the CUIT (11), the organization name and the
            ' activity (each padded or cut to 50), the CUIL as stored, three 16-char amounts, two
            ' 4-char rates, 56 spaces and CRLF.
            sw.Write(Format(anio, "0000") & Format(mes, "00"))
            sw.Write(CUIT_ORGANIZACION)
            sw.Write((oORGANIZACION.SELECT_PARAMETROS_NOMBRE & Space(50)).Substring(0, 50))
            sw.Write((oROW.ACTIVIDAD_EMPLEADO & Space(50)).Substring(0, 50))
            sw.Write(oROW.CUIL)
            ' Amounts are formatted with two decimals and right-aligned by prefixing spaces and
            ' keeping the rightmost 16 characters, so a longer value loses its leftmost digits.
            sw.Write(Strings.Right(Space(16) & SinSeparadorDecimal(Format(oROW.MASA_SALARIAL_TOTAL, "0.00")), 16))
            sw.Write(Strings.Right(Space(16) & SinSeparadorDecimal(Format(oROW.MASA_SALARIAL_REMUNERATIVA, "0.00")), 16))
            sw.Write(Strings.Right(Space(16) & SinSeparadorDecimal(Format(oROW.MASA_SALARIAL_NO_REMUNERATIVA, "0.00")), 16))
            ' Rates use the same right alignment in 4 characters; 19 is formatted as "19.00"
            ' before SinSeparadorDecimal.
            sw.Write(Strings.Right(Space(4) & SinSeparadorDecimal(Format(oROW.ALICUOTA_APORTES, "0.00")), 4))
            sw.Write(Strings.Right(Space(4) & SinSeparadorDecimal(Format(oROW.ALICUOTA_CONTRIBUCIONES, "0.00")), 4))
            sw.Write(Space(56))
            sw.Write(vbCrLf)
        Next

        sw.Close()
        ' The path is recorded so the mail button can attach it.
        narchivos += 1
        ReDim Preserve arcs(narchivos - 1)
        arcs(narchivos - 1) = archivo
    End Sub

    ''' <summary>
    ''' Any edit disables mail, since the subject and the months marked as mailed come from the
    ''' current texts, not from the files exported.
    ''' </summary>
    Private Sub txtPeriodo_TextChanged(sender As Object, e As EventArgs) Handles txtPeriodo_desde.TextChanged, txtPeriodo_hasta.TextChanged
        MailToolStripButton2.Enabled = False
    End Sub

End Class
