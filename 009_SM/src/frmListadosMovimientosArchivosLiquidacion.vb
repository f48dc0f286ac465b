' Builds the document set for one payroll liquidation, named by the text in txtPeriodo, into a
' folder the user picks, and can then email every file in that folder. Both toolbar actions follow
' the same sequence. First Mostrar validates the period and sets periodo_valido. Then a receipt
' format must be configured, and the user picks the folder. Finally Exportar clears the folder and
' calls the PDF generators in a fixed order, ending with the receipts. Several generators first
' count concept rows with TIPO from 1 to 7 and skip their report when there are none. The mail
' path also requires an SMTP port before it attaches the generated files to a message.
Option Explicit On
Option Strict On
Imports SM
Imports System.Data.SqlClient
Imports System.IO
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports BrimeLin
Imports VelreNex
Imports Fenix_Mensajes_Pantalla

Public Class frmListadosMovimientosArchivosLiquidacion
  ''' <summary>
  ''' Compared with txtPeriodo.Text when the period box loses focus.
  ''' </summary>
  Dim periodo_mostrado As String = ""
  ''' <summary>
  ''' Set only by Mostrar, which resets it to False on entry. Each action handler reads it
  ''' immediately after calling Mostrar, so a True from an earlier check cannot carry over.
  ''' </summary>
  Dim periodo_valido As Boolean = False

  ''' <summary>
  ''' Hides the progress strip until Exportar shows it. Also creates the folder dialog that all the
  ''' export and mail paths read their target folder from.
  ''' </summary>
  Sub New()
    InitializeComponent()
    ProgresoStatusStrip1.Visible = False
    FolderBrowserDlg = New FolderBrowserDialog
  End Sub

  Private Sub frmContabilidadExportar_Load(sender As Object, e As System.EventArgs) Handles Me.Load
    Me.Top = 0
    Me.Left = 0
    ' Builds the period text from the active year, month and liquidation, each padded by Format$.
    ' For year 2023, month 5 and liquidation 1 this gives "2023/05-01".
    txtPeriodo.Text = Format$(ANIO_ACTIVADO, "0000") & "/" & Format$(MES_ACTIVADO, "00") & "-" & Format$(LIQUIDACION_ACTIVADO, "00")
    ' Any exception while applying the configured documents path is swallowed, so the form still
    ' loads with the dialog's default folder.
    Try
      FolderBrowserDlg.SelectedPath = CONFIG_PATH_DOCUMENTOS
    Catch ex As Exception

    End Try

  End Sub

  Private Sub txtPeriodo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
    ' Key filtering is delegated to Comunes.KeyPressed in its Entero mode.
    Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
  End Sub

  Private Sub txtPeriodo_LostFocus(sender As Object, e As System.EventArgs)
    If txtPeriodo.Text <> periodo_mostrado Then

    End If
  End Sub

  Private Sub cmdSalir_Click(sender As Object, e As System.EventArgs)
    Me.Close()
  End Sub

  ''' <summary>
  ''' Shows the detailed imputations report in the shared viewer form rather than writing a file.
  ''' The connection and logon must be set before Refresh and VerifyDatabase so the report reads
  ''' from the configured salary database. Only ANIO and MES are passed; the liquidation number is
  ''' not.
  ''' </summary>
  Private Sub ImprimirToolStripButton_Click(sender As Object, e As System.EventArgs)
    Dim RPT As New crContabilidadDetalleImputaciones
    RPT.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
    RPT.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
    RPT.Refresh()
    RPT.VerifyDatabase()
    RPT.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
    RPT.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
    RPT.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
    RPT.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
    ' The viewer is the shared default form instance, so each call replaces the report it was
    ' showing.
    frmReportesViewer.WindowState = FormWindowState.Maximized
    frmReportesViewer.crv.ReportSource = RPT
    frmReportesViewer.Text = Me.Text
    frmReportesViewer.Show()
  End Sub

  ''' <summary>
  ''' The order matters. Mostrar must succeed before anything else runs. The receipt format is
  ''' checked before the folder dialog, so nothing is deleted when GenerarRecibosPDF could not run.
  ''' </summary>
  Private Sub ExportarToolStripButton_Click(sender As Object, e As System.EventArgs) Handles ExportarToolStripButton.Click
    Mostrar()
    If Not periodo_valido Then Exit Sub
    ' A format of 0 is treated as not configured. GenerarRecibosPDF, the last step of Exportar,
    ' passes this same value to the receipt report.
    If oPARAMETROS.SELECT_PARAMETROS_FORMATO_RECIBO() = 0 Then
      MessageBox.Show("Configure el formato que se debe utilizar por Archivos->Parámetros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    ' Cancel leaves the folder untouched; any other dialog result goes on to Exportar.
    If FolderBrowserDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
    Else
      If Exportar() Then
        ' Path.Combine with an empty second part returns the selected path unchanged.
        MessageBox.Show("Se ha creado la carpeta " & Path.Combine(FolderBrowserDlg.SelectedPath, "") & " y guardado los archivos para el Sistema contable.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Exports two PDFs from the same parameters: totals by area and a summarized version. Each
  ''' report gets its connection and logon, then Refresh and VerifyDatabase, then its parameters,
  ''' then a disk PDF export. Close runs in Finally even when Export throws. The exception still
  ''' propagates to Exportar, which stops the remaining steps.
  ''' </summary>
  Private Sub GenerarTotalesGeneralesPDF(ByVal PathArchivos As String)
    Dim RPT As New crTotalesGeneralesLiquidacion_planilla
    RPT.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
    RPT.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
    RPT.Refresh()
    RPT.VerifyDatabase()
    RPT.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
    RPT.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
    RPT.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
    RPT.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
    RPT.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
    RPT.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))

    Dim DiskFileDestinationOptions As New DiskFileDestinationOptions
    Dim PdfRtfWordFormatOptions As New PdfRtfWordFormatOptions
    ' For month 5, year 2023 and liquidation 1 the name is "TOTALES GENERALES POR AREA - PERIODO
    ' 05-2023 - LIQUIDACION 1.pdf". CStr leaves the liquidation unpadded, while month and year are
    ' padded.
    DiskFileDestinationOptions.DiskFileName = PathArchivos & "\" + "TOTALES GENERALES POR AREA - PERIODO " & Format$(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format$(GetAnioPeriodo(txtPeriodo.Text), "0000") + " - LIQUIDACION " & CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) & ".pdf"
    Dim ExportOptions As ExportOptions = RPT.ExportOptions
    ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
    ExportOptions.ExportFormatType = ExportFormatType.PortableDocFormat
    ExportOptions.DestinationOptions = DiskFileDestinationOptions
    ExportOptions.FormatOptions = PdfRtfWordFormatOptions
    Try
      RPT.Export()
    Finally
      RPT.Close()
    End Try

    Dim RPT2 As New crTotalesGeneralesLiquidacion
    RPT2.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
    RPT2.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
    RPT2.Refresh()
    RPT2.VerifyDatabase()
    RPT2.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
    RPT2.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
    RPT2.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
    RPT2.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
    RPT2.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
    RPT2.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
    ' New option objects are created so the second export does not share the destination object
    ' already assigned to the first report.
    DiskFileDestinationOptions = New DiskFileDestinationOptions
    PdfRtfWordFormatOptions = New PdfRtfWordFormatOptions
    ' With the same inputs this gives "TOTALES GENERALES RESUMIDO - PERIODO 05-2023- LIQUIDACION
    ' 1.pdf". Unlike the first file, there is no space before the dash.
    DiskFileDestinationOptions.DiskFileName = PathArchivos + "\" + "TOTALES GENERALES RESUMIDO - PERIODO " & Format$(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format$(GetAnioPeriodo(txtPeriodo.Text), "0000") + "- LIQUIDACION " & CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) & ".pdf"
    Dim ExportOptions2 As ExportOptions = RPT2.ExportOptions
    ExportOptions2.ExportDestinationType = ExportDestinationType.DiskFile
    ExportOptions2.ExportFormatType = ExportFormatType.PortableDocFormat
    ExportOptions2.DestinationOptions = DiskFileDestinationOptions
    ExportOptions2.FormatOptions = PdfRtfWordFormatOptions
    Try
      RPT2.Export()
    Finally
      RPT2.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Writes the payroll sheet PDF only when the period has concept rows with TIPO from 1 to 7. With
  ''' a count of zero no file is created and no error is raised. The report object comes ready from
  ''' oListadosMovimientosPlanillaLiquidacionHaberes.Reporte, so no connection is set here.
  ''' </summary>
  Private Sub GenerarPlanillaLiquidacionHaberesPDFs(ByVal PathArchivos As String)
    Dim DiskFileDestinationOptions As New DiskFileDestinationOptions
    Dim PdfRtfWordFormatOptions As New PdfRtfWordFormatOptions
    Dim count As Integer
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND TIPO >= 1 AND TIPO <= 7", cn)
        cmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
        cmd.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        ' COUNT(*) always returns exactly one row, so ExecuteScalar is never null here and CInt
        ' receives a number.
        count = CInt(cmd.ExecuteScalar())
      End Using
    End Using
    If count > 0 Then
      Dim RPT2 As crPlanillaLiquidacionHaberes = oListadosMovimientosPlanillaLiquidacionHaberes.Reporte(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
      DiskFileDestinationOptions = New DiskFileDestinationOptions
      PdfRtfWordFormatOptions = New PdfRtfWordFormatOptions
      DiskFileDestinationOptions.DiskFileName = PathArchivos & "\" + "PLANILLA DE LIQUIDACION DE HABERES - PERIODO " & Format$(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format$(GetAnioPeriodo(txtPeriodo.Text), "0000") + " - LIQUIDACION " & CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) & ".pdf"
      Dim ExportOptions2 As ExportOptions = RPT2.ExportOptions
      ExportOptions2.ExportDestinationType = ExportDestinationType.DiskFile
      ExportOptions2.ExportFormatType = ExportFormatType.PortableDocFormat
      ExportOptions2.DestinationOptions = DiskFileDestinationOptions
      ExportOptions2.FormatOptions = PdfRtfWordFormatOptions
      Try
        RPT2.Export()
      Finally
        RPT2.Close()
      End Try

    End If
  End Sub

  ''' <summary>
  ''' Has no row-count guard, so this export is attempted for every valid period. Any failure inside
  ''' Reporte or Export aborts Exportar.
  ''' </summary>
  Private Sub GenerarPlanillaImputacionContablePDFs(ByVal PathArchivos As String)
    Dim DiskFileDestinationOptions As New DiskFileDestinationOptions
    Dim PdfRtfWordFormatOptions As New PdfRtfWordFormatOptions
    Dim RPT2 As crPlanillaImputacionContable = oListadosMovimientosPlanillaImputacionContable.Reporte(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
    DiskFileDestinationOptions = New DiskFileDestinationOptions
    PdfRtfWordFormatOptions = New PdfRtfWordFormatOptions
    DiskFileDestinationOptions.DiskFileName = PathArchivos & "\" + "PLANILLA DE IMPUTACION CONTABLE - PERIODO " & Format$(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format$(GetAnioPeriodo(txtPeriodo.Text), "0000") + " - LIQUIDACION " & CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) & ".pdf"
    Dim ExportOptions2 As ExportOptions = RPT2.ExportOptions
    ExportOptions2.ExportDestinationType = ExportDestinationType.DiskFile
    ExportOptions2.ExportFormatType = ExportFormatType.PortableDocFormat
    ExportOptions2.DestinationOptions = DiskFileDestinationOptions
    ExportOptions2.FormatOptions = PdfRtfWordFormatOptions
    Try
      RPT2.Export()
    Finally
      RPT2.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Exports the non-grouped staff roll from oListadosLiquidacionPadron under the file prefix
  ''' "MAESTRO DE PERSONAL". Like the imputation sheet, it has no count guard.
  ''' </summary>
  Private Sub GenerarMaestroLiquidacionPDFs(ByVal PathArchivos As String)
    Dim DiskFileDestinationOptions As New DiskFileDestinationOptions
    Dim PdfRtfWordFormatOptions As New PdfRtfWordFormatOptions
    Dim RPT2 As crPadron_liquidacion = oListadosLiquidacionPadron.ReporteNoAgrupado(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
    DiskFileDestinationOptions = New DiskFileDestinationOptions
    PdfRtfWordFormatOptions = New PdfRtfWordFormatOptions
    DiskFileDestinationOptions.DiskFileName = PathArchivos & "\" + "MAESTRO DE PERSONAL - PERIODO " & Format$(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format$(GetAnioPeriodo(txtPeriodo.Text), "0000") + " - LIQUIDACION " & CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) & ".pdf"
    Dim ExportOptions2 As ExportOptions = RPT2.ExportOptions
    ExportOptions2.ExportDestinationType = ExportDestinationType.DiskFile
    ExportOptions2.ExportFormatType = ExportFormatType.PortableDocFormat
    ExportOptions2.DestinationOptions = DiskFileDestinationOptions
    ExportOptions2.FormatOptions = PdfRtfWordFormatOptions
    Try
      RPT2.Export()
    Finally
      RPT2.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Uses the same TIPO 1 to 7 count guard as the payroll sheet. When there are no concept rows the
  ''' salary book file is simply absent from the folder.
  ''' </summary>
  Private Sub GenerarLibroSueldosPDFs(ByVal PathArchivos As String)
    Dim DiskFileDestinationOptions As New DiskFileDestinationOptions
    Dim PdfRtfWordFormatOptions As New PdfRtfWordFormatOptions
    Dim count As Integer
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND TIPO >= 1 AND TIPO <= 7", cn)
        cmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
        cmd.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        count = CInt(cmd.ExecuteScalar())
      End Using
    End Using
    If count > 0 Then
      Dim RPT2 As crLibroSueldos_agrupado_liquidacion = oInformesMensualesLibroSueldos.ReportPorLiquidacion(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
      DiskFileDestinationOptions = New DiskFileDestinationOptions
      PdfRtfWordFormatOptions = New PdfRtfWordFormatOptions
      DiskFileDestinationOptions.DiskFileName = PathArchivos & "\" + "LIBRO DE SUELDOS - PERIODO " & Format$(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format$(GetAnioPeriodo(txtPeriodo.Text), "0000") + " - LIQUIDACION " & CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) & ".pdf"
      Dim ExportOptions2 As ExportOptions = RPT2.ExportOptions
      ExportOptions2.ExportDestinationType = ExportDestinationType.DiskFile
      ExportOptions2.ExportFormatType = ExportFormatType.PortableDocFormat
      ExportOptions2.DestinationOptions = DiskFileDestinationOptions
      ExportOptions2.FormatOptions = PdfRtfWordFormatOptions
      Try
        RPT2.Export()
      Finally
        RPT2.Close()
      End Try
    End If
  End Sub

  ''' <summary>
  ''' Writes one PDF per row of LIQUIDACIONES_CR_MACRO1 for the period, so zero rows produce no
  ''' files. The connection opened here stays open for the whole loop because the adapter and every
  ''' report run inside its Using block.
  ''' </summary>
  Private Sub GenerarListaAcreditacionPDFs(ByVal PathArchivos As String)
    Dim adt As SqlDataAdapter
    Dim dt As DataTable
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      adt = New SqlDataAdapter("SELECT * FROM LIQUIDACIONES_CR_MACRO1 WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY LIQUIDACION, NUMERO", cn)
      Using adt
        adt.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
        adt.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
        adt.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        dt = New DataTable
        adt.Fill(dt)

        ' Each row gets its own report instance. LIQUIDACION and NUMERO come from the row, while
        ' company data, year and month come from the form.
        For Each row As DataRow In dt.Rows
          Dim RPT As New crMovimientosListaCRMacro
          RPT.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
          RPT.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
          RPT.Refresh()
          RPT.VerifyDatabase()
          RPT.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
          RPT.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
          RPT.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
          RPT.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
          RPT.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
          RPT.SetParameterValue("LIQUIDACION", row("liquidacion"))
          RPT.SetParameterValue("NUMERO", row("numero"))
          Dim DiskFileDestinationOptions As New DiskFileDestinationOptions
          Dim PdfRtfWordFormatOptions As New PdfRtfWordFormatOptions
          DiskFileDestinationOptions = New DiskFileDestinationOptions
          PdfRtfWordFormatOptions = New PdfRtfWordFormatOptions
          ' The name uses only NUMERO, padded to two digits. For month 5, year 2023 and NUMERO 3
          ' it is "LISTA DE ACREDITACION - PERIODO 05-2023 - LISTA 03.pdf".
          DiskFileDestinationOptions.DiskFileName = PathArchivos & "\" + "LISTA DE ACREDITACION - PERIODO " & Format$(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format$(GetAnioPeriodo(txtPeriodo.Text), "0000") + " - LISTA " & Format$(row("numero"), "00") & ".pdf"
          Dim ExportOptions2 As ExportOptions = RPT.ExportOptions
          ExportOptions2.ExportDestinationType = ExportDestinationType.DiskFile
          ExportOptions2.ExportFormatType = ExportFormatType.PortableDocFormat
          ExportOptions2.DestinationOptions = DiskFileDestinationOptions
          ExportOptions2.FormatOptions = PdfRtfWordFormatOptions
          Try
            RPT.Export()
          Finally
            RPT.Close()
          End Try
        Next
      End Using
    End Using
  End Sub

  ''' <summary>
  ''' Closes the form without touching any generated files.
  ''' </summary>
  Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' Follows the same validation and export sequence as the export button. It adds an SMTP check
  ''' and then sends every file left in the chosen folder as an attachment.
  ''' </summary>
  Private Sub MailToolStripButton1_Click(sender As Object, e As EventArgs) Handles MailToolStripButton1.Click
    Mostrar()
    If Not periodo_valido Then Exit Sub
    If oPARAMETROS.SELECT_PARAMETROS_FORMATO_RECIBO() = 0 Then
      MessageBox.Show("Configure el formato que se debe utilizar por Archivos->Parámetros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    ' Integer.MinValue is the value meaning the SMTP port was never configured. It is checked
    ' before the folder dialog, so no files are deleted when mail cannot be sent.
    If oPARAMETROS.SELECT_SMTP_PORT = Integer.MinValue Then
      MessageBox.Show("No se puede enviar por mail porque aún no se realizaó la configuración SMTP. Para completarla diríjase a Archivos y luego Parámetros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    If FolderBrowserDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
    Else
      If Exportar() Then
        ' Attaches whatever files are in the folder after Exportar, including any the user chose
        ' to keep. No filtering by name is applied.
        Dim files As IEnumerable(Of String) = Directory.EnumerateFiles(FolderBrowserDlg.SelectedPath)
        If files.Count = 0 Then
          MessageBox.Show("No hay archivos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
          Exit Sub
        End If
        ' The array starts with one slot and grows by ReDim Preserve to match the file count. For
        ' three files it ends with indexes 0 to 2.
        Dim attach(0) As String
        For i As Integer = 0 To files.Count - 1
          ReDim Preserve attach(i)
          attach(i) = files(i)
        Next

        Me.Cursor = Cursors.WaitCursor
        Try
          ' Passes the SMTP and sender values from oPARAMETROS and the organization name, then a
          ' subject, body and the attachment array. For month 5, year 2023 and liquidation 1 the
          ' subject starts "ARCHIVOS DE LIQUIDACION DE SUELDOS 05/2023 - 1", followed by the
          ' stored liquidation description and the organization name.
          oMail.Show(oPARAMETROS.SELECT_SMTP_USER_NAME(),
                        oPARAMETROS.SELECT_SMTP_PASSWORD(),
                        oPARAMETROS.SELECT_SMTP_HOST(),
                        oPARAMETROS.SELECT_SMTP_PORT(),
                        oPARAMETROS.SELECT_SMTP_ENABLE_SSL(),
                        oPARAMETROS.SELECT_MAIL_SMTP_MAIL(),
                        oORGANIZACION.SELECT_PARAMETROS_NOMBRE(),
                        oPARAMETROS.SELECT_MAIL_ARCHIVOS_LIQUIDACION(),
                        "",
                        "ARCHIVOS DE LIQUIDACION DE SUELDOS " & Format$(GetMesPeriodo(txtPeriodo.Text), "00") & "/" & CStr(GetAnioPeriodo(txtPeriodo.Text)) & " - " & GetLiquidacionPeriodo(txtPeriodo.Text).ToString() & " " & oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " " & oORGANIZACION.SELECT_PARAMETROS_NOMBRE(),
                         "Buenos días, " &
                      vbCrLf &
                      vbCrLf &
                      "Se solicita tenga a bien enviarnos el acuse de recibo." &
                      vbCrLf &
                      "Atte" &
                      vbCrLf &
                      vbCrLf &
                      "Enviado automáticamente desde Fenix Liquidación de Sueldos (BRITEVEX)" &
                      vbCrLf &
                      "Atte." &
                      vbCrLf &
                      vbCrLf &
                      "PD: responder a contacto@correo.example",
                        attach)
          ' A recipient value left in oMail.MAIL_TO is written back with
          ' UPDATE_MAIL_ARCHIVOS_LIQUIDACION. When MAIL_TO is Nothing the stored value is not
          ' changed.
          If oMail.MAIL_TO IsNot Nothing Then
            oPARAMETROS.UPDATE_MAIL_ARCHIVOS_LIQUIDACION(oMail.MAIL_TO)
          End If
        Catch exex As Exception
          ' Any exception from sending is reported and not rethrown. That lets the cursor reset
          ' below run on both paths.
          MessageBox.Show("Error al intentar enviar el e-mail." & vbCrLf + vbCrLf + "Detalles:" & vbCrLf & exex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
      End If
    End If

  End Sub

  ''' <summary>
  ''' Generates every file for the period into the folder chosen in FolderBrowserDlg. Returns True
  ''' when all steps finish, and False when the user keeps the files already in the folder or after
  ''' the first step that throws.
  ''' </summary>
  Private Function Exportar() As Boolean
    Dim PathArchivos As String = FolderBrowserDlg.SelectedPath
    ' AndAlso means the question is only asked when the folder already has files. The default
    ' button is No, so pressing Enter keeps the files and returns False before anything is
    ' changed.
    If Directory.EnumerateFiles(PathArchivos).Any() AndAlso MessageBox.Show("Se borrarán los archivos de la carpeta " & PathArchivos & ". Desea continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Return False
    ' The progress strip is shown before generation starts. Each step below updates the status
    ' text before it runs.
    ProgresoStatusStrip1.Visible = True
    ProgresoToolStripProgressBar.Visible = True
    ProcesoToolStripStatusLabel2.Text = "Generando los archivos ..."
    Me.Cursor = Cursors.WaitCursor
    Try
      ' Deletes every file in the chosen folder, not only earlier exports, once the user has agreed
      ' above. Kill raises an error when nothing matches, for example in an empty folder. That error
      ' and any other are ignored so generation still goes ahead.
      Kill(PathArchivos & "\*.*")
    Catch ex As Exception

    End Try

    ' The steps run in this fixed order. The first exception skips every later step, and files
    ' already written by earlier steps stay in the folder.
    Try

      ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs Totales generales ..."
      GenerarTotalesGeneralesPDF(PathArchivos)

      ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs Planilla de liquidación de haberes ..."
      GenerarPlanillaLiquidacionHaberesPDFs(PathArchivos)

      ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs Planilla de imputacion contable ..."
      GenerarPlanillaImputacionContablePDFs(PathArchivos)

      ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs padrón de liquidación ..."
      GenerarMaestroLiquidacionPDFs(PathArchivos)

      ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs libro de sueldos y jornales ..."
      GenerarLibroSueldosPDFs(PathArchivos)

      ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs lista de acreditación ..."
      GenerarListaAcreditacionPDFs(PathArchivos)

      ProcesoToolStripStatusLabel2.Text = "Generando los archivos: Recibos en PDFs ..."
      GenerarRecibosPDF(PathArchivos)

    Catch ex As Exception
      Dim sintaxis As String = ""
      ' Shows the exception through oMessageBox with an empty syntax string, then hides the
      ' progress UI before returning False.
      oMessageBox.MostrarExepcion("Error durante el procesamiento...", "CONTABILIDAD > EXPORTAR", ex, sintaxis)
      Me.Cursor = Cursors.Default
      ProgresoToolStripProgressBar.Visible = False
      ProgresoStatusStrip1.Visible = False
      Return False
    End Try
    ' The progress UI and cursor are restored on this success path as well as after a failure.
    ProcesoToolStripStatusLabel2.Text = ""
    Me.Cursor = Cursors.Default
    ProgresoToolStripProgressBar.Visible = False
    ProgresoStatusStrip1.Visible = False
    Return True
  End Function

  ''' <summary>
  ''' Validates the period text and checks that the liquidation exists in LIQUIDACIONES. Either
  ''' failure is reported to the user or just exits. periodo_valido tells the callers whether both passed.
  ''' </summary>
  Private Sub Mostrar()
    periodo_valido = False
    ' An invalid period text leaves periodo_valido False and exits here without any message.
    If PeriodoOk(txtPeriodo.Text) = False Then
      Exit Sub
    Else
      Dim dt As New DataTable
      Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        cn.Open()
        ' Checks that the year, month and liquidation exist in LIQUIDACIONES. One matching row is
        ' enough.
        Using adt As New SqlDataAdapter("SELECT LIQUIDACION FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY LIQUIDACION", cn)
          adt.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
          adt.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
          adt.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
          adt.Fill(dt)
        End Using
      End Using
      ' Shows a message when no matching liquidation row is found, and periodo_valido stays False.
      If dt.Rows.Count = 0 Then
        MessageBox.Show("No se encontraron movimientos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Exit Sub
      End If
      periodo_valido = True
      ' Focusing the period box and sending TAB moves input focus to the next control in tab
      ' order.
      txtPeriodo.Focus()
      SendKeys.Send("{TAB}")
    End If
  End Sub

  ''' <summary>
  ''' Writes the payroll sheet as XLSX through ExportarExcel, behind the same TIPO 1 to 7 count
  ''' guard. The file uses the PDF version's base name with a .XLSX extension. The connection and
  ''' command stay open until the export returns.
  ''' </summary>
  Private Sub GeneraPlanillaHaberesXLSXs(PathArchivos As String)
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND TIPO >= 1 AND TIPO <= 7", cn)
        cmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
        cmd.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        Dim Count = CInt(cmd.ExecuteScalar())
        If Count > 0 Then
          oListadosMovimientosPlanillaLiquidacionHaberes.ExportarExcel(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), PathArchivos & "\" + "PLANILLA DE LIQUIDACION DE HABERES - PERIODO " & Format$(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format$(GetAnioPeriodo(txtPeriodo.Text), "0000") + " - LIQUIDACION " & CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) & ".XLSX")
        End If
      End Using
    End Using
  End Sub

  ''' <summary>
  ''' Runs the same query and guard, and calls ExportarExcel with the same target path as
  ''' GeneraPlanillaHaberesXLSXs. Running both leaves a single file at that path.
  ''' </summary>
  Private Sub GeneraNuevaPlanillaHaberesXLSXs(PathArchivos As String)
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND TIPO >= 1 AND TIPO <= 7", cn)
        cmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
        cmd.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        Dim Count = CInt(cmd.ExecuteScalar())
        If Count > 0 Then
          oListadosMovimientosPlanillaLiquidacionHaberes.ExportarExcel(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), PathArchivos & "\" + "PLANILLA DE LIQUIDACION DE HABERES - PERIODO " & Format$(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format$(GetAnioPeriodo(txtPeriodo.Text), "0000") + " - LIQUIDACION " & CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) & ".XLSX")
        End If
      End Using
    End Using
  End Sub

  ''' <summary>
  ''' Exports the liquidations workbook through GenerarXLSx when concept rows with TIPO 1 to 7
  ''' exist. For month 5, year 2023 and liquidation 1 the file is "ARCHIVO DE LIQUIDACIONES -
  ''' PERIODO 05-2023 - LIQUIDACION 1.XLSX".
  ''' </summary>
  Private Sub GeneraLibroSueldosXLSXs(PathArchivos As String)
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND TIPO >= 1 AND TIPO <= 7", cn)
        cmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
        cmd.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        Dim Count = CInt(cmd.ExecuteScalar())
        If Count > 0 Then
          oListados_movimientos_liquidacion_libro_sueldos.GenerarXLSx(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), PathArchivos & "\" + "ARCHIVO DE LIQUIDACIONES - PERIODO " & Format$(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format$(GetAnioPeriodo(txtPeriodo.Text), "0000") + " - LIQUIDACION " & CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) & ".XLSX")
        End If
      End Using
    End Using
  End Sub

  ''' <summary>
  ''' Reads the XML template stored under a fixed name in PLANTILLAS_XLSX and loads it into
  ''' cPlantillaLiquidacionXLSX. That object then builds the workbook for the period. The template
  ''' must be loaded before GenerarXLSX is called.
  ''' </summary>
  Private Sub GenerarPlanillaArchivoMaestro(ByVal PathArchivos As String)
    Dim lPlantillaExcel As New cPlantillaLiquidacionXLSX
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT PLANTILLA FROM PLANTILLAS_XLSX WHERE NOMBRE = @NOMBRE", cn)
        cmd.Parameters.AddWithValue("@NOMBRE", "PLANILLA ARCHIVO MAESTRO DE SUELDOS")
        Dim xml As String = CStr(cmd.ExecuteScalar())
        Dim nombre_archivo_XLSX As String = xml
        Dim nombre_archivo As String = ""
        lPlantillaExcel.LoadCadenaXML(xml)
        lPlantillaExcel.GenerarXLSX(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), PathArchivos & "\" + "PLANILLA ARCHIVO MAESTRO DE SUELDOS " & Format$(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format$(GetAnioPeriodo(txtPeriodo.Text), "0000") + " - LIQUIDACION " & CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) & ".XLSX")
      End Using
    End Using
  End Sub

  ''' <summary>
  ''' Unlike the PDF lists, this query filters only by year and month. Every liquidation of the
  ''' month gets a file, ordered by liquidation and then list number.
  ''' </summary>
  Private Sub GenerarListaAcreditacionTXTs(PathArchivos As String)
    Dim dt As New DataTable
    Using adt As New SqlDataAdapter("
      SELECT * 
      FROM LIQUIDACIONES_CR_MACRO1 
      WHERE 
      ANIO = @ANIO AND 
      MES = @MES  
      ORDER BY 
      LIQUIDACION, 
      NUMERO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      ' The adapter receives a connection string rather than an open connection, so Fill opens and
      ' closes the connection itself.
      adt.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
      adt.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
      adt.Fill(dt)
    End Using
    For fila = 0 To dt.Rows.Count - 1
      Dim drow As DataRow = dt(fila)
      ' The format parameter is read again for every row. Nuevo uses NOMBRE_NUEVO and
      ' GenerarNuevo. Any other value uses the old pair, which also receives NUMERO_CONVENIO.
      If oPARAMETROS.SELECT_FORMATO_LISTA_ACREDITACION() = Melrilia_Tipos_SM.mTipos.TiposFormatoAcreditacionENUM.Nuevo Then
        Dim nombre_archivo_PDF_NUEVO As String = PathArchivos & "\" + oMovimientos_listas_acreditacion.NOMBRE_NUEVO((CShort(drow("ANIO"))), CShort(drow("MES")), CShort(drow("NUMERO")), CInt(drow("NUMERO_CONVENIO")))
        oMovimientos_listas_acreditacion.GenerarNuevo(CShort(drow("ANIO")), CShort(drow("MES")), CShort(drow("LIQUIDACION")), CShort(drow("NUMERO")), nombre_archivo_PDF_NUEVO)
      Else
        Dim nombre_archivo_PDF_VIEJO As String = PathArchivos & "\" + oMovimientos_listas_acreditacion.NOMBRE_VIEJO((CShort(drow("ANIO"))), CShort(drow("MES")), CShort(drow("NUMERO")), CInt(drow("NUMERO_CONVENIO")))
        oMovimientos_listas_acreditacion.GenerarViejo(CShort(drow("ANIO")), CShort(drow("MES")), CShort(drow("LIQUIDACION")), CShort(drow("NUMERO")), CInt(drow("NUMERO_CONVENIO")), nombre_archivo_PDF_VIEJO)
      End If
    Next
    ' Copies a fixed PDF from the application folder. File.Copy without the overwrite argument
    ' throws IOException if that file already exists in the target folder.
    File.Copy(Application.StartupPath & "\Formato acresitacion nueva banca internet.pdf", PathArchivos & "\Formato acresitacion nueva banca internet.pdf")
  End Sub

  Private Sub GenerarRecibosPDF(ByVal PathArchivos As String)
    ' RecibosRPT builds the receipt report with the configured receipt format and a False flag,
    ' and ReciboPDF writes it as RECIBOS.PDF. Because Exportar checked the format is not 0, this
    ' step never runs with an unset format.
    oListadosMovimientosRecibos.ReciboPDF(oListadosMovimientosRecibos.RecibosRPT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), oPARAMETROS.SELECT_PARAMETROS_FORMATO_RECIBO(), False), Path.Combine(PathArchivos, "RECIBOS.PDF"))
  End Sub

  Private Sub cmdBuscarPeriodo_Click(sender As Object, e As EventArgs) Handles cmdBuscarPeriodo.Click
    ' Uses the search form's default instance. Disposing it afterwards means the next access to
    ' that default instance creates a fresh form.
    With frmBuscarLiquidacion
      .ShowDialog()
      If Not .cancelado Then
        ' Only the month and liquidation are padded here. The year uses ToString, so year 2023,
        ' month 5 and liquidation 1 give "2023/05-01", the same layout as on load.
        txtPeriodo.Text = .anio.ToString & "/" & Format$(.mes, "00") & "-" & Format$(.liquidacion, "00")
        txtPeriodo.Focus()
        SendTab()
      End If
      .Dispose()
    End With
  End Sub

End Class
