Imports SM
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosPrestamosMacroControldeCuentasResumir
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
        Me.txtTotal_importe_impago = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTotal_importe_descontado = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCantidad_registros_impago = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCantidad_registros_descontado = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdCerrar = New System.Windows.Forms.Button()
        Me.txtCantidad_registros = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotal_importe = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTotal_importe_impago
        '
        Me.txtTotal_importe_impago.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_importe_impago.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_importe_impago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_importe_impago.ForeColor = System.Drawing.Color.White
        Me.txtTotal_importe_impago.Location = New System.Drawing.Point(180, 38)
        Me.txtTotal_importe_impago.Name = "txtTotal_importe_impago"
        Me.txtTotal_importe_impago.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_importe_impago.TabIndex = 58
        Me.txtTotal_importe_impago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(17, 38)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(157, 26)
        Me.Label10.TabIndex = 59
        Me.Label10.Text = "MONTO IMPAGO"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTotal_importe_descontado
        '
        Me.txtTotal_importe_descontado.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_importe_descontado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_importe_descontado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_importe_descontado.ForeColor = System.Drawing.Color.White
        Me.txtTotal_importe_descontado.Location = New System.Drawing.Point(180, 12)
        Me.txtTotal_importe_descontado.Name = "txtTotal_importe_descontado"
        Me.txtTotal_importe_descontado.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_importe_descontado.TabIndex = 56
        Me.txtTotal_importe_descontado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(17, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(157, 26)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "MONTO DESCONTADO"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCantidad_registros_impago
        '
        Me.txtCantidad_registros_impago.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtCantidad_registros_impago.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCantidad_registros_impago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad_registros_impago.ForeColor = System.Drawing.Color.White
        Me.txtCantidad_registros_impago.Location = New System.Drawing.Point(178, 37)
        Me.txtCantidad_registros_impago.Name = "txtCantidad_registros_impago"
        Me.txtCantidad_registros_impago.Size = New System.Drawing.Size(105, 26)
        Me.txtCantidad_registros_impago.TabIndex = 62
        Me.txtCantidad_registros_impago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(15, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(157, 26)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "CANTIDAD IMPAGOS"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCantidad_registros_descontado
        '
        Me.txtCantidad_registros_descontado.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtCantidad_registros_descontado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCantidad_registros_descontado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad_registros_descontado.ForeColor = System.Drawing.Color.White
        Me.txtCantidad_registros_descontado.Location = New System.Drawing.Point(178, 11)
        Me.txtCantidad_registros_descontado.Name = "txtCantidad_registros_descontado"
        Me.txtCantidad_registros_descontado.Size = New System.Drawing.Size(105, 26)
        Me.txtCantidad_registros_descontado.TabIndex = 60
        Me.txtCantidad_registros_descontado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(15, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(157, 26)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "CANTIDAD DESCONTADOS"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCerrar
        '
        Me.cmdCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCerrar.Location = New System.Drawing.Point(391, 12)
        Me.cmdCerrar.Name = "cmdCerrar"
        Me.cmdCerrar.Size = New System.Drawing.Size(100, 28)
        Me.cmdCerrar.TabIndex = 64
        Me.cmdCerrar.Text = "&Cerrar"
        Me.cmdCerrar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCerrar.UseVisualStyleBackColor = True
        '
        'txtCantidad_registros
        '
        Me.txtCantidad_registros.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtCantidad_registros.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCantidad_registros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad_registros.ForeColor = System.Drawing.Color.White
        Me.txtCantidad_registros.Location = New System.Drawing.Point(178, 85)
        Me.txtCantidad_registros.Name = "txtCantidad_registros"
        Me.txtCantidad_registros.Size = New System.Drawing.Size(105, 26)
        Me.txtCantidad_registros.TabIndex = 65
        Me.txtCantidad_registros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(15, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(157, 26)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "TOTAL REGISTROS"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTotal_importe
        '
        Me.txtTotal_importe.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_importe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_importe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_importe.ForeColor = System.Drawing.Color.White
        Me.txtTotal_importe.Location = New System.Drawing.Point(180, 79)
        Me.txtTotal_importe.Name = "txtTotal_importe"
        Me.txtTotal_importe.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_importe.TabIndex = 67
        Me.txtTotal_importe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(17, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(157, 26)
        Me.Label6.TabIndex = 68
        Me.Label6.Text = "TOTAL MONTO"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtCantidad_registros_descontado)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtCantidad_registros)
        Me.Panel1.Controls.Add(Me.txtCantidad_registros_impago)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(307, 121)
        Me.Panel1.TabIndex = 69
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txtTotal_importe_descontado)
        Me.Panel2.Controls.Add(Me.txtTotal_importe)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txtTotal_importe_impago)
        Me.Panel2.Location = New System.Drawing.Point(12, 156)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(307, 120)
        Me.Panel2.TabIndex = 70
        '
        'frmMovimientosPrestamosMacroControldeCuentasResumir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCerrar
        Me.ClientSize = New System.Drawing.Size(503, 296)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdCerrar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMovimientosPrestamosMacroControldeCuentasResumir"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Resúmen"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtTotal_importe_impago As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txtTotal_importe_descontado As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txtCantidad_registros_impago As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtCantidad_registros_descontado As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents cmdCerrar As Button
    Friend WithEvents txtCantidad_registros As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtTotal_importe As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
End Class
