<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArchivosGananciasDeduccionesPersonales2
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
        Me.txtEspecial = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFamiliar = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtHijo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtConyuge = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMinimo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtEspecial
        '
        Me.txtEspecial.Location = New System.Drawing.Point(165, 123)
        Me.txtEspecial.Name = "txtEspecial"
        Me.txtEspecial.Size = New System.Drawing.Size(100, 20)
        Me.txtEspecial.TabIndex = 4
        Me.txtEspecial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 126)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Deducción especial"
        '
        'txtFamiliar
        '
        Me.txtFamiliar.Location = New System.Drawing.Point(165, 97)
        Me.txtFamiliar.Name = "txtFamiliar"
        Me.txtFamiliar.Size = New System.Drawing.Size(100, 20)
        Me.txtFamiliar.TabIndex = 3
        Me.txtFamiliar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Familiar a cargo"
        '
        'txtHijo
        '
        Me.txtHijo.Location = New System.Drawing.Point(165, 71)
        Me.txtHijo.Name = "txtHijo"
        Me.txtHijo.Size = New System.Drawing.Size(100, 20)
        Me.txtHijo.TabIndex = 2
        Me.txtHijo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Hijo"
        '
        'txtConyuge
        '
        Me.txtConyuge.Location = New System.Drawing.Point(165, 45)
        Me.txtConyuge.Name = "txtConyuge"
        Me.txtConyuge.Size = New System.Drawing.Size(100, 20)
        Me.txtConyuge.TabIndex = 1
        Me.txtConyuge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Cónyuge"
        '
        'txtMinimo
        '
        Me.txtMinimo.Location = New System.Drawing.Point(165, 19)
        Me.txtMinimo.Name = "txtMinimo"
        Me.txtMinimo.Size = New System.Drawing.Size(100, 20)
        Me.txtMinimo.TabIndex = 0
        Me.txtMinimo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Mínimo no imponible"
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(56, 174)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(103, 28)
        Me.cmdGrabar.TabIndex = 5
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(165, 174)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(103, 28)
        Me.cmdCancelar.TabIndex = 9
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'frmArchivosGananciasDeduccionesPersonales2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(299, 230)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.txtEspecial)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdGrabar)
        Me.Controls.Add(Me.txtFamiliar)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtMinimo)
        Me.Controls.Add(Me.txtHijo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtConyuge)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmArchivosGananciasDeduccionesPersonales2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Deducciónes personales"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtEspecial As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtFamiliar As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtHijo As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtConyuge As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtMinimo As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmdGrabar As Button
    Friend WithEvents cmdCancelar As Button
End Class
