<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPersonalLegajosHistorialCategoriasNuevo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarCategoria = New System.Windows.Forms.Button()
        Me.txtFecha_categoria = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCategoria2 = New System.Windows.Forms.Label()
        Me.txtCategoria1 = New System.Windows.Forms.TextBox()
        Me.txtResolucion_categoria = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdBuscarCategoria)
        Me.GroupBox1.Controls.Add(Me.txtFecha_categoria)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtCategoria2)
        Me.GroupBox1.Controls.Add(Me.txtCategoria1)
        Me.GroupBox1.Controls.Add(Me.txtResolucion_categoria)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(599, 114)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cmdBuscarCategoria
        '
        Me.cmdBuscarCategoria.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCategoria.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarCategoria.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCategoria.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCategoria.ImageKey = "CP 09.ico"
        Me.cmdBuscarCategoria.Location = New System.Drawing.Point(221, 19)
        Me.cmdBuscarCategoria.Name = "cmdBuscarCategoria"
        Me.cmdBuscarCategoria.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCategoria.TabIndex = 58
        Me.cmdBuscarCategoria.TabStop = False
        Me.cmdBuscarCategoria.UseVisualStyleBackColor = False
        '
        'txtFecha_categoria
        '
        Me.txtFecha_categoria.Location = New System.Drawing.Point(133, 71)
        Me.txtFecha_categoria.Mask = "00/00/0000"
        Me.txtFecha_categoria.Name = "txtFecha_categoria"
        Me.txtFecha_categoria.Size = New System.Drawing.Size(82, 20)
        Me.txtFecha_categoria.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "Fecha categoría"
        '
        'txtCategoria2
        '
        Me.txtCategoria2.Location = New System.Drawing.Point(263, 19)
        Me.txtCategoria2.Name = "txtCategoria2"
        Me.txtCategoria2.Size = New System.Drawing.Size(310, 20)
        Me.txtCategoria2.TabIndex = 40
        '
        'txtCategoria1
        '
        Me.txtCategoria1.Location = New System.Drawing.Point(133, 19)
        Me.txtCategoria1.MaxLength = 8
        Me.txtCategoria1.Name = "txtCategoria1"
        Me.txtCategoria1.Size = New System.Drawing.Size(82, 20)
        Me.txtCategoria1.TabIndex = 0
        '
        'txtResolucion_categoria
        '
        Me.txtResolucion_categoria.Location = New System.Drawing.Point(133, 45)
        Me.txtResolucion_categoria.MaxLength = 15
        Me.txtResolucion_categoria.Name = "txtResolucion_categoria"
        Me.txtResolucion_categoria.Size = New System.Drawing.Size(116, 20)
        Me.txtResolucion_categoria.TabIndex = 1
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(13, 48)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(60, 13)
        Me.Label47.TabIndex = 42
        Me.Label47.Text = "Resolución"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(13, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 13)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "Categoría"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(512, 191)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(100, 28)
        Me.cmdCancelar.TabIndex = 4
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(404, 191)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(100, 28)
        Me.cmdGrabar.TabIndex = 3
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'frmPersonalLegajosHistorialCategoriasNuevo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(620, 231)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdGrabar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmPersonalLegajosHistorialCategoriasNuevo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nueva categoría"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtCategoria2 As Label
    Friend WithEvents txtCategoria1 As TextBox
    Friend WithEvents txtResolucion_categoria As TextBox
    Friend WithEvents Label47 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents txtFecha_categoria As MaskedTextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents cmdGrabar As Button
    Friend WithEvents cmdBuscarCategoria As Button
End Class
