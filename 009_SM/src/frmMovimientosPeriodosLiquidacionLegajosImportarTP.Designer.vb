<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosPeriodosLiquidacionLegajosImportarTP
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optHorasSimples = New System.Windows.Forms.RadioButton()
        Me.optHoras50 = New System.Windows.Forms.RadioButton()
        Me.optHoras100 = New System.Windows.Forms.RadioButton()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optHoras100)
        Me.GroupBox1.Controls.Add(Me.optHoras50)
        Me.GroupBox1.Controls.Add(Me.optHorasSimples)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(350, 105)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "Horas a importar"
        Me.GroupBox1.TabStop = False
        '
        'optHorasSimples
        '
        Me.optHorasSimples.Location = New System.Drawing.Point(12, 24)
        Me.optHorasSimples.Name = "optHorasSimples"
        Me.optHorasSimples.Size = New System.Drawing.Size(300, 17)
        Me.optHorasSimples.TabIndex = 0
        Me.optHorasSimples.AutoSize = True
        Me.optHorasSimples.Checked = True
        Me.optHorasSimples.Text = "Horas simples"
        Me.optHorasSimples.UseVisualStyleBackColor = True
        '
        'optHoras50
        '
        Me.optHoras50.Location = New System.Drawing.Point(12, 49)
        Me.optHoras50.Name = "optHoras50"
        Me.optHoras50.Size = New System.Drawing.Size(300, 17)
        Me.optHoras50.TabIndex = 1
        Me.optHoras50.AutoSize = True
        Me.optHoras50.Text = "Horas al 50%"
        Me.optHoras50.UseVisualStyleBackColor = True
        '
        'optHoras100
        '
        Me.optHoras100.Location = New System.Drawing.Point(12, 74)
        Me.optHoras100.Name = "optHoras100"
        Me.optHoras100.Size = New System.Drawing.Size(300, 17)
        Me.optHoras100.TabIndex = 2
        Me.optHoras100.AutoSize = True
        Me.optHoras100.Text = "Horas al 100%"
        Me.optHoras100.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(158, 129)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(99, 28)
        Me.cmdAceptar.TabIndex = 50
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(263, 129)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(99, 28)
        Me.cmdCancelar.TabIndex = 51
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'frmMovimientosPeriodosLiquidacionLegajosImportarTP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 169)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.GroupBox1)
        Me.AcceptButton = Me.cmdAceptar
        Me.CancelButton = Me.cmdCancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmMovimientosPeriodosLiquidacionLegajosImportarTP"
        Me.Text = "Importar desde el reloj"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optHorasSimples As System.Windows.Forms.RadioButton
    Friend WithEvents optHoras50 As System.Windows.Forms.RadioButton
    Friend WithEvents optHoras100 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
End Class
