Imports SM
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListadosMovimientosArchivosLiquidacion
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListadosMovimientosArchivosLiquidacion))
      Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
      Me.ProgresoStatusStrip1 = New System.Windows.Forms.StatusStrip()
      Me.ProgresoToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
      Me.GroupBox4 = New System.Windows.Forms.GroupBox()
      Me.GroupBox3 = New System.Windows.Forms.GroupBox()
      Me.txtDescripcion = New System.Windows.Forms.Label()
      Me.cmdBuscarPeriodo = New System.Windows.Forms.Button()
      Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
      Me.Label4 = New System.Windows.Forms.Label()
      Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
      Me.ExportarToolStripButton = New System.Windows.Forms.ToolStripButton()
      Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
      Me.MailToolStripButton1 = New System.Windows.Forms.ToolStripButton()
      Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
      Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
      Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
      Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
      Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
      Me.ProcesoToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
      Me.ProgresoStatusStrip1.SuspendLayout()
      Me.GroupBox4.SuspendLayout()
      Me.GroupBox3.SuspendLayout()
      Me.ToolStrip1.SuspendLayout()
      Me.StatusStrip2.SuspendLayout()
      Me.SuspendLayout()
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
      Me.ProgresoStatusStrip1.Location = New System.Drawing.Point(0, 516)
      Me.ProgresoStatusStrip1.Name = "ProgresoStatusStrip1"
      Me.ProgresoStatusStrip1.Size = New System.Drawing.Size(984, 22)
      Me.ProgresoStatusStrip1.TabIndex = 2
      Me.ProgresoStatusStrip1.Text = "StatusStrip1"
      '
      'ProgresoToolStripProgressBar
      '
      Me.ProgresoToolStripProgressBar.Name = "ProgresoToolStripProgressBar"
      Me.ProgresoToolStripProgressBar.Size = New System.Drawing.Size(800, 16)
      Me.ProgresoToolStripProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
      Me.ProgresoToolStripProgressBar.Visible = False
      '
      'GroupBox4
      '
      Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.GroupBox4.Controls.Add(Me.GroupBox3)
      Me.GroupBox4.Location = New System.Drawing.Point(12, 22)
      Me.GroupBox4.Name = "GroupBox4"
      Me.GroupBox4.Size = New System.Drawing.Size(959, 41)
      Me.GroupBox4.TabIndex = 0
      Me.GroupBox4.TabStop = False
      '
      'GroupBox3
      '
      Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.GroupBox3.Controls.Add(Me.txtDescripcion)
      Me.GroupBox3.Controls.Add(Me.cmdBuscarPeriodo)
      Me.GroupBox3.Controls.Add(Me.txtPeriodo)
      Me.GroupBox3.Controls.Add(Me.Label4)
      Me.GroupBox3.Location = New System.Drawing.Point(5, -1)
      Me.GroupBox3.Name = "GroupBox3"
      Me.GroupBox3.Size = New System.Drawing.Size(949, 42)
      Me.GroupBox3.TabIndex = 1
      Me.GroupBox3.TabStop = False
      '
      'txtDescripcion
      '
      Me.txtDescripcion.BackColor = System.Drawing.SystemColors.ButtonFace
      Me.txtDescripcion.ForeColor = System.Drawing.Color.DarkBlue
      Me.txtDescripcion.Location = New System.Drawing.Point(190, 14)
      Me.txtDescripcion.Name = "txtDescripcion"
      Me.txtDescripcion.Size = New System.Drawing.Size(560, 20)
      Me.txtDescripcion.TabIndex = 16
      Me.txtDescripcion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'cmdBuscarPeriodo
      '
      Me.cmdBuscarPeriodo.BackColor = System.Drawing.Color.Transparent
      Me.cmdBuscarPeriodo.BackgroundImage = Global.SM.My.Resources.Resources.Buscar
      Me.cmdBuscarPeriodo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
      Me.cmdBuscarPeriodo.FlatAppearance.BorderSize = 0
      Me.cmdBuscarPeriodo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.cmdBuscarPeriodo.ImageKey = "CP 09.ico"
      Me.cmdBuscarPeriodo.Location = New System.Drawing.Point(152, 14)
      Me.cmdBuscarPeriodo.Name = "cmdBuscarPeriodo"
      Me.cmdBuscarPeriodo.Size = New System.Drawing.Size(20, 18)
      Me.cmdBuscarPeriodo.TabIndex = 15
      Me.cmdBuscarPeriodo.TabStop = False
      Me.cmdBuscarPeriodo.UseVisualStyleBackColor = False
      '
      'txtPeriodo
      '
      Me.txtPeriodo.Location = New System.Drawing.Point(76, 14)
      Me.txtPeriodo.Mask = "0000/00-00"
      Me.txtPeriodo.Name = "txtPeriodo"
      Me.txtPeriodo.Size = New System.Drawing.Size(70, 20)
      Me.txtPeriodo.TabIndex = 1
      '
      'Label4
      '
      Me.Label4.AutoSize = True
      Me.Label4.Location = New System.Drawing.Point(7, 17)
      Me.Label4.Name = "Label4"
      Me.Label4.Size = New System.Drawing.Size(30, 13)
      Me.Label4.TabIndex = 0
      Me.Label4.Text = "MES"
      '
      'ToolStrip1
      '
      Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
      Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarToolStripButton, Me.ToolStripSeparator4, Me.MailToolStripButton1, Me.ToolStripSeparator5, Me.SalirToolStripButton})
      Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
      Me.ToolStrip1.Name = "ToolStrip1"
      Me.ToolStrip1.Size = New System.Drawing.Size(984, 27)
      Me.ToolStrip1.TabIndex = 86
      Me.ToolStrip1.Text = "ToolStrip1"
      '
      'ExportarToolStripButton
      '
      Me.ExportarToolStripButton.Image = CType(resources.GetObject("ExportarToolStripButton.Image"), System.Drawing.Image)
      Me.ExportarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.ExportarToolStripButton.Name = "ExportarToolStripButton"
      Me.ExportarToolStripButton.Size = New System.Drawing.Size(74, 24)
      Me.ExportarToolStripButton.Text = "&Exportar"
      Me.ExportarToolStripButton.ToolTipText = "Exporta respetando los items tildados."
      '
      'ToolStripSeparator4
      '
      Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
      Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 27)
      '
      'MailToolStripButton1
      '
      Me.MailToolStripButton1.Image = Global.SM.My.Resources.Resources.mail2
      Me.MailToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.MailToolStripButton1.Name = "MailToolStripButton1"
      Me.MailToolStripButton1.Size = New System.Drawing.Size(54, 24)
      Me.MailToolStripButton1.Text = "Mail"
      '
      'ToolStripSeparator5
      '
      Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
      Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 27)
      '
      'SalirToolStripButton
      '
      Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.SalirToolStripButton.Name = "SalirToolStripButton"
      Me.SalirToolStripButton.Size = New System.Drawing.Size(33, 24)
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
      Me.StatusStrip2.Location = New System.Drawing.Point(0, 538)
      Me.StatusStrip2.Name = "StatusStrip2"
      Me.StatusStrip2.Size = New System.Drawing.Size(984, 24)
      Me.StatusStrip2.TabIndex = 87
      Me.StatusStrip2.Text = "StatusStrip2"
      '
      'ToolStripStatusLabel2
      '
      Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
      Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(73, 19)
      Me.ToolStripStatusLabel2.Text = "ESC --> Salir"
      '
      'ProcesoToolStripStatusLabel2
      '
      Me.ProcesoToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
      Me.ProcesoToolStripStatusLabel2.Name = "ProcesoToolStripStatusLabel2"
      Me.ProcesoToolStripStatusLabel2.Size = New System.Drawing.Size(119, 19)
      Me.ProcesoToolStripStatusLabel2.Text = "                                    "
      '
      'frmListadosMovimientosArchivosLiquidacion
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(984, 562)
      Me.Controls.Add(Me.ToolStrip1)
      Me.Controls.Add(Me.GroupBox4)
      Me.Controls.Add(Me.ProgresoStatusStrip1)
      Me.Controls.Add(Me.StatusStrip2)
      Me.Name = "frmListadosMovimientosArchivosLiquidacion"
      Me.Text = "Archivos de liquidación"
      Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
      Me.ProgresoStatusStrip1.ResumeLayout(False)
      Me.ProgresoStatusStrip1.PerformLayout()
      Me.GroupBox4.ResumeLayout(False)
      Me.GroupBox3.ResumeLayout(False)
      Me.GroupBox3.PerformLayout()
      Me.ToolStrip1.ResumeLayout(False)
      Me.ToolStrip1.PerformLayout()
      Me.StatusStrip2.ResumeLayout(False)
      Me.StatusStrip2.PerformLayout()
      Me.ResumeLayout(False)
      Me.PerformLayout()

    End Sub
    Friend WithEvents ProgresoStatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExportarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FolderBrowserDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MailToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgresoToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ProcesoToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescripcion As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarPeriodo As System.Windows.Forms.Button
    Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
