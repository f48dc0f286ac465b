<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosF1357A_Pendientes1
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
        Me.optLegajo = New System.Windows.Forms.RadioButton()
        Me.optConConceptos = New System.Windows.Forms.RadioButton()
        Me.optSinImpuesto = New System.Windows.Forms.RadioButton()
        Me.optTodos = New System.Windows.Forms.RadioButton()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optTodos)
        Me.GroupBox1.Controls.Add(Me.optSinImpuesto)
        Me.GroupBox1.Controls.Add(Me.optConConceptos)
        Me.GroupBox1.Controls.Add(Me.optLegajo)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(450, 130)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "Legajos a liquidar"
        Me.GroupBox1.TabStop = False
        '
        'optLegajo
        '
        Me.optLegajo.Location = New System.Drawing.Point(12, 24)
        Me.optLegajo.Name = "optLegajo"
        Me.optLegajo.Size = New System.Drawing.Size(420, 17)
        Me.optLegajo.TabIndex = 0
        Me.optLegajo.AutoSize = True
        Me.optLegajo.Checked = True
        Me.optLegajo.Text = "Para un legajo"
        Me.optLegajo.UseVisualStyleBackColor = True
        '
        'optConConceptos
        '
        Me.optConConceptos.Location = New System.Drawing.Point(12, 49)
        Me.optConConceptos.Name = "optConConceptos"
        Me.optConConceptos.Size = New System.Drawing.Size(420, 17)
        Me.optConConceptos.TabIndex = 1
        Me.optConConceptos.AutoSize = True
        Me.optConConceptos.Text = "Legajos activos con conceptos de ganancias en el ejercicio"
        Me.optConConceptos.UseVisualStyleBackColor = True
        '
        'optSinImpuesto
        '
        Me.optSinImpuesto.Location = New System.Drawing.Point(12, 74)
        Me.optSinImpuesto.Name = "optSinImpuesto"
        Me.optSinImpuesto.Size = New System.Drawing.Size(420, 17)
        Me.optSinImpuesto.TabIndex = 2
        Me.optSinImpuesto.AutoSize = True
        Me.optSinImpuesto.Text = "Legajos activos que no tengan generado el impuesto"
        Me.optSinImpuesto.UseVisualStyleBackColor = True
        '
        'optTodos
        '
        Me.optTodos.Location = New System.Drawing.Point(12, 99)
        Me.optTodos.Name = "optTodos"
        Me.optTodos.Size = New System.Drawing.Size(420, 17)
        Me.optTodos.TabIndex = 3
        Me.optTodos.AutoSize = True
        Me.optTodos.Text = "Todos los legajos con remuneración bruta mayor o igual a 1.500.000"
        Me.optTodos.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(258, 154)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(99, 28)
        Me.cmdAceptar.TabIndex = 50
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(363, 154)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(99, 28)
        Me.cmdCancelar.TabIndex = 51
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'frmMovimientosF1357A_Pendientes1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 194)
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
        Me.Name = "frmMovimientosF1357A_Pendientes1"
        Me.Text = "F1357 Anual - Legajos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optLegajo As System.Windows.Forms.RadioButton
    Friend WithEvents optConConceptos As System.Windows.Forms.RadioButton
    Friend WithEvents optSinImpuesto As System.Windows.Forms.RadioButton
    Friend WithEvents optTodos As System.Windows.Forms.RadioButton
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
End Class
