' Exports and mails the monthly concept listing, and also holds a Crystal report class with its
' cache wrapper. The mail button checks the SMTP setup, opens the send dialog and then takes
' either the XLSX path or the PDF path. Both paths check that the active tab has checked items,
' propose a file name built from the concept code, tab caption and period, and ask for a save
' location. They then write the file with a writer chosen by tab and pass its path to oMail.Send.
' Each branch is picked by comparing the selected tab's caption text, so the tab captions and the
' Case strings must match exactly.
Imports System.ComponentModel
Imports BrimeLin
Imports BrimeLin.Module1
Imports VelreNex
Imports Fenix_Mensajes_Pantalla.Module1
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Partial Public Class frmListadosMovimientosMensualListadoConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column layout for the XLSX export, filled once in the constructor. Each row maps a data
    ''' field (CAMPO) to a header caption (LEYENDA), an alignment word (ALINEADO) and a number
    ''' format (FORMATO), where an empty format means the value is written as is.
    ''' </summary>
    Private dtEncabezadoXLSX As New DataTable

    Private periodo_mostrado As String = ""
    Private codigo_mostrado As String = ""

    ''' <summary>
    ''' Builds the ungrouped Crystal report and shows it in the shared viewer form. The data source
    ''' connection and logon are set from the configuration before Refresh and VerifyDatabase, so
    ''' the database check runs against the configured server and catalog. The report parameters are
    ''' set after those two calls.
    ''' </summary>
    Private Sub ImprimirNoAgrupado()
        Me.Cursor = Cursors.WaitCursor
        Dim oReporte As New crListadoMensualConceptos_no_agrupado

        oReporte.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        oReporte.Refresh()
        oReporte.VerifyDatabase()
        ' The three company values come from the organization parameters, and year and month are
        ' split out of the period text box, so the report header and the record filter follow what
        ' the form currently shows.
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        oReporte.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        oReporte.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        oReporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("CODIGO", txtCodigo.Text)
        ' Passing True asks the report to print its grand total line.
        oReporte.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)

        oReporte.RecordSelectionFormula = oReporte.RecordSelectionFormula
        ' frmReportesViewer is used through its default instance, so each call reuses the same
        ' viewer window and replaces its report source.
        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.WindowState = FormWindowState.Maximized
        ' The viewer title joins this form's caption with the caption of the selected tab, for
        ' example "<form title> - No agrupado".
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Unchecks every item in the list that belongs to the selected tab. The tab is found by its
    ''' caption text, so "No agrupado" and any unknown caption fall through to Case Else and change
    ''' nothing.
    ''' </summary>
    Private Sub DeseleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por Planilla"
                For Each i As ListViewItem In lvPlanillas.Items
                    i.Checked = False
                Next
            Case "Agrupado por Area"
                For Each i As ListViewItem In lvAreas.Items
                    i.Checked = False
                Next
            Case "Agrupado por Categoria"
                For Each i As ListViewItem In lvCategorias.Items
                    i.Checked = False
                Next
            Case "Agrupado por Situación de Revista"
                For Each i As ListViewItem In lvSituacion.Items
                    i.Checked = False
                Next
            Case "Agrupado por Liquidación"
                For Each i As ListViewItem In lvLiquidacion.Items
                    i.Checked = False
                Next
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Besides the designer setup, the constructor adds the nine export columns in display order:
    ''' LEGAJO, NOMBRE, CUIL and category are left aligned text, and the five numeric fields are
    ''' right aligned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        dtEncabezadoXLSX.Columns.Add("CAMPO", GetType(String))
        dtEncabezadoXLSX.Columns.Add("LEYENDA", GetType(String))
        dtEncabezadoXLSX.Columns.Add("ALINEADO", GetType(String))
        dtEncabezadoXLSX.Columns.Add("FORMATO", GetType(String))

        Dim dr As DataRow

        dr = dtEncabezadoXLSX.NewRow
        ' The table's columns are declared in upper case but set here in lower case. DataRow
        ' lookup by column name ignores case when the match is unambiguous, so these assignments
        ' reach the declared columns.
        dr.Item("campo") = "LEGAJO"
        dr.Item("leyenda") = "LEGAJO"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = ""
        dtEncabezadoXLSX.Rows.Add(dr)

        dr = dtEncabezadoXLSX.NewRow
        dr.Item("campo") = "NOMBRE"
        dr.Item("leyenda") = "NOMBRE"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = ""
        dtEncabezadoXLSX.Rows.Add(dr)

        dr = dtEncabezadoXLSX.NewRow
        dr.Item("campo") = "CUIL"
        dr.Item("leyenda") = "CUIL"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = ""
        dtEncabezadoXLSX.Rows.Add(dr)


        dr = dtEncabezadoXLSX.NewRow
        dr.Item("campo") = "DESCRIPCION_CATEGORIA"
        ' Only this row has a caption that differs from its field name: the data field
        ' DESCRIPCION_CATEGORIA is shown under the header CATEGORIA.
        dr.Item("leyenda") = "CATEGORIA"
        dr.Item("alineado") = "IZQUIERDA"
        dr.Item("formato") = ""
        dtEncabezadoXLSX.Rows.Add(dr)

        dr = dtEncabezadoXLSX.NewRow
        dr.Item("campo") = "IMPORTE"
        dr.Item("leyenda") = "IMPORTE"
        dr.Item("alineado") = "DERECHA"
        ' The format requires two decimals and allows up to eight, with thousands separators. For
        ' example, 1234567.5 shows as 1,234,567.50 and 0.123456789 shows as 0.12345679.
        dr.Item("formato") = "#,###,##0.00######"
        dtEncabezadoXLSX.Rows.Add(dr)

        dr = dtEncabezadoXLSX.NewRow
        dr.Item("campo") = "PORCENTAJE"
        dr.Item("leyenda") = "PORCENTAJE"
        dr.Item("alineado") = "DERECHA"
        dr.Item("formato") = "#,###,##0.00######"
        dtEncabezadoXLSX.Rows.Add(dr)

        dr = dtEncabezadoXLSX.NewRow
        dr.Item("campo") = "PRECIO"
        dr.Item("leyenda") = "PRECIO"
        dr.Item("alineado") = "DERECHA"
        dr.Item("formato") = "#,###,##0.00######"
        dtEncabezadoXLSX.Rows.Add(dr)

        dr = dtEncabezadoXLSX.NewRow
        dr.Item("campo") = "CANTIDAD"
        dr.Item("leyenda") = "CANTIDAD"
        dr.Item("alineado") = "DERECHA"
        dr.Item("formato") = "#,###,##0.00######"
        dtEncabezadoXLSX.Rows.Add(dr)


        dr = dtEncabezadoXLSX.NewRow
        dr.Item("campo") = "MONTO"
        dr.Item("leyenda") = "MONTO"
        dr.Item("alineado") = "DERECHA"
        dr.Item("formato") = "#,###,##0.00######"
        dtEncabezadoXLSX.Rows.Add(dr)

    End Sub
    Private Sub MailToolStripButton1_Click(sender As Object, e As EventArgs) Handles MailToolStripButton1.Click
        ' Int32.MinValue from SELECT_SMTP_PORT means SMTP is not configured. The check runs
        ' before the send dialog, so the user is not asked for a recipient first.
        If oPARAMETROS.SELECT_SMTP_PORT = Int32.MinValue Then
            MessageBox.Show("No se puede enviar por mail porque aún no se realizaó la configuración SMTP. Para completarla diríjase a Archivos y luego Parámetros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' frmReportesSendMail is used through its default instance. After the modal dialog closes,
        ' its cancelado flag, radio buttons and text boxes are read, and then the form is
        ' disposed. Because of that disposal, the next use starts with a fresh form and empty
        ' fields.
        With frmReportesSendMail
            .ShowDialog()
            If .cancelado = False Then
                If .RadioButtonXLSX.Checked = True Then
                    ' The XLSX path takes no cc argument and sends with an empty cc itself. The
                    ' PDF path below receives an empty cc from this caller.
                    MailExcel(.txtMail_to.Text, .txtMail_subject.Text, .txtMail_body.Text)
                ElseIf .RadioButtonPDF.Checked = True Then
                    MailPDF(.txtMail_to.Text, "", .txtMail_subject.Text, .txtMail_body.Text)
                End If
                ' This message appears whenever the dialog was not cancelled. It also appears when
                ' the chosen path stopped early on a missing selection or a cancelled save dialog,
                ' or when neither format was selected.
                MessageBox.Show("Proceso concluido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Sends the active tab's listing as an XLSX attachment. It first refuses to go on when the
    ''' grouped tab's list has no checked items. There is no case for "No agrupado", so that tab
    ''' skips the check. It then asks where to save, writes the file with the writer for that tab
    ''' and mails the saved path.
    ''' </summary>
    Private Sub MailExcel(mail_to As String, mail_subject As String, mail_body As String)
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por Planilla"
                If lvPlanillas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case "Agrupado por Area"
                If lvAreas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case "Agrupado por Categoria"
                If lvCategorias.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case "Agrupado por Situación de Revista"
                If lvSituacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case "Agrupado por Liquidación"
                If lvLiquidacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
        End Select

        Dim mPathName As String
        mPathName = ""

        ' Proposed file name. The year is padded to four digits (7 becomes 0007), and the month is
        ' formatted with an empty pattern, so it keeps its plain digits (3 stays 3). With code 101
        ' on the Area tab, the name reads "LISTADO POR CONCEPTO 101 AGRUPADO POR AREA PERIODO
        ' 0007-3".
        mPathName = "LISTADO POR CONCEPTO " & txtCodigo.Text & " " & UCase(tc.TabPages(tc.SelectedIndex).Text) & " PERIODO " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "")

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"

        SaveDlg.FileName = mPathName
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        ' Any result other than Cancel continues. The path the user chose replaces the proposed
        ' name, and that same path is both written and attached.
        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            mPathName = SaveDlg.FileName
            Me.Cursor = Cursors.WaitCursor
            Try

                ' The tab is matched a second time here, by the same captions as the validation
                ' above. A renamed tab must be changed in both Select blocks.
                Select Case tc.TabPages(tc.SelectedIndex).Text
                    Case "Agrupado por Planilla"
                        GrabarExcelAgrupadoPlanilla(mPathName)
                    Case "No agrupado"
                        GrabarExcel(mPathName)
                    Case "Agrupado por Area"
                        GrabarExcelAgrupadoArea(mPathName)
                    Case "Agrupado por Categoria"
                        GrabarExcelAgrupadoCategoria(mPathName)
                    Case "Agrupado por Situación de Revista"
                        GrabarExcelAgrupadoSituacion(mPathName)
                    Case "Agrupado por Liquidación"
                        GrabarExcelAgrupadoLiquidacion(mPathName)
                End Select
                ' oMail.Send runs only after the writer returns without throwing. Any exception
                ' from writing or sending is caught below and its message is shown to the user.
                oMail.Send(mail_to, "", mail_subject, mail_body, {mPathName})
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If

    End Sub
    ''' <summary>
    ''' Same flow as MailExcel, but it writes a PDF with the matching PDF writer for each tab. It
    ''' also passes the caller's cc value through to oMail.Send.
    ''' </summary>
    Private Sub MailPDF(mail_to As String, mail_cc As String, mail_subject As String, mail_body As String)
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por Planilla"
                If lvPlanillas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case "Agrupado por Area"
                If lvAreas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case "Agrupado por Categoria"
                If lvCategorias.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case "Agrupado por Situación de Revista"
                If lvSituacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case "Agrupado por Liquidación"
                If lvLiquidacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
        End Select
        Dim mPathName As String
        mPathName = ""

        ' The proposed name is built the same way as in MailExcel. For the same tab and period,
        ' only the extension differs between the two files.
        mPathName = "LISTADO POR CONCEPTO " & txtCodigo.Text & " " & UCase(tc.TabPages(tc.SelectedIndex).Text) & " PERIODO " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "")

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.PDF)|PDF"
        SaveDlg.DefaultExt = "PDF"

        SaveDlg.FileName = mPathName
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        ' As in the XLSX path, the cursor is set to wait before writing and is set back after the
        ' Try block, whether the send succeeded or its error message was shown.
        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            mPathName = SaveDlg.FileName
            Me.Cursor = Cursors.WaitCursor
            Try
                Select Case tc.TabPages(tc.SelectedIndex).Text
                    Case "Agrupado por Planilla"
                        GrabarPDFAgrupadoPlanilla(mPathName)
                    Case "No agrupado"
                        GrabarPDFNoagrupado(mPathName)
                    Case "Agrupado por Area"
                        GrabarPDFAgrupadoArea(mPathName)
                    Case "Agrupado por Categoria"
                        GrabarPDFAgrupadoCategoria(mPathName)
                    Case "Agrupado por Situación de Revista"
                        GrabarPDFAgrupadoSituacion(mPathName)
                    Case "Agrupado por Liquidación"
                        GrabarPDFAgrupadoLiquidacion(mPathName)
                End Select
                oMail.Send(mail_to, mail_cc, mail_subject, mail_body, {mPathName})
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Closes the form from the toolbar exit button.
    ''' </summary>
    Private Sub SalirToolStripButton_Click_1(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

End Class
''' <summary>
''' Typed wrapper over an embedded Crystal report definition. Sections and parameter fields are
''' reached by position, so the indexes below must follow the order stored in the .rpt file.
''' </summary>
Public Class crListadoMensualConceptos_liquidacion
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' The setters of these three overrides ignore the value, so the resource name and generator
    ''' flag cannot be changed at run time.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "crListadoMensualConceptos_liquidacion.rpt"
        End Get
        Set
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' This is the name of the embedded resource the report is loaded from: the root
            ' namespace prefix followed by the .rpt file name.
            Return "SM.crListadoMensualConceptos_liquidacion.rpt"
        End Get
        Set
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) and DesignerSerializationVisibility Hidden keep these section and parameter
    ''' accessors out of the property grid and out of designer-generated code.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Indexes 0 to 6 cover report header, page header, group header, detail, group footer,
            ' report footer and page footer, in that order.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NOMBRE_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            ' Indexes 0 to 7 match the parameter names NOMBRE_EMPRESA, DIRECCION_EMPRESA,
            ' CUIT_EMPRESA, CODIGO, RESUMIR, ANIO, MES and IMPRIMIR_TOTAL_GENERAL. Code that sets
            ' values by name does not depend on this order.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DIRECCION_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_CUIT_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_CODIGO() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_RESUMIR() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ANIO() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_MES() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_IMPRIMIR_TOTAL_GENERAL() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property

End Class

''' <summary>
''' Component that lets the Crystal caching service create instances of the liquidation report. Each
''' of its properties returns a fixed value and ignores any assignment.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrListadoMensualConceptos_liquidacion
    Inherits Component
    Implements ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set
            ' Do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' False means cached instances do not share database logon information, so each report
            ' carries its own credentials.
            Return False
        End Get
        Set
            ' Do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' The cache lifetime uses the library's default timeout constant rather than a value
            ' of its own.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Each call builds a new report object and gives it this component's Site, so the report
    ''' shares the same hosting container.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As New crListadoMensualConceptos_liquidacion
        rpt.Site = Me.Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Returning Nothing supplies no custom cache key for the request.
        Return Nothing
    End Function

End Class
