Imports SM
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuscarRangosSituacion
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
        Me.GroupBoxArea = New System.Windows.Forms.GroupBox()
        Me.txtDescripcion_hasta = New System.Windows.Forms.Label()
        Me.txtDescripcion_desde = New System.Windows.Forms.Label()
        Me.cmdBuscarHasta = New System.Windows.Forms.Button()
        Me.cmdBuscarDesde = New System.Windows.Forms.Button()
        Me.txtCodigo_hasta = New System.Windows.Forms.TextBox()
        Me.txtCodigo_desde = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.GroupBoxArea.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxArea
        '
        Me.GroupBoxArea.Controls.Add(Me.txtDescripcion_hasta)
        Me.GroupBoxArea.Controls.Add(Me.txtDescripcion_desde)
        Me.GroupBoxArea.Controls.Add(Me.cmdBuscarHasta)
        Me.GroupBoxArea.Controls.Add(Me.cmdBuscarDesde)
        Me.GroupBoxArea.Controls.Add(Me.txtCodigo_hasta)
        Me.GroupBoxArea.Controls.Add(Me.txtCodigo_desde)
        Me.GroupBoxArea.Controls.Add(Me.Label3)
        Me.GroupBoxArea.Controls.Add(Me.Label2)
        Me.GroupBoxArea.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxArea.Name = "GroupBoxArea"
        Me.GroupBoxArea.Size = New System.Drawing.Size(582, 98)
        Me.GroupBoxArea.TabIndex = 0
        Me.GroupBoxArea.TabStop = False
        '
        'txtDescripcion_hasta
        '
        Me.txtDescripcion_hasta.Location = New System.Drawing.Point(189, 56)
        Me.txtDescripcion_hasta.Name = "txtDescripcion_hasta"
        Me.txtDescripcion_hasta.Size = New System.Drawing.Size(359, 20)
        Me.txtDescripcion_hasta.TabIndex = 84
        Me.txtDescripcion_hasta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDescripcion_desde
        '
        Me.txtDescripcion_desde.Location = New System.Drawing.Point(189, 20)
        Me.txtDescripcion_desde.Name = "txtDescripcion_desde"
        Me.txtDescripcion_desde.Size = New System.Drawing.Size(359, 20)
        Me.txtDescripcion_desde.TabIndex = 83
        Me.txtDescripcion_desde.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdBuscarHasta
        '
        Me.cmdBuscarHasta.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarHasta.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarHasta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarHasta.FlatAppearance.BorderSize = 0
        Me.cmdBuscarHasta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarHasta.ImageKey = "CP 09.ico"
        Me.cmdBuscarHasta.Location = New System.Drawing.Point(154, 57)
        Me.cmdBuscarHasta.Name = "cmdBuscarHasta"
        Me.cmdBuscarHasta.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarHasta.TabIndex = 82
        Me.cmdBuscarHasta.TabStop = False
        Me.cmdBuscarHasta.UseVisualStyleBackColor = False
        '
        'cmdBuscarDesde
        '
        Me.cmdBuscarDesde.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarDesde.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarDesde.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarDesde.FlatAppearance.BorderSize = 0
        Me.cmdBuscarDesde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarDesde.ImageKey = "CP 09.ico"
        Me.cmdBuscarDesde.Location = New System.Drawing.Point(154, 20)
        Me.cmdBuscarDesde.Name = "cmdBuscarDesde"
        Me.cmdBuscarDesde.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarDesde.TabIndex = 81
        Me.cmdBuscarDesde.TabStop = False
        Me.cmdBuscarDesde.UseVisualStyleBackColor = False
        '
        'txtCodigo_hasta
        '
        Me.txtCodigo_hasta.Location = New System.Drawing.Point(78, 57)
        Me.txtCodigo_hasta.Name = "txtCodigo_hasta"
        Me.txtCodigo_hasta.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_hasta.TabIndex = 1
        '
        'txtCodigo_desde
        '
        Me.txtCodigo_desde.Location = New System.Drawing.Point(78, 21)
        Me.txtCodigo_desde.Name = "txtCodigo_desde"
        Me.txtCodigo_desde.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_desde.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 78
        Me.Label3.Text = "Hasta"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "Desde"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(495, 121)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(99, 29)
        Me.cmdCancelar.TabIndex = 2
        Me.cmdCancelar.Text = "&Cancelar             "
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(392, 121)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(97, 29)
        Me.cmdAceptar.TabIndex = 1
        Me.cmdAceptar.Text = "&Aceptar               "
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'frmBuscarRangosSituacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(612, 162)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.GroupBoxArea)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmBuscarRangosSituacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Filtrar Situación de Revista"
        Me.GroupBoxArea.ResumeLayout(False)
        Me.GroupBoxArea.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBoxArea As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescripcion_hasta As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion_desde As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarHasta As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarDesde As System.Windows.Forms.Button
    Friend WithEvents txtCodigo_hasta As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo_desde As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
End Class
