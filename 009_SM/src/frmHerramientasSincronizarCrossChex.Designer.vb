<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHerramientasSincronizarCrossChex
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHerramientasSincronizarCrossChex))
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
    Me.SincronizarCrossChexToolStripButton1 = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
    Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
    Me.TabControl1 = New System.Windows.Forms.TabControl()
    Me.TabPage1 = New System.Windows.Forms.TabPage()
    Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
    Me.GrabarAltasLV1ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
    Me.lv1Altas = New System.Windows.Forms.ListView()
    Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.TabPage2 = New System.Windows.Forms.TabPage()
    Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
    Me.GrabarModifLV1ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
    Me.lv1Modificaciones = New System.Windows.Forms.ListView()
    Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.TabPage3 = New System.Windows.Forms.TabPage()
    Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
    Me.GrabarBajasLV1ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
    Me.lv1Bajas = New System.Windows.Forms.ListView()
    Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
    Me.TareaToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.BarraProgresoToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
    Me.ToolStrip1.SuspendLayout()
    Me.TabControl1.SuspendLayout()
    Me.TabPage1.SuspendLayout()
    Me.ToolStrip2.SuspendLayout()
    Me.TabPage2.SuspendLayout()
    Me.ToolStrip3.SuspendLayout()
    Me.TabPage3.SuspendLayout()
    Me.ToolStrip4.SuspendLayout()
    Me.StatusStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'ToolStrip1
    '
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SincronizarCrossChexToolStripButton1, Me.ToolStripSeparator5, Me.SalirToolStripButton})
    Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.Size = New System.Drawing.Size(742, 25)
    Me.ToolStrip1.TabIndex = 93
    Me.ToolStrip1.Text = "ToolStrip1"
    '
    'SincronizarCrossChexToolStripButton1
    '
    Me.SincronizarCrossChexToolStripButton1.Image = My.Resources.Resources.Actualizar
    Me.SincronizarCrossChexToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.SincronizarCrossChexToolStripButton1.Name = "SincronizarCrossChexToolStripButton1"
    Me.SincronizarCrossChexToolStripButton1.Size = New System.Drawing.Size(143, 22)
    Me.SincronizarCrossChexToolStripButton1.Text = "&Sincronizar CrossChex"
    '
    'ToolStripSeparator5
    '
    Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
    Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
    '
    'SalirToolStripButton
    '
    Me.SalirToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.SalirToolStripButton.Image = CType(resources.GetObject("SalirToolStripButton.Image"), System.Drawing.Image)
    Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.SalirToolStripButton.Name = "SalirToolStripButton"
    Me.SalirToolStripButton.Size = New System.Drawing.Size(33, 22)
    Me.SalirToolStripButton.Text = "&Salir"
    '
    'TabControl1
    '
    Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
    Me.TabControl1.Controls.Add(Me.TabPage1)
    Me.TabControl1.Controls.Add(Me.TabPage2)
    Me.TabControl1.Controls.Add(Me.TabPage3)
    Me.TabControl1.Location = New System.Drawing.Point(13, 29)
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.SelectedIndex = 0
    Me.TabControl1.Size = New System.Drawing.Size(717, 483)
    Me.TabControl1.TabIndex = 94
    '
    'TabPage1
    '
    Me.TabPage1.Controls.Add(Me.ToolStrip2)
    Me.TabPage1.Controls.Add(Me.lv1Altas)
    Me.TabPage1.Location = New System.Drawing.Point(4, 22)
    Me.TabPage1.Name = "TabPage1"
    Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage1.Size = New System.Drawing.Size(709, 457)
    Me.TabPage1.TabIndex = 0
    Me.TabPage1.Text = "Altas"
    Me.TabPage1.UseVisualStyleBackColor = True
    '
    'ToolStrip2
    '
    Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GrabarAltasLV1ToolStripButton1})
    Me.ToolStrip2.Location = New System.Drawing.Point(3, 3)
    Me.ToolStrip2.Name = "ToolStrip2"
    Me.ToolStrip2.Size = New System.Drawing.Size(703, 25)
    Me.ToolStrip2.TabIndex = 94
    Me.ToolStrip2.Text = "ToolStrip2"
    '
    'GrabarAltasLV1ToolStripButton1
    '
    Me.GrabarAltasLV1ToolStripButton1.Image = My.Resources.Resources.disk_blue
    Me.GrabarAltasLV1ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.GrabarAltasLV1ToolStripButton1.Name = "GrabarAltasLV1ToolStripButton1"
    Me.GrabarAltasLV1ToolStripButton1.Size = New System.Drawing.Size(64, 22)
    Me.GrabarAltasLV1ToolStripButton1.Text = "&Aplicar"
    '
    'lv1Altas
    '
    Me.lv1Altas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
    Me.lv1Altas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
    Me.lv1Altas.Location = New System.Drawing.Point(7, 33)
    Me.lv1Altas.Name = "lv1Altas"
    Me.lv1Altas.Size = New System.Drawing.Size(696, 418)
    Me.lv1Altas.TabIndex = 0
    Me.lv1Altas.UseCompatibleStateImageBehavior = False
    Me.lv1Altas.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader1
    '
    Me.ColumnHeader1.Text = ""
    Me.ColumnHeader1.Width = 20
    '
    'ColumnHeader2
    '
    Me.ColumnHeader2.Text = "LEGAJO"
    '
    'ColumnHeader3
    '
    Me.ColumnHeader3.Text = "NOMBRE"
    Me.ColumnHeader3.Width = 300
    '
    'ColumnHeader4
    '
    Me.ColumnHeader4.Text = "INGRESO"
    Me.ColumnHeader4.Width = 100
    '
    'TabPage2
    '
    Me.TabPage2.Controls.Add(Me.ToolStrip3)
    Me.TabPage2.Controls.Add(Me.lv1Modificaciones)
    Me.TabPage2.Location = New System.Drawing.Point(4, 22)
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage2.Size = New System.Drawing.Size(709, 457)
    Me.TabPage2.TabIndex = 1
    Me.TabPage2.Text = "Modificaciones"
    Me.TabPage2.UseVisualStyleBackColor = True
    '
    'ToolStrip3
    '
    Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GrabarModifLV1ToolStripButton2})
    Me.ToolStrip3.Location = New System.Drawing.Point(3, 3)
    Me.ToolStrip3.Name = "ToolStrip3"
    Me.ToolStrip3.Size = New System.Drawing.Size(703, 25)
    Me.ToolStrip3.TabIndex = 94
    Me.ToolStrip3.Text = "ToolStrip3"
    '
    'GrabarModifLV1ToolStripButton2
    '
    Me.GrabarModifLV1ToolStripButton2.Image = My.Resources.Resources.disk_blue
    Me.GrabarModifLV1ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.GrabarModifLV1ToolStripButton2.Name = "GrabarModifLV1ToolStripButton2"
    Me.GrabarModifLV1ToolStripButton2.Size = New System.Drawing.Size(64, 22)
    Me.GrabarModifLV1ToolStripButton2.Text = "&Aplicar"
    '
    'lv1Modificaciones
    '
    Me.lv1Modificaciones.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
    Me.lv1Modificaciones.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
    Me.lv1Modificaciones.Location = New System.Drawing.Point(6, 31)
    Me.lv1Modificaciones.Name = "lv1Modificaciones"
    Me.lv1Modificaciones.Size = New System.Drawing.Size(696, 420)
    Me.lv1Modificaciones.TabIndex = 1
    Me.lv1Modificaciones.UseCompatibleStateImageBehavior = False
    Me.lv1Modificaciones.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader5
    '
    Me.ColumnHeader5.Text = ""
    Me.ColumnHeader5.Width = 20
    '
    'ColumnHeader6
    '
    Me.ColumnHeader6.Text = "LEGAJO"
    '
    'ColumnHeader7
    '
    Me.ColumnHeader7.Text = "NOMBRE"
    Me.ColumnHeader7.Width = 300
    '
    'ColumnHeader8
    '
    Me.ColumnHeader8.Text = "INGRESO"
    Me.ColumnHeader8.Width = 100
    '
    'TabPage3
    '
    Me.TabPage3.Controls.Add(Me.ToolStrip4)
    Me.TabPage3.Controls.Add(Me.lv1Bajas)
    Me.TabPage3.Location = New System.Drawing.Point(4, 22)
    Me.TabPage3.Name = "TabPage3"
    Me.TabPage3.Size = New System.Drawing.Size(709, 457)
    Me.TabPage3.TabIndex = 2
    Me.TabPage3.Text = "Bajas"
    Me.TabPage3.UseVisualStyleBackColor = True
    '
    'ToolStrip4
    '
    Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GrabarBajasLV1ToolStripButton3})
    Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
    Me.ToolStrip4.Name = "ToolStrip4"
    Me.ToolStrip4.Size = New System.Drawing.Size(709, 25)
    Me.ToolStrip4.TabIndex = 95
    Me.ToolStrip4.Text = "ToolStrip4"
    '
    'GrabarBajasLV1ToolStripButton3
    '
    Me.GrabarBajasLV1ToolStripButton3.Image = My.Resources.Resources.disk_blue
    Me.GrabarBajasLV1ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.GrabarBajasLV1ToolStripButton3.Name = "GrabarBajasLV1ToolStripButton3"
    Me.GrabarBajasLV1ToolStripButton3.Size = New System.Drawing.Size(64, 22)
    Me.GrabarBajasLV1ToolStripButton3.Text = "&Aplicar"
    '
    'lv1Bajas
    '
    Me.lv1Bajas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
    Me.lv1Bajas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
    Me.lv1Bajas.Location = New System.Drawing.Point(6, 28)
    Me.lv1Bajas.Name = "lv1Bajas"
    Me.lv1Bajas.Size = New System.Drawing.Size(696, 423)
    Me.lv1Bajas.TabIndex = 2
    Me.lv1Bajas.UseCompatibleStateImageBehavior = False
    Me.lv1Bajas.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader9
    '
    Me.ColumnHeader9.Text = ""
    Me.ColumnHeader9.Width = 20
    '
    'ColumnHeader10
    '
    Me.ColumnHeader10.Text = "LEGAJO"
    '
    'ColumnHeader11
    '
    Me.ColumnHeader11.Text = "NOMBRE"
    Me.ColumnHeader11.Width = 300
    '
    'ColumnHeader12
    '
    Me.ColumnHeader12.Text = "EGRESO"
    Me.ColumnHeader12.Width = 100
    '
    'StatusStrip1
    '
    Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TareaToolStripStatusLabel1, Me.BarraProgresoToolStripProgressBar1})
    Me.StatusStrip1.Location = New System.Drawing.Point(0, 515)
    Me.StatusStrip1.Name = "StatusStrip1"
    Me.StatusStrip1.Size = New System.Drawing.Size(742, 22)
    Me.StatusStrip1.TabIndex = 95
    Me.StatusStrip1.Text = "StatusStrip1"
    '
    'TareaToolStripStatusLabel1
    '
    Me.TareaToolStripStatusLabel1.Name = "TareaToolStripStatusLabel1"
    Me.TareaToolStripStatusLabel1.Size = New System.Drawing.Size(16, 17)
    Me.TareaToolStripStatusLabel1.Text = "..."
    '
    'BarraProgresoToolStripProgressBar1
    '
    Me.BarraProgresoToolStripProgressBar1.Name = "BarraProgresoToolStripProgressBar1"
    Me.BarraProgresoToolStripProgressBar1.Size = New System.Drawing.Size(300, 16)
    Me.BarraProgresoToolStripProgressBar1.Visible = False
    '
    'frmHerramientasSincronizarCrossChex
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(742, 537)
    Me.Controls.Add(Me.StatusStrip1)
    Me.Controls.Add(Me.TabControl1)
    Me.Controls.Add(Me.ToolStrip1)
    Me.Name = "frmHerramientasSincronizarCrossChex"
    Me.Text = "Sincronizar con CrossChex de ANVIZ"
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    Me.TabControl1.ResumeLayout(False)
    Me.TabPage1.ResumeLayout(False)
    Me.TabPage1.PerformLayout()
    Me.ToolStrip2.ResumeLayout(False)
    Me.ToolStrip2.PerformLayout()
    Me.TabPage2.ResumeLayout(False)
    Me.TabPage2.PerformLayout()
    Me.ToolStrip3.ResumeLayout(False)
    Me.ToolStrip3.PerformLayout()
    Me.TabPage3.ResumeLayout(False)
    Me.TabPage3.PerformLayout()
    Me.ToolStrip4.ResumeLayout(False)
    Me.ToolStrip4.PerformLayout()
    Me.StatusStrip1.ResumeLayout(False)
    Me.StatusStrip1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
  Friend WithEvents SincronizarCrossChexToolStripButton1 As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
  Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
  Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
  Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
  Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
  Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
  Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
  Friend WithEvents lv1Altas As System.Windows.Forms.ListView
  Friend WithEvents lv1Modificaciones As System.Windows.Forms.ListView
  Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
  Friend WithEvents lv1Bajas As System.Windows.Forms.ListView
  Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
  Friend WithEvents GrabarAltasLV1ToolStripButton1 As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
  Friend WithEvents GrabarModifLV1ToolStripButton2 As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
  Friend WithEvents GrabarBajasLV1ToolStripButton3 As System.Windows.Forms.ToolStripButton
  Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
  Friend WithEvents BarraProgresoToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
  Friend WithEvents TareaToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
End Class
