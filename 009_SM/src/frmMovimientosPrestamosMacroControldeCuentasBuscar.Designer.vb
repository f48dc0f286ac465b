<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosPrestamosMacroControldeCuentasBuscar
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
        Me.txtPeriodo1 = New System.Windows.Forms.MaskedTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPrestamo = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtLegajo_pagador2 = New System.Windows.Forms.Label
        Me.txtLegajo_pagador1 = New System.Windows.Forms.TextBox
        Me.txtLegajo_deudor2 = New System.Windows.Forms.Label
        Me.txtLegajo_deudor1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkImpago = New System.Windows.Forms.CheckBox
        Me.chkDescontar = New System.Windows.Forms.CheckBox
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.txtPeriodo2 = New System.Windows.Forms.MaskedTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmdBuscarLegajoDeudor = New System.Windows.Forms.Button
        Me.cmdBuscarLegajoPagador = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtPeriodo1
        '
        Me.txtPeriodo1.Location = New System.Drawing.Point(127, 19)
        Me.txtPeriodo1.Mask = "0000/00"
        Me.txtPeriodo1.Name = "txtPeriodo1"
        Me.txtPeriodo1.Size = New System.Drawing.Size(62, 20)
        Me.txtPeriodo1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Período desde"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(23, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Nº de Prestamo"
        '
        'txtPrestamo
        '
        Me.txtPrestamo.Location = New System.Drawing.Point(127, 84)
        Me.txtPrestamo.MaxLength = 10
        Me.txtPrestamo.Name = "txtPrestamo"
        Me.txtPrestamo.Size = New System.Drawing.Size(112, 20)
        Me.txtPrestamo.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Legajo pagador"
        '
        'txtLegajo_pagador2
        '
        Me.txtLegajo_pagador2.Location = New System.Drawing.Point(237, 152)
        Me.txtLegajo_pagador2.Name = "txtLegajo_pagador2"
        Me.txtLegajo_pagador2.Size = New System.Drawing.Size(358, 20)
        Me.txtLegajo_pagador2.TabIndex = 9
        '
        'txtLegajo_pagador1
        '
        Me.txtLegajo_pagador1.Location = New System.Drawing.Point(128, 153)
        Me.txtLegajo_pagador1.Name = "txtLegajo_pagador1"
        Me.txtLegajo_pagador1.Size = New System.Drawing.Size(84, 20)
        Me.txtLegajo_pagador1.TabIndex = 4
        '
        'txtLegajo_deudor2
        '
        Me.txtLegajo_deudor2.Location = New System.Drawing.Point(268, 129)
        Me.txtLegajo_deudor2.Name = "txtLegajo_deudor2"
        Me.txtLegajo_deudor2.Size = New System.Drawing.Size(327, 18)
        Me.txtLegajo_deudor2.TabIndex = 37
        '
        'txtLegajo_deudor1
        '
        Me.txtLegajo_deudor1.Location = New System.Drawing.Point(128, 127)
        Me.txtLegajo_deudor1.Name = "txtLegajo_deudor1"
        Me.txtLegajo_deudor1.Size = New System.Drawing.Size(83, 20)
        Me.txtLegajo_deudor1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 129)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Legajo deudor"
        '
        'chkImpago
        '
        Me.chkImpago.AutoSize = True
        Me.chkImpago.Checked = True
        Me.chkImpago.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkImpago.Location = New System.Drawing.Point(23, 219)
        Me.chkImpago.Name = "chkImpago"
        Me.chkImpago.Size = New System.Drawing.Size(141, 17)
        Me.chkImpago.TabIndex = 43
        Me.chkImpago.Text = "&No descontar del sueldo"
        Me.chkImpago.UseVisualStyleBackColor = True
        '
        'chkDescontar
        '
        Me.chkDescontar.AutoSize = True
        Me.chkDescontar.Checked = True
        Me.chkDescontar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDescontar.Location = New System.Drawing.Point(23, 196)
        Me.chkDescontar.Name = "chkDescontar"
        Me.chkDescontar.Size = New System.Drawing.Size(126, 17)
        Me.chkDescontar.TabIndex = 42
        Me.chkDescontar.Text = "&Descontar del sueldo"
        Me.chkDescontar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(615, 59)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(107, 28)
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(615, 25)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(107, 28)
        Me.cmdAceptar.TabIndex = 5
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'txtPeriodo2
        '
        Me.txtPeriodo2.Location = New System.Drawing.Point(127, 50)
        Me.txtPeriodo2.Mask = "0000/00"
        Me.txtPeriodo2.Name = "txtPeriodo2"
        Me.txtPeriodo2.Size = New System.Drawing.Size(62, 20)
        Me.txtPeriodo2.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 13)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "Período hasta"
        '
        'cmdBuscarLegajoDeudor
        '
        Me.cmdBuscarLegajoDeudor.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarLegajoDeudor.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarLegajoDeudor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarLegajoDeudor.FlatAppearance.BorderSize = 0
        Me.cmdBuscarLegajoDeudor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarLegajoDeudor.ImageKey = "CP 09.ico"
        Me.cmdBuscarLegajoDeudor.Location = New System.Drawing.Point(217, 127)
        Me.cmdBuscarLegajoDeudor.Name = "cmdBuscarLegajoDeudor"
        Me.cmdBuscarLegajoDeudor.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarLegajoDeudor.TabIndex = 59
        Me.cmdBuscarLegajoDeudor.TabStop = False
        Me.cmdBuscarLegajoDeudor.UseVisualStyleBackColor = False
        '
        'cmdBuscarLegajoPagador
        '
        Me.cmdBuscarLegajoPagador.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarLegajoPagador.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarLegajoPagador.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarLegajoPagador.FlatAppearance.BorderSize = 0
        Me.cmdBuscarLegajoPagador.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarLegajoPagador.ImageKey = "CP 09.ico"
        Me.cmdBuscarLegajoPagador.Location = New System.Drawing.Point(217, 155)
        Me.cmdBuscarLegajoPagador.Name = "cmdBuscarLegajoPagador"
        Me.cmdBuscarLegajoPagador.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarLegajoPagador.TabIndex = 60
        Me.cmdBuscarLegajoPagador.TabStop = False
        Me.cmdBuscarLegajoPagador.UseVisualStyleBackColor = False
        '
        'frmMovimientosPrestamosMacroControldeCuentasBuscar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(734, 275)
        Me.Controls.Add(Me.cmdBuscarLegajoPagador)
        Me.Controls.Add(Me.cmdBuscarLegajoDeudor)
        Me.Controls.Add(Me.txtPeriodo2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.chkImpago)
        Me.Controls.Add(Me.chkDescontar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPrestamo)
        Me.Controls.Add(Me.txtLegajo_deudor2)
        Me.Controls.Add(Me.txtLegajo_deudor1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtLegajo_pagador2)
        Me.Controls.Add(Me.txtLegajo_pagador1)
        Me.Controls.Add(Me.txtPeriodo1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMovimientosPrestamosMacroControldeCuentasBuscar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Buscar descuentos de prestamos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPeriodo1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPrestamo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLegajo_pagador2 As System.Windows.Forms.Label
    Friend WithEvents txtLegajo_pagador1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLegajo_deudor2 As System.Windows.Forms.Label
    Friend WithEvents txtLegajo_deudor1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkImpago As System.Windows.Forms.CheckBox
    Friend WithEvents chkDescontar As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents txtPeriodo2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarLegajoDeudor As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarLegajoPagador As System.Windows.Forms.Button
End Class
