Imports System.Data.SqlClient
Imports System.IO
Imports BrimeLin
Imports VelreNex
Imports Fenix_Mensajes_Pantalla

''' <summary>
''' Information regime of Law 27.260 for the active month: builds the padrón of the employees
''' paid in the month with their salary mass and contribution rates, splits it into exported rows
''' and rows with errors, writes the fixed-width text file and mails it. The yearly form
''' (…RegimenInformacion27260Anio) does the same for a range of months.
''' </summary>
Public Class frmListadosDeclaracionesJuradasRegimenInformacion27260

    Private dsRegimenInformativoL27260 As New DataSetRegimenInformativoL27260
    ''' <summary>
    ''' The file written by the last export, attached by the Mail button.
    ''' </summary>
    Private archivo_exportado As String = ""

    ''' <summary>
    ''' Places the form at the top-left corner, fills the period box and binds each grid to its own
    ''' table of the dataset, so every refill done by GENERAR shows up in the grids without
    ''' rebinding.
    ''' </summary>
    Private Sub frmListadosDeclaracionesJuradasRegimenInformacion27260_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        txtPeriodo.Text = PERIODO_ACTIVO()

        ' With automatic columns off, each grid shows only the columns defined on it in the
        ' designer.
        dgPadron.AutoGenerateColumns = False
        dgPadron.DataSource = dsRegimenInformativoL27260.PADRON
        dgExportado.AutoGenerateColumns = False
        dgExportado.DataSource = dsRegimenInformativoL27260.EXPORTADO
        dgErrores.AutoGenerateColumns = False
        dgErrores.DataSource = dsRegimenInformativoL27260.ERRORES

        ' Export and Mail stay off until a run produces exported rows and a file is written.
        ExportarToolStripButton.Enabled = False
        MailToolStripButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Rebuilds the three tables for the active month.
    ''' </summary>
    Private Sub ProcesarToolStripButton_Click(sender As Object, e As EventArgs) Handles ProcesarToolStripButton.Click
        ' A zero year means no active period is set, so nothing is queried.
        If ANIO_ACTIVADO = 0 Then
            MessageBox.Show("No se encontro un período activo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Processing and closing are disabled because GENERAR calls Application.DoEvents, which
        ' lets the user click again while the loop runs; a second run would clear the tables
        ' mid-loop.
        Cursor = Cursors.WaitCursor
        ProcesarToolStripButton.Enabled = False
        SalirToolStripButton.Enabled = False
        Try
            GENERAR(ANIO_ACTIVADO, MES_ACTIVADO)
            ExportarToolStripButton.Enabled = (dsRegimenInformativoL27260.EXPORTADO.Count > 0)
            ' Mail is switched off after every run, so only a file exported from the new tables
            ' can be sent, even though archivo_exportado may still name an older file.
            MailToolStripButton.Enabled = False
            If dsRegimenInformativoL27260.ERRORES.Count > 0 Then
                tc.SelectedTab = TabPageErrores
                MessageBox.Show("Se han encontrado " & dsRegimenInformativoL27260.ERRORES.Count.ToString & " errores.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                tc.SelectedTab = TabPageExportado
            End If
        Catch ex As Exception
            oMessageBox.MostrarExepcion("No se pudo concluir con el proceso.", "LISTADOS > DECLARACIONES JURADAS > REGIMEN DE INFORMACION 27260", ex, "")
        End Try
        ' These resets sit outside the Try, so the buttons and cursor come back after both success
        ' and failure.
        ToolStripProgressBar.Value = 0
        ProcesarToolStripButton.Enabled = True
        SalirToolStripButton.Enabled = True
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' One padrón row per employee with receipts in the month. The remunerative mass is types 1
    ''' less 2 plus 3, the non-remunerative mass types 4 and 5; an employee without CUIL is an
    ''' error. The rates depend on the pension regime (DEJOS_REGJUB 6 pays the higher ones).
    ''' </summary>
    Private Sub GENERAR(anio As Short, mes As Short)
        ' All three tables are emptied first, so a run never mixes rows from an earlier month.
        dsRegimenInformativoL27260.PADRON.Clear()
        dsRegimenInformativoL27260.EXPORTADO.Clear()
        dsRegimenInformativoL27260.ERRORES.Clear()

        ' Each receipt concept adds to one mass by its TIPO. For example, type 1 of 100000, type 2
        ' of 15000 and type 3 of 5000 give a remunerative mass of 90000, while types 4 and 5 of
        ' 20000 give a non-remunerative mass of 20000.
        Dim tMASAS As New DataTable
        Using oCon As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oCon.Open()
            Using oDA As New SqlDataAdapter("SELECT LEGAJO, " &
                                            "SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -MONTO WHEN TIPO = 3 THEN MONTO ELSE 0 END) AS MASA_REMUNERATIVA, " &
                                            "SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) AS MASA_NO_REMUNERATIVA " &
                                            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES GROUP BY LEGAJO ORDER BY LEGAJO", oCon)
                oDA.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
                oDA.SelectCommand.Parameters.AddWithValue("@MES", mes)
                oDA.Fill(tMASAS)
            End Using
        End Using

        ToolStripProgressBar.Minimum = 0
        ' Keeps the maximum at least 1 when the month has no receipts, so the bar still has a
        ' range.
        ToolStripProgressBar.Maximum = Math.Max(tMASAS.Rows.Count, 1)

        ' A single open connection serves the per-employee lookup for every row of the masses
        ' table.
        Using oCon As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oCon.Open()
            Dim n As Integer = 0
            For Each oMASA As DataRow In tMASAS.Rows
                Dim legajo As Long = CLng(oMASA("LEGAJO"))
                ' SUM returns NULL when every MONTO of the group is NULL; that case becomes zero.
                Dim remunerativa As Decimal = If(IsDBNull(oMASA("MASA_REMUNERATIVA")), 0D, CDec(oMASA("MASA_REMUNERATIVA")))
                Dim no_remunerativa As Decimal = If(IsDBNull(oMASA("MASA_NO_REMUNERATIVA")), 0D, CDec(oMASA("MASA_NO_REMUNERATIVA")))

                Using oCMD As New SqlCommand("SELECT LEGAJO, CUIL, NOMBRE, DEJOS_REGJUB FROM LEGAJOS WHERE LEGAJO = @LEGAJO", oCon)
                    oCMD.Parameters.AddWithValue("@LEGAJO", legajo)
                    Using oDR As SqlDataReader = oCMD.ExecuteReader
                        ' An employee number with receipts but no LEGAJOS row gets no padrón row,
                        ' so it appears neither in the exported rows nor in the errors, though it
                        ' still advances the bar.
                        If oDR.Read Then
                            Dim oROW As DataSetRegimenInformativoL27260.PADRONRow = dsRegimenInformativoL27260.PADRON.NewPADRONRow
                            oROW.LEGAJO = legajo
                            oROW.CUIL = oDR("CUIL").ToString
                            oROW.NOMBRE = oDR("NOMBRE").ToString
                            ' The category is the one on the month's receipt. Only a category
                            ' described as INTENDENTE replaces the receipt's function with that
                            ' literal text.
                            If oCATEGORIAS.SELECT_DESCRIPCION(oLIQUIDACIONES_RECIBOS.SELECT_CODIGO_CATEGORIA_MES(anio, mes, legajo)) <> "INTENDENTE" Then
                                oROW.ACTIVIDAD_EMPLEADO = oLIQUIDACIONES_RECIBOS.SELECT_FUNCION_MES(anio, mes, legajo)
                            Else
                                oROW.ACTIVIDAD_EMPLEADO = "INTENDENTE"
                            End If
                            ' In the example above, the total is 90000 + 20000 = 110000.
                            oROW.MASA_SALARIAL_TOTAL = remunerativa + no_remunerativa
                            oROW.MASA_SALARIAL_REMUNERATIVA = remunerativa
                            oROW.MASA_SALARIAL_NO_REMUNERATIVA = no_remunerativa
                            ' A NULL regime and every value but 6 take rates 19 and 10; only
                            ' regime 6 takes 27 and 18.
                            If IsDBNull(oDR("DEJOS_REGJUB")) OrElse CInt(oDR("DEJOS_REGJUB")) <> 6 Then
                                oROW.ALICUOTA_APORTES = 19
                                oROW.ALICUOTA_CONTRIBUCIONES = 10
                            Else
                                oROW.ALICUOTA_APORTES = 27
                                oROW.ALICUOTA_CONTRIBUCIONES = 18
                            End If
                            ' Only an empty CUIL makes a row invalid. Its length and digits are
                            ' not checked here, yet the CUIL is written unpadded into the file.
                            oROW.VALIDO = (oROW.CUIL <> "")
                            oROW.DESCRIPCION_ERROR = If(oROW.VALIDO, "", "No tiene CUIL.")
                            dsRegimenInformativoL27260.PADRON.AddPADRONRow(oROW)
                        End If
                    End Using
                End Using

                n += 1
                ToolStripProgressBar.Value = Math.Min(n, ToolStripProgressBar.Maximum)
                Application.DoEvents()
            Next
        End Using

        ' ImportRow copies each padrón row into the exported or error table by the VALIDO flag, so
        ' the two tables together hold every padrón row.
        For Each oPadronRow As DataSetRegimenInformativoL27260.PADRONRow In dsRegimenInformativoL27260.PADRON
            If Not oPadronRow.VALIDO Then
                dsRegimenInformativoL27260.ERRORES.ImportRow(oPadronRow)
            Else
                dsRegimenInformativoL27260.EXPORTADO.ImportRow(oPadronRow)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the exported rows in the fixed-width layout of the yearly form, one line each.
    ''' </summary>
    Private Sub ExportarToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportarToolStripButton.Click
        Dim anio As Short = ANIO_ACTIVADO
        Dim mes As Short = MES_ACTIVADO

        SaveDlg.Filter = "Archivo de texto (*.TXT)|*.TXT"
        SaveDlg.DefaultExt = "TXT"
        ' The default name is the four-digit year, an underscore and the two-digit month, with a
        ' TXT extension.
        SaveDlg.FileName = Format(anio, "0000") & "_" & Format(mes, "00") & ".TXT"
        SaveDlg.InitialDirectory = If(Directory.Exists(CONFIG_PATH_DOCUMENTOS), CONFIG_PATH_DOCUMENTOS, Environment.GetFolderPath(Environment.SpecialFolder.Personal))
        If SaveDlg.ShowDialog() = DialogResult.Cancel Then Exit Sub

        ' The company CUIT is kept as "99-99999999-9"; the file wants the eleven digits.
        Dim CUIT_ORGANIZACION As String = oORGANIZACION.SELECT_PARAMETROS_CUIT.Substring(0, 2) & oORGANIZACION.SELECT_PARAMETROS_CUIT.Substring(3, 8) & oORGANIZACION.SELECT_PARAMETROS_CUIT.Substring(12, 1)
        Dim NOMBRE As String = oORGANIZACION.SELECT_PARAMETROS_NOMBRE

        ' The file is overwritten, not appended. With ASCII encoding, any character outside ASCII,
        ' such as Ñ or an accented letter, is written as a question mark.
        Using sw As New StreamWriter(SaveDlg.FileName, False, System.Text.Encoding.ASCII)
            For Each oROW As DataSetRegimenInformativoL27260.EXPORTADORow In dsRegimenInformativoL27260.EXPORTADO
                ' Each line is the period (6 characters), CUIT (11), name (50), activity (50) and
                ' CUIL. Then come three amounts of 16 characters, two rates of 4 characters and 56
                ' spaces of filler.
                sw.Write(Format(anio, "0000") & Format(mes, "00"))
                sw.Write(CUIT_ORGANIZACION)
                ' Appending 50 spaces and cutting at 50 pads a short name and truncates a long one
                ' to exactly 50 characters.
                sw.Write((NOMBRE & Space(50)).Substring(0, 50))
                sw.Write((oROW.ACTIVIDAD_EMPLEADO & Space(50)).Substring(0, 50))
                sw.Write(oROW.CUIL)
                ' Prefixing spaces and keeping the rightmost characters right-aligns the value in
                ' 16 columns; a longer value loses its leftmost characters.
                sw.Write(Microsoft.VisualBasic.Right(Space(16) & SinSeparadorDecimal(Format(oROW.MASA_SALARIAL_TOTAL, "0.00")), 16))
                sw.Write(Microsoft.VisualBasic.Right(Space(16) & SinSeparadorDecimal(Format(oROW.MASA_SALARIAL_REMUNERATIVA, "0.00")), 16))
                sw.Write(Microsoft.VisualBasic.Right(Space(16) & SinSeparadorDecimal(Format(oROW.MASA_SALARIAL_NO_REMUNERATIVA, "0.00")), 16))
                ' The rate is formatted with two decimals before going into its 4-column field.
                sw.Write(Microsoft.VisualBasic.Right(Space(4) & SinSeparadorDecimal(Format(oROW.ALICUOTA_APORTES, "0.00")), 4))
                sw.Write(Microsoft.VisualBasic.Right(Space(4) & SinSeparadorDecimal(Format(oROW.ALICUOTA_CONTRIBUCIONES, "0.00")), 4))
                sw.Write(Space(56))
                sw.Write(vbCrLf)
            Next
        End Using

        ' The remembered path is what the Mail button attaches, and enabling Mail here keeps it
        ' tied to a completed export.
        archivo_exportado = SaveDlg.FileName
        MailToolStripButton.Enabled = True
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Mails the exported file to the address of the parameters and, once sent, records the
    ''' mailing on the month's liquidations.
    ''' </summary>
    Private Sub MailToolStripButton_Click(sender As Object, e As EventArgs) Handles MailToolStripButton.Click
        ' Without a file written by this form there is nothing to attach.
        If archivo_exportado = "" Then Exit Sub
        ' The period in the subject reads as the two-digit month, a slash and the year.
        Dim periodo As String = Format(MES_ACTIVADO, "00") & "/" & ANIO_ACTIVADO.ToString

        oMail.Show(oPARAMETROS.SELECT_SMTP_USER_NAME, oPARAMETROS.SELECT_SMTP_PASSWORD,
                   oPARAMETROS.SELECT_SMTP_HOST, oPARAMETROS.SELECT_SMTP_PORT, oPARAMETROS.SELECT_SMTP_ENABLE_SSL,
                   oPARAMETROS.SELECT_MAIL_SMTP_MAIL, oORGANIZACION.SELECT_PARAMETROS_NOMBRE,
                   oPARAMETROS.SELECT_MAIL_DDJJ_L27260, oPARAMETROS.SELECT_MAIL_SMTP_MAIL,
                   "ARMONIZACION DE SISTEMAS PREVISIONALES PROVINCIALES " & oORGANIZACION.SELECT_PARAMETROS_NOMBRE & " PERIODO " & periodo,
                   "Buenos días, " & vbCrLf & vbCrLf & "Se solicita tenga a bien enviarnos el acuse de recibo." & vbCrLf & "Atte.",
                   New String() {archivo_exportado})

        ' The liquidations are marked as mailed only when the mail component reports no error.
        If Not oMail.ERRORR Then
            Using oCon As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                oCon.Open()
                ' The recipient and current time are recorded for the active month's liquidations
                ' in a single transaction, committed right after the update.
                Dim oTrans As SqlTransaction = oCon.BeginTransaction
                oLIQUIDACIONES.UPDATE_MAIL_L27260(oTrans, ANIO_ACTIVADO, MES_ACTIVADO, oPARAMETROS.SELECT_MAIL_DDJJ_L27260, Now)
                oTrans.Commit()
            End Using
            ' The status bar shows the address the file went to.
            MailToolStripStatusLabel.Text = "Enviado a " & oPARAMETROS.SELECT_MAIL_DDJJ_L27260
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
