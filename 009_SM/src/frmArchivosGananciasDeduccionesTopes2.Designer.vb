<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArchivosGananciasDeduccionesTopes2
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
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.txtPersonal_domestico = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtIntereses_hipotecarios = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtGastos_sepelio = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSeguro_vida = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDonaciones = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCuotas_medicas = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(52, 180)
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
        Me.cmdCancelar.Location = New System.Drawing.Point(161, 180)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(103, 28)
        Me.cmdCancelar.TabIndex = 9
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'txtPersonal_domestico
        '
        Me.txtPersonal_domestico.Location = New System.Drawing.Point(164, 136)
        Me.txtPersonal_domestico.Name = "txtPersonal_domestico"
        Me.txtPersonal_domestico.Size = New System.Drawing.Size(100, 20)
        Me.txtPersonal_domestico.TabIndex = 19
        Me.txtPersonal_domestico.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 139)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Personal doméstico"
        '
        'txtIntereses_hipotecarios
        '
        Me.txtIntereses_hipotecarios.Location = New System.Drawing.Point(164, 110)
        Me.txtIntereses_hipotecarios.Name = "txtIntereses_hipotecarios"
        Me.txtIntereses_hipotecarios.Size = New System.Drawing.Size(100, 20)
        Me.txtIntereses_hipotecarios.TabIndex = 18
        Me.txtIntereses_hipotecarios.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Intereses hipotecarios"
        '
        'txtGastos_sepelio
        '
        Me.txtGastos_sepelio.Location = New System.Drawing.Point(164, 84)
        Me.txtGastos_sepelio.Name = "txtGastos_sepelio"
        Me.txtGastos_sepelio.Size = New System.Drawing.Size(100, 20)
        Me.txtGastos_sepelio.TabIndex = 16
        Me.txtGastos_sepelio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Gastos de sepelio"
        '
        'txtSeguro_vida
        '
        Me.txtSeguro_vida.Location = New System.Drawing.Point(164, 58)
        Me.txtSeguro_vida.Name = "txtSeguro_vida"
        Me.txtSeguro_vida.Size = New System.Drawing.Size(100, 20)
        Me.txtSeguro_vida.TabIndex = 14
        Me.txtSeguro_vida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Seguro de Vida"
        '
        'txtDonaciones
        '
        Me.txtDonaciones.Location = New System.Drawing.Point(164, 32)
        Me.txtDonaciones.Name = "txtDonaciones"
        Me.txtDonaciones.Size = New System.Drawing.Size(100, 20)
        Me.txtDonaciones.TabIndex = 13
        Me.txtDonaciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Donaciones (%)"
        '
        'txtCuotas_medicas
        '
        Me.txtCuotas_medicas.Location = New System.Drawing.Point(164, 6)
        Me.txtCuotas_medicas.Name = "txtCuotas_medicas"
        Me.txtCuotas_medicas.Size = New System.Drawing.Size(100, 20)
        Me.txtCuotas_medicas.TabIndex = 11
        Me.txtCuotas_medicas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Cobertura médica (%)"
        '
        'frmArchivosGananciasDeduccionesTopes2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(290, 238)
        Me.Controls.Add(Me.txtPersonal_domestico)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtIntereses_hipotecarios)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtGastos_sepelio)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtSeguro_vida)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDonaciones)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCuotas_medicas)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdGrabar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmArchivosGananciasDeduccionesTopes2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Deducciónes generales topes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents txtPersonal_domestico As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtIntereses_hipotecarios As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtGastos_sepelio As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSeguro_vida As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDonaciones As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCuotas_medicas As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
