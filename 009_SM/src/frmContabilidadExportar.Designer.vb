<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContabilidadExportar
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContabilidadExportar))
        Me.lv3 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcCodigo_area = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcDescripcion_area = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcNumero_plnailla = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcCodigo_cuenta = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcDescripcion_cuenta = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcCompromiso3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lv1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcLiquidacion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcDescripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcComentarios = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ProgresoStatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ProgresoToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkIncluirListasAcreditacionTXT = New System.Windows.Forms.CheckBox()
        Me.chkIncluirArchivosXLSXs = New System.Windows.Forms.CheckBox()
        Me.chkIncluirASAUT = New System.Windows.Forms.CheckBox()
        Me.chkIncluirArchivosPDF = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.lv2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcPlanillas_liquidacion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcPlanillas_descripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcPlanillas_codigo_area = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcPlanillas_descripcion_area = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcPlanillas_numero_planilla = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcPlanillas_total_compromiso = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.MostrarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportarEstudioToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportarHTCToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.FTPToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MailToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.TipoRemporteToolStripDropDownButton = New System.Windows.Forms.ToolStripComboBox()
        Me.ExportarExcelToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.FolderBrowserDlg = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProcesoToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgresoStatusStrip1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lv3
        '
        Me.lv3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.lvcCodigo_area, Me.lvcDescripcion_area, Me.lvcNumero_plnailla, Me.lvcCodigo_cuenta, Me.lvcDescripcion_cuenta, Me.lvcCompromiso3})
        Me.lv3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lv3.FullRowSelect = True
        Me.lv3.GridLines = True
        Me.lv3.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lv3.HideSelection = False
        Me.lv3.Location = New System.Drawing.Point(0, 478)
        Me.lv3.Margin = New System.Windows.Forms.Padding(4)
        Me.lv3.Name = "lv3"
        Me.lv3.Size = New System.Drawing.Size(1312, 163)
        Me.lv3.TabIndex = 2
        Me.lv3.UseCompatibleStateImageBehavior = False
        Me.lv3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 10
        '
        'lvcCodigo_area
        '
        Me.lvcCodigo_area.Text = "C.AREA"
        '
        'lvcDescripcion_area
        '
        Me.lvcDescripcion_area.Text = "DESC. AREA"
        Me.lvcDescripcion_area.Width = 150
        '
        'lvcNumero_plnailla
        '
        Me.lvcNumero_plnailla.Text = "Nº PLANILLA"
        Me.lvcNumero_plnailla.Width = 80
        '
        'lvcCodigo_cuenta
        '
        Me.lvcCodigo_cuenta.Text = "C.CUENTA"
        Me.lvcCodigo_cuenta.Width = 70
        '
        'lvcDescripcion_cuenta
        '
        Me.lvcDescripcion_cuenta.Text = "DESC. CUENTA"
        Me.lvcDescripcion_cuenta.Width = 410
        '
        'lvcCompromiso3
        '
        Me.lvcCompromiso3.Text = "TOTAL"
        Me.lvcCompromiso3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcCompromiso3.Width = 100
        '
        'lv1
        '
        Me.lv1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lv1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.lvcLiquidacion, Me.lvcDescripcion, Me.lvcComentarios})
        Me.lv1.FullRowSelect = True
        Me.lv1.GridLines = True
        Me.lv1.HideSelection = False
        Me.lv1.Location = New System.Drawing.Point(16, 87)
        Me.lv1.Margin = New System.Windows.Forms.Padding(4)
        Me.lv1.MultiSelect = False
        Me.lv1.Name = "lv1"
        Me.lv1.Size = New System.Drawing.Size(1279, 160)
        Me.lv1.SmallImageList = Me.ImageList1
        Me.lv1.StateImageList = Me.ImageList1
        Me.lv1.TabIndex = 1
        Me.lv1.UseCompatibleStateImageBehavior = False
        Me.lv1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ""
        Me.ColumnHeader2.Width = 30
        '
        'lvcLiquidacion
        '
        Me.lvcLiquidacion.Text = "Nº DE LIQ."
        Me.lvcLiquidacion.Width = 80
        '
        'lvcDescripcion
        '
        Me.lvcDescripcion.Text = "DESCRIPCION"
        Me.lvcDescripcion.Width = 200
        '
        'lvcComentarios
        '
        Me.lvcComentarios.Text = "COMENTARIOS"
        Me.lvcComentarios.Width = 520
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "error")
        '
        'ProgresoStatusStrip1
        '
        Me.ProgresoStatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ProgresoStatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgresoToolStripProgressBar})
        Me.ProgresoStatusStrip1.Location = New System.Drawing.Point(0, 641)
        Me.ProgresoStatusStrip1.Name = "ProgresoStatusStrip1"
        Me.ProgresoStatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.ProgresoStatusStrip1.Size = New System.Drawing.Size(1312, 22)
        Me.ProgresoStatusStrip1.TabIndex = 2
        Me.ProgresoStatusStrip1.Text = "StatusStrip1"
        '
        'ProgresoToolStripProgressBar
        '
        Me.ProgresoToolStripProgressBar.Name = "ProgresoToolStripProgressBar"
        Me.ProgresoToolStripProgressBar.Size = New System.Drawing.Size(1067, 20)
        Me.ProgresoToolStripProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgresoToolStripProgressBar.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.chkIncluirListasAcreditacionTXT)
        Me.GroupBox4.Controls.Add(Me.chkIncluirArchivosXLSXs)
        Me.GroupBox4.Controls.Add(Me.chkIncluirASAUT)
        Me.GroupBox4.Controls.Add(Me.chkIncluirArchivosPDF)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.txtPeriodo)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 27)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(1279, 50)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'chkIncluirListasAcreditacionTXT
        '
        Me.chkIncluirListasAcreditacionTXT.AutoSize = True
        Me.chkIncluirListasAcreditacionTXT.Checked = True
        Me.chkIncluirListasAcreditacionTXT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncluirListasAcreditacionTXT.Location = New System.Drawing.Point(815, 18)
        Me.chkIncluirListasAcreditacionTXT.Margin = New System.Windows.Forms.Padding(4)
        Me.chkIncluirListasAcreditacionTXT.Name = "chkIncluirListasAcreditacionTXT"
        Me.chkIncluirListasAcreditacionTXT.Size = New System.Drawing.Size(150, 21)
        Me.chkIncluirListasAcreditacionTXT.TabIndex = 9
        Me.chkIncluirListasAcreditacionTXT.Text = "Listas Acred. TXTs"
        Me.chkIncluirListasAcreditacionTXT.UseVisualStyleBackColor = True
        '
        'chkIncluirArchivosXLSXs
        '
        Me.chkIncluirArchivosXLSXs.AutoSize = True
        Me.chkIncluirArchivosXLSXs.Checked = True
        Me.chkIncluirArchivosXLSXs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncluirArchivosXLSXs.Location = New System.Drawing.Point(989, 18)
        Me.chkIncluirArchivosXLSXs.Margin = New System.Windows.Forms.Padding(4)
        Me.chkIncluirArchivosXLSXs.Name = "chkIncluirArchivosXLSXs"
        Me.chkIncluirArchivosXLSXs.Size = New System.Drawing.Size(101, 21)
        Me.chkIncluirArchivosXLSXs.TabIndex = 10
        Me.chkIncluirArchivosXLSXs.Text = "Con XLSXs"
        Me.chkIncluirArchivosXLSXs.UseVisualStyleBackColor = True
        '
        'chkIncluirASAUT
        '
        Me.chkIncluirASAUT.AutoSize = True
        Me.chkIncluirASAUT.Checked = True
        Me.chkIncluirASAUT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncluirASAUT.Location = New System.Drawing.Point(684, 18)
        Me.chkIncluirASAUT.Margin = New System.Windows.Forms.Padding(4)
        Me.chkIncluirASAUT.Name = "chkIncluirASAUT"
        Me.chkIncluirASAUT.Size = New System.Drawing.Size(105, 21)
        Me.chkIncluirASAUT.TabIndex = 8
        Me.chkIncluirASAUT.Text = "Con ASAUT"
        Me.chkIncluirASAUT.UseVisualStyleBackColor = True
        '
        'chkIncluirArchivosPDF
        '
        Me.chkIncluirArchivosPDF.AutoSize = True
        Me.chkIncluirArchivosPDF.Checked = True
        Me.chkIncluirArchivosPDF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncluirArchivosPDF.Location = New System.Drawing.Point(1109, 18)
        Me.chkIncluirArchivosPDF.Margin = New System.Windows.Forms.Padding(4)
        Me.chkIncluirArchivosPDF.Name = "chkIncluirArchivosPDF"
        Me.chkIncluirArchivosPDF.Size = New System.Drawing.Size(155, 21)
        Me.chkIncluirArchivosPDF.TabIndex = 11
        Me.chkIncluirArchivosPDF.Text = "Incluir archivos PDF"
        Me.chkIncluirArchivosPDF.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 20)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Período"
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Location = New System.Drawing.Point(103, 16)
        Me.txtPeriodo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPeriodo.Mask = "0000/00"
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(81, 22)
        Me.txtPeriodo.TabIndex = 0
        '
        'lv2
        '
        Me.lv2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lv2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.lvcPlanillas_liquidacion, Me.lvcPlanillas_descripcion, Me.lvcPlanillas_codigo_area, Me.lvcPlanillas_descripcion_area, Me.lvcPlanillas_numero_planilla, Me.lvcPlanillas_total_compromiso})
        Me.lv2.FullRowSelect = True
        Me.lv2.GridLines = True
        Me.lv2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lv2.HideSelection = False
        Me.lv2.Location = New System.Drawing.Point(16, 292)
        Me.lv2.Margin = New System.Windows.Forms.Padding(4)
        Me.lv2.Name = "lv2"
        Me.lv2.Size = New System.Drawing.Size(1277, 141)
        Me.lv2.SmallImageList = Me.ImageList1
        Me.lv2.TabIndex = 83
        Me.lv2.UseCompatibleStateImageBehavior = False
        Me.lv2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = ""
        Me.ColumnHeader3.Width = 30
        '
        'lvcPlanillas_liquidacion
        '
        Me.lvcPlanillas_liquidacion.Text = "Nº DE LIQ."
        Me.lvcPlanillas_liquidacion.Width = 80
        '
        'lvcPlanillas_descripcion
        '
        Me.lvcPlanillas_descripcion.Text = "DESCRIPCION"
        Me.lvcPlanillas_descripcion.Width = 250
        '
        'lvcPlanillas_codigo_area
        '
        Me.lvcPlanillas_codigo_area.Text = "C.AREA"
        '
        'lvcPlanillas_descripcion_area
        '
        Me.lvcPlanillas_descripcion_area.Text = "DESC. AREA"
        Me.lvcPlanillas_descripcion_area.Width = 190
        '
        'lvcPlanillas_numero_planilla
        '
        Me.lvcPlanillas_numero_planilla.Text = "Nº PLANILLA"
        Me.lvcPlanillas_numero_planilla.Width = 100
        '
        'lvcPlanillas_total_compromiso
        '
        Me.lvcPlanillas_total_compromiso.Text = "TOTAL COMPROMISO"
        Me.lvcPlanillas_total_compromiso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcPlanillas_total_compromiso.Width = 130
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(16, 263)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1279, 25)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "P L A N I L L A S"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(16, 437)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1279, 25)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "I M P U T A C I O N E S"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MostrarToolStripButton, Me.ToolStripSeparator2, Me.ExportarToolStripButton, Me.ToolStripSeparator4, Me.ExportarEstudioToolStripButton, Me.ToolStripSeparator6, Me.ExportarHTCToolStripButton1, Me.ToolStripSeparator7, Me.FTPToolStripButton, Me.ToolStripSeparator3, Me.MailToolStripButton1, Me.ToolStripSeparator5, Me.ImprimirToolStripButton, Me.TipoRemporteToolStripDropDownButton, Me.ExportarExcelToolStripButton, Me.ToolStripSeparator1, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1312, 28)
        Me.ToolStrip1.TabIndex = 86
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'MostrarToolStripButton
        '
        Me.MostrarToolStripButton.Image = CType(resources.GetObject("MostrarToolStripButton.Image"), System.Drawing.Image)
        Me.MostrarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MostrarToolStripButton.Name = "MostrarToolStripButton"
        Me.MostrarToolStripButton.Size = New System.Drawing.Size(84, 25)
        Me.MostrarToolStripButton.Text = "&Mostrar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 28)
        '
        'ExportarToolStripButton
        '
        Me.ExportarToolStripButton.Image = CType(resources.GetObject("ExportarToolStripButton.Image"), System.Drawing.Image)
        Me.ExportarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportarToolStripButton.Name = "ExportarToolStripButton"
        Me.ExportarToolStripButton.Size = New System.Drawing.Size(89, 25)
        Me.ExportarToolStripButton.Text = "&Exportar"
        Me.ExportarToolStripButton.ToolTipText = "Exporta respetando los items tildados."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 28)
        '
        'ExportarEstudioToolStripButton
        '
        Me.ExportarEstudioToolStripButton.Image = CType(resources.GetObject("ExportarEstudioToolStripButton.Image"), System.Drawing.Image)
        Me.ExportarEstudioToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportarEstudioToolStripButton.Name = "ExportarEstudioToolStripButton"
        Me.ExportarEstudioToolStripButton.Size = New System.Drawing.Size(142, 25)
        Me.ExportarEstudioToolStripButton.Text = "&Exportar Estudio"
        Me.ExportarEstudioToolStripButton.ToolTipText = "Exporta los archivos necesarios para la registración contable (ASAUT)."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 28)
        '
        'ExportarHTCToolStripButton1
        '
        Me.ExportarHTCToolStripButton1.Image = CType(resources.GetObject("ExportarHTCToolStripButton1.Image"), System.Drawing.Image)
        Me.ExportarHTCToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportarHTCToolStripButton1.Name = "ExportarHTCToolStripButton1"
        Me.ExportarHTCToolStripButton1.Size = New System.Drawing.Size(120, 25)
        Me.ExportarHTCToolStripButton1.Text = "&Exportar HTC"
        Me.ExportarHTCToolStripButton1.ToolTipText = "Exporta considerando los archivos exigidos para las rendiciones trimestrales."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 28)
        '
        'FTPToolStripButton
        '
        Me.FTPToolStripButton.Image = My.Resources.Resources.Net_08
        Me.FTPToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FTPToolStripButton.Name = "FTPToolStripButton"
        Me.FTPToolStripButton.Size = New System.Drawing.Size(127, 25)
        Me.FTPToolStripButton.Text = "&Enviar por FTP"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 28)
        '
        'MailToolStripButton1
        '
        Me.MailToolStripButton1.Image = My.Resources.Resources.mail2
        Me.MailToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MailToolStripButton1.Name = "MailToolStripButton1"
        Me.MailToolStripButton1.Size = New System.Drawing.Size(62, 25)
        Me.MailToolStripButton1.Text = "Mail"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 28)
        '
        'ImprimirToolStripButton
        '
        Me.ImprimirToolStripButton.Image = CType(resources.GetObject("ImprimirToolStripButton.Image"), System.Drawing.Image)
        Me.ImprimirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImprimirToolStripButton.Name = "ImprimirToolStripButton"
        Me.ImprimirToolStripButton.Size = New System.Drawing.Size(90, 25)
        Me.ImprimirToolStripButton.Text = "&Imprimir"
        '
        'TipoRemporteToolStripDropDownButton
        '
        Me.TipoRemporteToolStripDropDownButton.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TipoRemporteToolStripDropDownButton.Items.AddRange(New Object() {"Seleccione el tipo de informe", "1 - Con detalles de imputación por concepto", "2 - Sin el detalle de imputaciones por concepto"})
        Me.TipoRemporteToolStripDropDownButton.Name = "TipoRemporteToolStripDropDownButton"
        Me.TipoRemporteToolStripDropDownButton.Size = New System.Drawing.Size(350, 28)
        '
        'ExportarExcelToolStripButton
        '
        Me.ExportarExcelToolStripButton.Image = CType(resources.GetObject("ExportarExcelToolStripButton.Image"), System.Drawing.Image)
        Me.ExportarExcelToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportarExcelToolStripButton.Name = "ExportarExcelToolStripButton"
        Me.ExportarExcelToolStripButton.Size = New System.Drawing.Size(127, 25)
        Me.ExportarExcelToolStripButton.Text = "&Exportar Excel"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 28)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(42, 25)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 10
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'StatusStrip2
        '
        Me.StatusStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.ProcesoToolStripStatusLabel2})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 663)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip2.Size = New System.Drawing.Size(1312, 29)
        Me.StatusStrip2.TabIndex = 87
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(93, 24)
        Me.ToolStripStatusLabel2.Text = "ESC --> Salir"
        '
        'ProcesoToolStripStatusLabel2
        '
        Me.ProcesoToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ProcesoToolStripStatusLabel2.Name = "ProcesoToolStripStatusLabel2"
        Me.ProcesoToolStripStatusLabel2.Size = New System.Drawing.Size(157, 24)
        Me.ProcesoToolStripStatusLabel2.Text = "                                    "
        '
        'frmContabilidadExportar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1312, 692)
        Me.Controls.Add(Me.lv3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lv2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.lv1)
        Me.Controls.Add(Me.ProgresoStatusStrip1)
        Me.Controls.Add(Me.StatusStrip2)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmContabilidadExportar"
        Me.Text = "Exportar al Sistema Contable"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ProgresoStatusStrip1.ResumeLayout(False)
        Me.ProgresoStatusStrip1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lv3 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCodigo_area As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcDescripcion_area As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcNumero_plnailla As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCodigo_cuenta As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcDescripcion_cuenta As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCompromiso3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lv1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcLiquidacion As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcDescripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents ProgresoStatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lvcComentarios As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lv2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents MostrarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExportarExcelToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TipoRemporteToolStripDropDownButton As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ExportarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvcPlanillas_liquidacion As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcPlanillas_descripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcPlanillas_codigo_area As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcPlanillas_descripcion_area As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcPlanillas_numero_planilla As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcPlanillas_total_compromiso As System.Windows.Forms.ColumnHeader
    Friend WithEvents FolderBrowserDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FTPToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents MailToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkIncluirListasAcreditacionTXT As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncluirArchivosXLSXs As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncluirASAUT As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncluirArchivosPDF As System.Windows.Forms.CheckBox
    Friend WithEvents ExportarEstudioToolStripButton As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ExportarHTCToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents StatusStrip2 As StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents ProgresoToolStripProgressBar As ToolStripProgressBar
    Friend WithEvents ProcesoToolStripStatusLabel2 As ToolStripStatusLabel
End Class
