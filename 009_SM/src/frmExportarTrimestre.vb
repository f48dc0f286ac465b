' Lists, prints, exports and mails the payroll liquidations of one quarter, typed in txtPeriodo as
' a four-digit year, a slash and a two-digit quarter number. Mostrar turns the quarter into its
' three months and loads the matching liquidations into lv1. It records the shown text in
' periodo_mostrado, which the text box's LostFocus handler compares against to decide whether to
' drop the list. Exportar and the mail handler each call Mostrar first and stop when lv1 stays
' empty. They then empty a per-quarter folder, have oContabilidadTrimestre write the monthly and
' quarterly files into it, and bundle those files into ZIPs through Compresor. The print handler
' instead passes the year, the quarter and a detail flag as parameters to a report shown in
' frmReportesViewer.
Imports BrimeLin
Imports Sylania_Mensajes_Pantalla

Public Class frmExportarTrimestre

    ''' <summary>
    ''' Period text last loaded into lv1. Mostrar sets it after a successful load, and the show
    ''' button sets it after every click. LostFocus compares against it so that editing the period
    ''' drops rows that belong to another quarter.
    ''' </summary>
    Private periodo_mostrado As String = ""

    Public Sub New()
        InitializeComponent()
        ' The status strip stays hidden until an export or mail run shows it while files are
        ' generated, and those runs hide it again at the end.
        Me.ProgresoStatusStrip1.Visible = False

    End Sub

    Private Sub frmContabilidadExportar_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Places the form at the top-left corner of its container.
        Me.Top = 0 : Me.Left = 0

        ' The active month's quarter, for example month 4 gives (4 - 1) \ 3 + 1 = 2, shown as "02".
        txtPeriodo.Text = Format(ANIO_ACTIVADO, "0000") & "/" & Format((MES_ACTIVADO - 1) \ 3 + 1, "00")

        ' Index 0 is left selected as "no choice", so printing is refused until the user picks
        ' entry 1 or a later one.
        TipoRemporteToolStripDropDownButton.SelectedIndex = 0

    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        ' Clears the rows only when the typed period differs from the one they were loaded for, so
        ' an unchanged period keeps its list.
        If (txtPeriodo.Text <> periodo_mostrado) Then lv1.Items.Clear()
    End Sub

    Private Sub MostrarToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles MostrarToolStripButton.Click
        Me.Mostrar()
        Me.periodo_mostrado = txtPeriodo.Text
    End Sub

    Private Sub ImprimirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirToolStripButton.Click

        ' Index 0 means no report type was chosen. Index 1 prints with details and any higher
        ' index prints without them.
        If (Me.TipoRemporteToolStripDropDownButton.SelectedIndex < 1) Then
            MessageBox.Show("Seleccione el tipo de informe.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.TipoRemporteToolStripDropDownButton.Focus()
            Exit Sub
        End If


        Dim rp As New crContabilidadDetalleImputaciones

        ' Points the report's first data source at the configured server and database before
        ' Refresh and VerifyDatabase run against it.
        rp.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rp.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)

        rp.Refresh()    'ESTO ES UNA GILADA. SI NO SE LLAMA PERDE EL PRIMER CABECERA

        rp.VerifyDatabase()
        rp.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        rp.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        ' GetMesPeriodo returns the quarter number from the period text, so the report's MES
        ' parameter gets 1 to 4, not a calendar month.
        rp.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        rp.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))

        If (Me.TipoRemporteToolStripDropDownButton.SelectedIndex = 1) Then
            rp.SetParameterValue("IMPRIMIR_DETALLES", True)
        Else
            rp.SetParameterValue("IMPRIMIR_DETALLES", False)
        End If

        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.crv.ReportSource = rp
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()

    End Sub

    Private Sub ExportarToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ExportarToolStripButton.Click
        ' Loads the list and records the period, then Exportar queries again itself.
        MostrarToolStripButton_Click(sender, e)
        Exportar()
    End Sub

    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub Exportar()

        ' Re-queries the typed period, so an export is refused when it has no matching
        ' liquidations, whatever the list showed before.
        Mostrar()

        If (lv1.Items.Count = 0) Then
            MessageBox.Show("No hay datos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If (Me.FolderBrowserDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
            Exit Sub
        End If

        ' Quarter 2 of a year gives a subfolder "Trimestre02" followed by the four-digit year.
        ' CreateDirectory returns the existing folder if there is one, and its full path is used
        ' for every later file.
        Dim directorio As String = IO.Directory.CreateDirectory(Me.FolderBrowserDlg.SelectedPath & "\Trimestre" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & Format(GetAnioPeriodo(txtPeriodo.Text), "0000")).FullName

        ProgresoStatusStrip1.Visible = True
        ProgresoToolStripProgressBar.Visible = True
        ProcesoToolStripStatusLabel2.Text = "Generando los archivos ..."
        Me.Cursor = Cursors.WaitCursor

        Try
            ' Empties the folder so that the later TXT scan and the ZIPs contain only this run's
            ' output. Any exception, such as no file matching the wildcard, is ignored.
            Kill(directorio & "\" & "*.*")
        Catch ex As Exception
            'NO HACER NADA
        End Try

        Dim mes As Integer

        ' Maps the quarter to its first month. A value outside 1 to 4 leaves mes at 0.
        Select Case GetMesPeriodo(txtPeriodo.Text)
            Case 1
                mes = 1
            Case 2
                mes = 4
            Case 3
                mes = 7
            Case 4
                mes = 10
        End Select

        Dim error_detected As Boolean = False

        ' The monthly names use mes, mes + 1 and mes + 2 (quarter 4 gives 10, 11 and 12). The ZIP
        ' and register names carry the quarter number instead.
        Dim NOMBRE_ARCHIVO_PDF_1 As String = "Planilla Liquidacion Sueldos Mes " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(mes, "00")
        Dim NOMBRE_ARCHIVO_PDF_2 As String = "Planilla Liquidacion Sueldos Mes " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(mes + 1, "00")
        Dim NOMBRE_ARCHIVO_PDF_3 As String = "Planilla Liquidacion Sueldos Mes " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(mes + 2, "00")
        Dim NOMBRE_ARCHIVO_ZIP_PDFS As String = "Planilla Liquidacion Sueldos Trimestre " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00")
        Dim NOMBRE_ARCHIVO_XLSX_REGISTRO_HABERES As String = "Registro de Liquidación de Haberes Mensual Trmestre" & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00")
        Dim NOMBRE_ARCHIVO_XLSX_ARCHIVOS_MAESTIRSO_1 As String = "Maestro de Sueldos Trimestre" & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(mes, "00")
        Dim NOMBRE_ARCHIVO_XLSX_ARCHIVOS_MAESTIRSO_2 As String = "Maestro de Sueldos Trimestre" & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(mes + 1, "00")
        Dim NOMBRE_ARCHIVO_XLSX_ARCHIVOS_MAESTIRSO_3 As String = "Maestro de Sueldos Trimestre" & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(mes + 2, "00")
        Dim NOMBRE_ARCHIVO_ZIP_ARCHIVOS_MAESTROS As String = "Maestro de Sueldos Trimestre" & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00")


        Dim NOMBRE_ARCHIVO_ZIP_TXTs As String = "MacroTXT Trimestre " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00")

        ' Steps run in the order written. An exception stops all remaining steps, so later files
        ' are not generated, zipped or deleted, and whatever was already written stays in the
        ' folder.
        Try

            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs Planilla de liquidación de sueldos ..."
            ' Each PDF call gets the year and a real month, one call per month of the quarter.
            oContabilidadTrimestre.PlanillaLiquidacionSueldosTrimestrePDF(GetAnioPeriodo(txtPeriodo.Text), mes, IO.Path.Combine(directorio, NOMBRE_ARCHIVO_PDF_1 & ".PDF"))
            oContabilidadTrimestre.PlanillaLiquidacionSueldosTrimestrePDF(GetAnioPeriodo(txtPeriodo.Text), mes + 1, IO.Path.Combine(directorio, NOMBRE_ARCHIVO_PDF_2 & ".PDF"))
            oContabilidadTrimestre.PlanillaLiquidacionSueldosTrimestrePDF(GetAnioPeriodo(txtPeriodo.Text), mes + 2, IO.Path.Combine(directorio, NOMBRE_ARCHIVO_PDF_3 & ".PDF"))

            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: XLSX registro de haberes ..."
            ' Unlike the monthly files, the register is generated once for the whole quarter from
            ' the quarter number, and it is left unzipped beside the ZIPs.
            oContabilidadTrimestre.RegistroRegistroHaberesTrimestreXLSX(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), directorio & "\" & NOMBRE_ARCHIVO_XLSX_REGISTRO_HABERES & ".XLSX")

            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: XLSX Archivos maestros de sueldos ..."
            oContabilidadTrimestre.PlanillaMaestroSueldosTrimestreXLSX(GetAnioPeriodo(txtPeriodo.Text), mes, IO.Path.Combine(directorio, NOMBRE_ARCHIVO_XLSX_ARCHIVOS_MAESTIRSO_1 & ".XLSX"))
            oContabilidadTrimestre.PlanillaMaestroSueldosTrimestreXLSX(GetAnioPeriodo(txtPeriodo.Text), mes + 1, IO.Path.Combine(directorio, NOMBRE_ARCHIVO_XLSX_ARCHIVOS_MAESTIRSO_2 & ".XLSX"))
            oContabilidadTrimestre.PlanillaMaestroSueldosTrimestreXLSX(GetAnioPeriodo(txtPeriodo.Text), mes + 2, IO.Path.Combine(directorio, NOMBRE_ARCHIVO_XLSX_ARCHIVOS_MAESTIRSO_3 & ".XLSX"))

            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: TXT Listas de actreditación ..."
            ' This call picks the TXT names itself, so they are collected below by scanning the
            ' folder instead of by name.
            oContabilidadTrimestre.GenerarListaAcreditacionTXTs(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), directorio)

            ProcesoToolStripStatusLabel2.Text = "Generando los archivos ZIP..."

            ' The three PDFs are compressed first and deleted only afterwards, so the ZIP still
            ' finds them on disk.
            Compresor.ComprimirArchivosZIP(New List(Of String) From {IO.Path.Combine(directorio, NOMBRE_ARCHIVO_PDF_1 & ".PDF"), IO.Path.Combine(directorio, NOMBRE_ARCHIVO_PDF_2 & ".PDF"), IO.Path.Combine(directorio, NOMBRE_ARCHIVO_PDF_3 & ".PDF")}, IO.Path.Combine(directorio, NOMBRE_ARCHIVO_ZIP_PDFS & ".ZIP"))

            IO.File.Delete(IO.Path.Combine(directorio, NOMBRE_ARCHIVO_PDF_1 & ".PDF"))
            IO.File.Delete(IO.Path.Combine(directorio, NOMBRE_ARCHIVO_PDF_2 & ".PDF"))
            IO.File.Delete(IO.Path.Combine(directorio, NOMBRE_ARCHIVO_PDF_3 & ".PDF"))

            Dim lst As New List(Of String)
            If IO.Directory.Exists(directorio) Then
                ' Because the folder was emptied at the start, every TXT found here came from the
                ' acreditation step above.
                Dim dir_lista() As String = IO.Directory.GetFiles(directorio, "*.TXT", IO.SearchOption.TopDirectoryOnly)
                lst.AddRange(dir_lista)
            End If
            Compresor.ComprimirArchivosZIP(lst, IO.Path.Combine(directorio, NOMBRE_ARCHIVO_ZIP_TXTs) & ".ZIP")

            For Each archivo_txt As String In lst
                ' GetFiles returns full paths, and Path.Combine returns a rooted second argument
                ' unchanged, so each file is deleted by its own path.
                IO.File.Delete(IO.Path.Combine(directorio, archivo_txt))
            Next

            Compresor.ComprimirArchivosZIP(New List(Of String) From {IO.Path.Combine(directorio, NOMBRE_ARCHIVO_XLSX_ARCHIVOS_MAESTIRSO_1 & ".XLSX"), IO.Path.Combine(directorio, NOMBRE_ARCHIVO_XLSX_ARCHIVOS_MAESTIRSO_2 & ".XLSX"), IO.Path.Combine(directorio, NOMBRE_ARCHIVO_XLSX_ARCHIVOS_MAESTIRSO_3 & ".XLSX")}, IO.Path.Combine(directorio, NOMBRE_ARCHIVO_ZIP_ARCHIVOS_MAESTROS & ".ZIP"))

            IO.File.Delete(IO.Path.Combine(directorio, NOMBRE_ARCHIVO_XLSX_ARCHIVOS_MAESTIRSO_1 & ".XLSX"))
            IO.File.Delete(IO.Path.Combine(directorio, NOMBRE_ARCHIVO_XLSX_ARCHIVOS_MAESTIRSO_2 & ".XLSX"))
            IO.File.Delete(IO.Path.Combine(directorio, NOMBRE_ARCHIVO_XLSX_ARCHIVOS_MAESTIRSO_3 & ".XLSX"))


        Catch ex As Exception
            error_detected = True
            oMessageBox.MostrarExepcion("Error durante el procesamiento...", "CONTABILIDAD > EXPORTAR", ex)
        End Try

        ' Status and cursor are reset on both success and failure.
        ProcesoToolStripStatusLabel2.Text = ""

        Me.Cursor = Cursors.Default
        ProgresoToolStripProgressBar.Visible = False
        ProgresoStatusStrip1.Visible = False

        ' On failure the exception dialog has already been shown, so only a clean run gets the
        ' folder message.
        If Not error_detected Then
            MessageBox.Show("Se ha creado la carpeta " & directorio & " y guardado los archivos fuente y comprimidos para ser enviados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub MailToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles MailToolStripButton1.Click

        ' A port equal to Integer.MinValue is treated as SMTP never having been configured.
        If (oPARAMETROS.SELECT_SMTP_PORT = Integer.MinValue) Then
            MessageBox.Show("No se puede enviar por mail porque aún no se realizaó la configuración SMTP. Para completarla diríjase a Archivos y luego Parámetros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Mostrar()

        If (lv1.Items.Count = 0) Then
            MessageBox.Show("No hay datos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim DESTINATARIOS_MAIL As String = ""
        Dim SUBJECT_MAIL As String = ""
        Dim BODY_MAIL As String = ""

        ' Pre-fills the dialog with the recipients saved from the last send, and the body repeats
        ' the subject line.
        With frmDialogoSendMail
            .txtDestinos.Text = oPARAMETROS.SELECT_MAIL_RENDICIONES_HTC
            .txtSubject.Text = "Adjunto archivos de " & oORGANIZACION.SELECT_PARAMETROS_NOMBRE & " correspondientes al trimestre " & Me.txtPeriodo.Text
            .txtBody.Text = .txtSubject.Text & vbNewLine & vbNewLine & "Enviado desde SM (Sistema de Sueldos y Jornales municipal)"

            .ShowDialog()

            ' The edited values are copied out before Dispose, because the dialog's controls
            ' cannot be read once it is disposed.
            If (Not .cancelado) Then
                DESTINATARIOS_MAIL = .txtDestinos.Text
                SUBJECT_MAIL = .txtSubject.Text
                BODY_MAIL = .txtBody.Text
            Else
                .Dispose()
                Exit Sub
            End If

            .Dispose()
        End With

        If (Me.FolderBrowserDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
            Exit Sub
        End If

        ' Same folder name as Exportar for the same period, so the files of an earlier export are
        ' wiped by the Kill below.
        Dim directorio As String = IO.Directory.CreateDirectory(Me.FolderBrowserDlg.SelectedPath & "\Trimestre" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & Format(GetAnioPeriodo(txtPeriodo.Text), "0000")).FullName

        ProgresoStatusStrip1.Visible = True
        ProgresoToolStripProgressBar.Visible = True
        ProcesoToolStripStatusLabel2.Text = "Generando los archivos ..."
        Me.Cursor = Cursors.WaitCursor

        Try
            Kill(directorio & "\" & "*.*")
        Catch ex As Exception
            'NO HACER NADA
        End Try

        Dim error_detected As Boolean = False

        Dim NOMBRE_ARCHIVO_ZIP_TXTs As String = "MacroTXT Trimestre " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00")
        Dim NOMBRE_ARCHIVO_XLSX_REGISTRO_HABERES As String = "Registro de Liquidación de Haberes Mensual Trmestre" & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00")
        Dim NOMBRE_ARCHIVO_XLSX_MAESTRO_DE_SUELDOS As String = "Maestro de Sueldos Trimestre" & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00")
        Dim NOMBRE_ARCHIVO_PDF_PLANILLA_LIQ_SUELDOS As String = "Planilla Liquidacion Sueldos Trimestre " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00")
        Dim XLSXs_MAESTRO_DE_SUELDOS As New List(Of String)
        Dim PDFs_PLANILLA_LIQ_SUELDOS As New List(Of String)

        ' Unlike Exportar, the source files are kept after zipping. If an exception stops
        ' generation partway, any ZIPs already written are still found and sent below.
        Try
            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: TXT Listas de actreditación ..."
            oContabilidadTrimestre.GenerarListaAcreditacionTXTs(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), directorio)

            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: XLSX Planilla de liquidación de haberes ..."
            oContabilidadTrimestre.RegistroRegistroHaberesTrimestreXLSX(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), directorio & "\" & NOMBRE_ARCHIVO_XLSX_REGISTRO_HABERES & ".XLSX")

            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: XLSX Archivos maestros de sueldos ..."
            ' The master file and the PDF take a month, so one of each is made for every month of
            ' the quarter (quarter 3 gives 7, 8 and 9) under the names Exportar gives them. Each
            ' kind of file is zipped on its own below, so up to four ZIPs are attached.
            For mes As Integer = (GetMesPeriodo(txtPeriodo.Text) - 1) * 3 + 1 To GetMesPeriodo(txtPeriodo.Text) * 3
                XLSXs_MAESTRO_DE_SUELDOS.Add(IO.Path.Combine(directorio, "Maestro de Sueldos Trimestre" & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(mes, "00") & ".XLSX"))
                oContabilidadTrimestre.PlanillaMaestroSueldosTrimestreXLSX(GetAnioPeriodo(txtPeriodo.Text), mes, XLSXs_MAESTRO_DE_SUELDOS.Last)
            Next

            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs Planilla de liquidación de haberes ..."
            For mes As Integer = (GetMesPeriodo(txtPeriodo.Text) - 1) * 3 + 1 To GetMesPeriodo(txtPeriodo.Text) * 3
                PDFs_PLANILLA_LIQ_SUELDOS.Add(IO.Path.Combine(directorio, "Planilla Liquidacion Sueldos Mes " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(mes, "00") & ".PDF"))
                oContabilidadTrimestre.PlanillaLiquidacionSueldosTrimestrePDF(GetAnioPeriodo(txtPeriodo.Text), mes, PDFs_PLANILLA_LIQ_SUELDOS.Last)
            Next

            ProcesoToolStripStatusLabel2.Text = "Generando los archivos ZIP..."

            Dim lst As New List(Of String)
            If IO.Directory.Exists(directorio) Then
                ' Windows matches file patterns case-insensitively, so this finds the same files
                ' as the upper-case pattern in Exportar.
                Dim dir_lista() As String = IO.Directory.GetFiles(directorio, "*.txt", IO.SearchOption.TopDirectoryOnly)
                lst.AddRange(dir_lista)
            End If

            Compresor.ComprimirArchivosZIP(lst, IO.Path.Combine(directorio, NOMBRE_ARCHIVO_ZIP_TXTs) & ".zip")
            ' The register is zipped on its own even though it is a single file, so each
            ' attachment is a ZIP.
            Compresor.ComprimirArchivosZIP(New List(Of String) From {directorio & "\" & NOMBRE_ARCHIVO_XLSX_REGISTRO_HABERES & ".XLSX"}, IO.Path.Combine(directorio, NOMBRE_ARCHIVO_XLSX_REGISTRO_HABERES) & ".zip")
            Compresor.ComprimirArchivosZIP(XLSXs_MAESTRO_DE_SUELDOS, IO.Path.Combine(directorio, NOMBRE_ARCHIVO_XLSX_MAESTRO_DE_SUELDOS) & ".zip")
            Compresor.ComprimirArchivosZIP(PDFs_PLANILLA_LIQ_SUELDOS, IO.Path.Combine(directorio, NOMBRE_ARCHIVO_PDF_PLANILLA_LIQ_SUELDOS) & ".zip")

        Catch ex As Exception
            error_detected = True
            oMessageBox.MostrarExepcion("Error durante el procesamiento...", "CONTABILIDAD > EXPORTAR", ex)
        End Try

        ProcesoToolStripStatusLabel2.Text = ""


        ' Only ZIPs are attached. The folder was emptied at the start, so these are all from this
        ' run.
        Dim files() As String = IO.Directory.EnumerateFiles(directorio, "*.zip").ToArray
        ' No ZIP exists when generation failed before the first compression. In that case the
        ' status is reset and the send is skipped.
        If (files.Count = 0) Then
            Me.Cursor = Cursors.Default
            ProgresoToolStripProgressBar.Visible = False
            ProgresoStatusStrip1.Visible = False
            MessageBox.Show("No hay archivos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Grows m_files one slot per file with ReDim Preserve. Because files is known to hold at
        ' least one entry here, the result has the same length and order as files.
        Dim m_files(0) As String

        For x As Integer = 0 To files.Count - 1
            ReDim Preserve m_files(x)
            m_files(x) = files(x)
        Next

        Me.Cursor = Cursors.Default
        ProgresoToolStripProgressBar.Visible = False
        ProgresoStatusStrip1.Visible = False

        Try
            ' A send failure is reported with the exception text and does not stop the steps that
            ' follow.
            VelreNex.oMail.Send(DESTINATARIOS_MAIL, "", SUBJECT_MAIL, BODY_MAIL, m_files)

            MessageBox.Show(files.Count & " archivos han sido enviados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar enviar el e-mail." & vbNewLine & vbNewLine & "Detalles:" & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' The recipients typed in the dialog are saved for the next mail whether or not the send
        ' succeeded.
        oPARAMETROS.UPDATE_MAIL_RENDICIONES_HTC(DESTINATARIOS_MAIL)

        ' The folder message depends only on file generation, so it can follow a failed send.
        If Not error_detected Then
            MessageBox.Show("Se ha creado la carpeta " & directorio & " y guardado los archivos fuente y comprimidos para ser enviados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub Mostrar()

        ' Cleared first, so an invalid period, which shows no message, or an empty result leaves
        ' the list empty.
        Me.lv1.Items.Clear()

        If (PeriodoOk(txtPeriodo.Text)) Then


            Dim dt As New DataTable

            Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cnn.Open()

                ' Selects the year's liquidations within the quarter's month range. EXISTS keeps
                ' only those with at least one receipt concept whose concept and account rows
                ' exist and whose account code is not 0.
                Using da As New SqlClient.SqlDataAdapter("SELECT ANIO, MES, LIQUIDACION, DESCRIPCION, COMENTARIOS FROM LIQUIDACIONES WHERE " &
                                                        "ANIO = @ANIO AND " &
                                                        "MES >= @MES_DESDE AND " &
                                                        "MES <= @MES_HASTA AND " &
                                                        "EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                                                "INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                                                                "INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA " &
                                                                "WHERE ANIO = LIQUIDACIONES.ANIO AND MES = LIQUIDACIONES.MES AND LIQUIDACION = LIQUIDACIONES.LIQUIDACION AND CONCEPTOS.CODIGO_CUENTA <> 0) ORDER BY ANIO, MES, LIQUIDACION", cnn)
                    da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                    ' The quarter becomes a month range: quarter 2 gives (2 - 1) * 3 + 1 = 4
                    ' through 2 * 3 = 6.
                    da.SelectCommand.Parameters.AddWithValue("@MES_DESDE", (GetMesPeriodo(txtPeriodo.Text) - 1) * 3 + 1)
                    da.SelectCommand.Parameters.AddWithValue("@MES_HASTA", GetMesPeriodo(txtPeriodo.Text) * 3)
                    da.Fill(dt)
                End Using

            End Using

            ' Returns without updating periodo_mostrado, and the list stays empty, which is the
            ' condition callers test.
            If (dt.Rows.Count = 0) Then
                MessageBox.Show("No se encontraron movimientos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim lvi As ListViewItem

            For Each row As DataRow In dt.Rows

                ' The first column is left blank. The second shows the year, a slash, the
                ' two-digit month and the liquidation number, so month 5 of liquidation 3 reads
                ' "/05 3" after the year.
                lvi = Me.lv1.Items.Add("")
                lvi.SubItems.Add(Format(row("anio"), "0000") & "/" & Format(row("mes"), "00") & " " & row("liquidacion").ToString())
                lvi.SubItems.Add(row("descripcion").ToString())
                lvi.SubItems.Add(row("COMENTARIOS").ToString())

            Next

            ' Must be set before the TAB moves focus away. That move fires LostFocus, which would
            ' clear the freshly loaded rows if the old period text were still stored.
            periodo_mostrado = txtPeriodo.Text
            txtPeriodo.Focus()
            SendKeys.Send("{TAB}")

        End If

    End Sub

End Class
