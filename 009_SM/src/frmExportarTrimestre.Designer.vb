<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportarTrimestre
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportarTrimestre))
        Me.lv1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcLiquidacion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcDescripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcComentarios = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ProgresoStatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ProgresoToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.MostrarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MailToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.TipoRemporteToolStripDropDownButton = New System.Windows.Forms.ToolStripComboBox()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.FolderBrowserDlg = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProcesoToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgresoStatusStrip1.SuspendLayout
        Me.GroupBox4.SuspendLayout
        Me.ToolStrip1.SuspendLayout
        Me.StatusStrip2.SuspendLayout
        Me.SuspendLayout
        '
        'lv1
        '
        Me.lv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lv1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.lvcLiquidacion, Me.lvcDescripcion, Me.lvcComentarios})
        Me.lv1.FullRowSelect = true
        Me.lv1.GridLines = true
        Me.lv1.HideSelection = false
        Me.lv1.Location = New System.Drawing.Point(16, 87)
        Me.lv1.Margin = New System.Windows.Forms.Padding(4)
        Me.lv1.MultiSelect = false
        Me.lv1.Name = "lv1"
        Me.lv1.Size = New System.Drawing.Size(1279, 550)
        Me.lv1.SmallImageList = Me.ImageList1
        Me.lv1.StateImageList = Me.ImageList1
        Me.lv1.TabIndex = 1
        Me.lv1.UseCompatibleStateImageBehavior = false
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
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"),System.Windows.Forms.ImageListStreamer)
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
        Me.ProgresoToolStripProgressBar.Visible = false
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.txtPeriodo)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 27)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(1279, 50)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = false
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(209, 16)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Indicar año y trimestre !!!"
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(12, 20)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "TRIMESTRE"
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
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MostrarToolStripButton, Me.ToolStripSeparator2, Me.ExportarToolStripButton, Me.ToolStripSeparator4, Me.MailToolStripButton1, Me.ToolStripSeparator5, Me.ImprimirToolStripButton, Me.TipoRemporteToolStripDropDownButton, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1312, 28)
        Me.ToolStrip1.TabIndex = 86
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'MostrarToolStripButton
        '
        Me.MostrarToolStripButton.Image = CType(resources.GetObject("MostrarToolStripButton.Image"),System.Drawing.Image)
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
        Me.ExportarToolStripButton.Image = CType(resources.GetObject("ExportarToolStripButton.Image"),System.Drawing.Image)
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
        Me.ImprimirToolStripButton.Image = CType(resources.GetObject("ImprimirToolStripButton.Image"),System.Drawing.Image)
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
        Me.ToolTip1.IsBalloon = true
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
        'frmExportarTrimestre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1312, 692)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.lv1)
        Me.Controls.Add(Me.ProgresoStatusStrip1)
        Me.Controls.Add(Me.StatusStrip2)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmExportarTrimestre"
        Me.Text = "Trimestre digital"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ProgresoStatusStrip1.ResumeLayout(false)
        Me.ProgresoStatusStrip1.PerformLayout
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox4.PerformLayout
        Me.ToolStrip1.ResumeLayout(false)
        Me.ToolStrip1.PerformLayout
        Me.StatusStrip2.ResumeLayout(false)
        Me.StatusStrip2.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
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
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents MostrarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TipoRemporteToolStripDropDownButton As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ExportarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FolderBrowserDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents MailToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgresoToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ProcesoToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
