Imports SM
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosPrestamosMacroNuevoRenglon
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPrestamo = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtDescontar = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtComentarios = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarLegajoPagador = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLegajo_pagador2 = New System.Windows.Forms.Label()
        Me.txtLegajo_pagador1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtLegajo_deudor1 = New System.Windows.Forms.Label()
        Me.x = New System.Windows.Forms.Label()
        Me.txtLegajo_deudor2 = New System.Windows.Forms.Label()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtPrestamo)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(530, 50)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nº de Prestamo"
        '
        'txtPrestamo
        '
        Me.txtPrestamo.Location = New System.Drawing.Point(118, 19)
        Me.txtPrestamo.MaxLength = 10
        Me.txtPrestamo.Name = "txtPrestamo"
        Me.txtPrestamo.Size = New System.Drawing.Size(100, 20)
        Me.txtPrestamo.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtImporte)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox4.Location = New System.Drawing.Point(12, 184)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(530, 50)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(12, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Importe"
        '
        'txtImporte
        '
        Me.txtImporte.Location = New System.Drawing.Point(118, 19)
        Me.txtImporte.MaxLength = 10
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(100, 20)
        Me.txtImporte.TabIndex = 0
        Me.txtImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(431, 423)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(110, 28)
        Me.cmdCancelar.TabIndex = 7
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(316, 423)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(110, 28)
        Me.cmdGrabar.TabIndex = 6
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtDescontar)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 244)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(530, 47)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        '
        'txtDescontar
        '
        Me.txtDescontar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtDescontar.DropDownWidth = 400
        Me.txtDescontar.FormattingEnabled = True
        Me.txtDescontar.Items.AddRange(New Object() {"", "1 - Descontar", "2 - No descontar"})
        Me.txtDescontar.Location = New System.Drawing.Point(118, 15)
        Me.txtDescontar.Name = "txtDescontar"
        Me.txtDescontar.Size = New System.Drawing.Size(406, 21)
        Me.txtDescontar.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Descontar"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtComentarios)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Location = New System.Drawing.Point(13, 304)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(530, 47)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        '
        'txtComentarios
        '
        Me.txtComentarios.Location = New System.Drawing.Point(117, 16)
        Me.txtComentarios.MaxLength = 255
        Me.txtComentarios.Name = "txtComentarios"
        Me.txtComentarios.Size = New System.Drawing.Size(406, 20)
        Me.txtComentarios.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Comentarios"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdBuscarLegajoPagador)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtLegajo_pagador2)
        Me.GroupBox2.Controls.Add(Me.txtLegajo_pagador1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 126)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(529, 52)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'cmdBuscarLegajoPagador
        '
        Me.cmdBuscarLegajoPagador.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarLegajoPagador.BackgroundImage = Global.SM.My.Resources.Resources.Buscar
        Me.cmdBuscarLegajoPagador.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarLegajoPagador.FlatAppearance.BorderSize = 0
        Me.cmdBuscarLegajoPagador.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarLegajoPagador.ImageKey = "CP 09.ico"
        Me.cmdBuscarLegajoPagador.Location = New System.Drawing.Point(197, 23)
        Me.cmdBuscarLegajoPagador.Name = "cmdBuscarLegajoPagador"
        Me.cmdBuscarLegajoPagador.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarLegajoPagador.TabIndex = 59
        Me.cmdBuscarLegajoPagador.TabStop = False
        Me.cmdBuscarLegajoPagador.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Legajo pagador"
        '
        'txtLegajo_pagador2
        '
        Me.txtLegajo_pagador2.Location = New System.Drawing.Point(226, 21)
        Me.txtLegajo_pagador2.Name = "txtLegajo_pagador2"
        Me.txtLegajo_pagador2.Size = New System.Drawing.Size(297, 20)
        Me.txtLegajo_pagador2.TabIndex = 4
        '
        'txtLegajo_pagador1
        '
        Me.txtLegajo_pagador1.Location = New System.Drawing.Point(117, 22)
        Me.txtLegajo_pagador1.Name = "txtLegajo_pagador1"
        Me.txtLegajo_pagador1.Size = New System.Drawing.Size(76, 20)
        Me.txtLegajo_pagador1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtLegajo_deudor1)
        Me.GroupBox1.Controls.Add(Me.x)
        Me.GroupBox1.Controls.Add(Me.txtLegajo_deudor2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 68)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(529, 52)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'txtLegajo_deudor1
        '
        Me.txtLegajo_deudor1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtLegajo_deudor1.Location = New System.Drawing.Point(118, 20)
        Me.txtLegajo_deudor1.Name = "txtLegajo_deudor1"
        Me.txtLegajo_deudor1.Size = New System.Drawing.Size(88, 20)
        Me.txtLegajo_deudor1.TabIndex = 12
        '
        'x
        '
        Me.x.AutoSize = True
        Me.x.Location = New System.Drawing.Point(11, 23)
        Me.x.Name = "x"
        Me.x.Size = New System.Drawing.Size(75, 13)
        Me.x.TabIndex = 6
        Me.x.Text = "Legajo deudor"
        '
        'txtLegajo_deudor2
        '
        Me.txtLegajo_deudor2.Location = New System.Drawing.Point(226, 21)
        Me.txtLegajo_deudor2.Name = "txtLegajo_deudor2"
        Me.txtLegajo_deudor2.Size = New System.Drawing.Size(297, 20)
        Me.txtLegajo_deudor2.TabIndex = 4
        '
        'frmMovimientosPrestamosMacroNuevoRenglon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(566, 468)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdGrabar)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMovimientosPrestamosMacroNuevoRenglon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nuevo descuento"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPrestamo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDescontar As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtComentarios As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLegajo_pagador2 As System.Windows.Forms.Label
    Friend WithEvents txtLegajo_pagador1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents x As System.Windows.Forms.Label
    Friend WithEvents txtLegajo_deudor2 As System.Windows.Forms.Label
    Friend WithEvents txtLegajo_deudor1 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarLegajoPagador As System.Windows.Forms.Button
End Class
