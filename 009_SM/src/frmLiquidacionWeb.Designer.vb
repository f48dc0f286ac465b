<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLiquidacionWeb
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.HomeToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.AtrasToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.UrlToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Navegador = New Microsoft.Web.WebView2.WinForms.WebView2()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.Navegador, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HomeToolStripButton2, Me.ToolStripSeparator3, Me.RefreshToolStripButton3, Me.ToolStripSeparator4, Me.AtrasToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton1, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1530, 82)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'HomeToolStripButton2
        '
        Me.HomeToolStripButton2.AutoSize = False
        Me.HomeToolStripButton2.Image = My.Resources.Resources.home
        Me.HomeToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HomeToolStripButton2.Name = "HomeToolStripButton2"
        Me.HomeToolStripButton2.Size = New System.Drawing.Size(100, 44)
        Me.HomeToolStripButton2.Text = "&Inicio"
        Me.HomeToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 82)
        '
        'RefreshToolStripButton3
        '
        Me.RefreshToolStripButton3.AutoSize = False
        Me.RefreshToolStripButton3.Image = My.Resources.Resources.Actualizar
        Me.RefreshToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshToolStripButton3.Name = "RefreshToolStripButton3"
        Me.RefreshToolStripButton3.Size = New System.Drawing.Size(100, 44)
        Me.RefreshToolStripButton3.Text = "&Refresh"
        Me.RefreshToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 82)
        '
        'AtrasToolStripButton1
        '
        Me.AtrasToolStripButton1.AutoSize = False
        Me.AtrasToolStripButton1.Image = My.Resources.Resources.arrow_left_blue
        Me.AtrasToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AtrasToolStripButton1.Name = "AtrasToolStripButton1"
        Me.AtrasToolStripButton1.Size = New System.Drawing.Size(100, 44)
        Me.AtrasToolStripButton1.Text = "&Atras"
        Me.AtrasToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 82)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.Image = My.Resources.Resources.arrow_right_blue1
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(100, 44)
        Me.ToolStripButton1.Text = "&Adelante"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 82)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UrlToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 672)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1530, 25)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'UrlToolStripStatusLabel1
        '
        Me.UrlToolStripStatusLabel1.Name = "UrlToolStripStatusLabel1"
        Me.UrlToolStripStatusLabel1.Size = New System.Drawing.Size(35, 20)
        Me.UrlToolStripStatusLabel1.Text = "Link"
        '
        'Navegador
        '
        Me.Navegador.AllowExternalDrop = True
        Me.Navegador.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Navegador.CreationProperties = Nothing
        Me.Navegador.DefaultBackgroundColor = System.Drawing.Color.White
        Me.Navegador.Location = New System.Drawing.Point(0, 85)
        Me.Navegador.Name = "Navegador"
        Me.Navegador.Size = New System.Drawing.Size(1530, 584)
        Me.Navegador.TabIndex = 3
        Me.Navegador.ZoomFactor = 1.0R
        '
        'frmLiquidacionWeb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1530, 697)
        Me.Controls.Add(Me.Navegador)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmLiquidacionWeb"
        Me.Text = "Web de liquidación"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.Navegador,System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents AtrasToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents HomeToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents UrlToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RefreshToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Navegador As Microsoft.Web.WebView2.WinForms.WebView2
End Class
