<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListadosMovimientosExportarSumarizadoXLSX_AgregarCampos_Opciones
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
        Me.chkMonto = New System.Windows.Forms.CheckBox
        Me.chkImporte = New System.Windows.Forms.CheckBox
        Me.chkPorcentaje = New System.Windows.Forms.CheckBox
        Me.chkPrecio = New System.Windows.Forms.CheckBox
        Me.chkCantidad = New System.Windows.Forms.CheckBox
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.chkRemunerativos = New System.Windows.Forms.CheckBox
        Me.chkDescuentos = New System.Windows.Forms.CheckBox
        Me.chkSAC = New System.Windows.Forms.CheckBox
        Me.chkNoremunerativos = New System.Windows.Forms.CheckBox
        Me.chkRedondeos = New System.Windows.Forms.CheckBox
        Me.chkAsignacionesfamiliares = New System.Windows.Forms.CheckBox
        Me.chkRetenciones = New System.Windows.Forms.CheckBox
        Me.chkContribuciones = New System.Windows.Forms.CheckBox
        Me.chkProvisionSAC = New System.Windows.Forms.CheckBox
        Me.chkOtros = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkNeto = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.cmdTodo = New System.Windows.Forms.Button
        Me.cmdNinguno = New System.Windows.Forms.Button
        Me.chkTipos = New System.Windows.Forms.CheckedListBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkMonto
        '
        Me.chkMonto.AutoSize = True
        Me.chkMonto.Checked = True
        Me.chkMonto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonto.Location = New System.Drawing.Point(19, 23)
        Me.chkMonto.Name = "chkMonto"
        Me.chkMonto.Size = New System.Drawing.Size(56, 17)
        Me.chkMonto.TabIndex = 0
        Me.chkMonto.Text = "Monto"
        Me.chkMonto.UseVisualStyleBackColor = True
        '
        'chkImporte
        '
        Me.chkImporte.AutoSize = True
        Me.chkImporte.Location = New System.Drawing.Point(19, 46)
        Me.chkImporte.Name = "chkImporte"
        Me.chkImporte.Size = New System.Drawing.Size(61, 17)
        Me.chkImporte.TabIndex = 2
        Me.chkImporte.Text = "Importe"
        Me.chkImporte.UseVisualStyleBackColor = True
        '
        'chkPorcentaje
        '
        Me.chkPorcentaje.AutoSize = True
        Me.chkPorcentaje.Location = New System.Drawing.Point(19, 69)
        Me.chkPorcentaje.Name = "chkPorcentaje"
        Me.chkPorcentaje.Size = New System.Drawing.Size(77, 17)
        Me.chkPorcentaje.TabIndex = 4
        Me.chkPorcentaje.Text = "Porcentaje"
        Me.chkPorcentaje.UseVisualStyleBackColor = True
        '
        'chkPrecio
        '
        Me.chkPrecio.AutoSize = True
        Me.chkPrecio.Location = New System.Drawing.Point(19, 92)
        Me.chkPrecio.Name = "chkPrecio"
        Me.chkPrecio.Size = New System.Drawing.Size(56, 17)
        Me.chkPrecio.TabIndex = 6
        Me.chkPrecio.Text = "Precio"
        Me.chkPrecio.UseVisualStyleBackColor = True
        '
        'chkCantidad
        '
        Me.chkCantidad.AutoSize = True
        Me.chkCantidad.Location = New System.Drawing.Point(19, 115)
        Me.chkCantidad.Name = "chkCantidad"
        Me.chkCantidad.Size = New System.Drawing.Size(68, 17)
        Me.chkCantidad.TabIndex = 8
        Me.chkCantidad.Text = "Cantidad"
        Me.chkCantidad.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(327, 411)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(109, 28)
        Me.cmdAceptar.TabIndex = 2
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(442, 411)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(109, 28)
        Me.cmdCancelar.TabIndex = 3
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'chkRemunerativos
        '
        Me.chkRemunerativos.AutoSize = True
        Me.chkRemunerativos.Location = New System.Drawing.Point(14, 26)
        Me.chkRemunerativos.Name = "chkRemunerativos"
        Me.chkRemunerativos.Size = New System.Drawing.Size(97, 17)
        Me.chkRemunerativos.TabIndex = 13
        Me.chkRemunerativos.Text = "Remunerativos"
        Me.chkRemunerativos.UseVisualStyleBackColor = True
        '
        'chkDescuentos
        '
        Me.chkDescuentos.AutoSize = True
        Me.chkDescuentos.Location = New System.Drawing.Point(14, 49)
        Me.chkDescuentos.Name = "chkDescuentos"
        Me.chkDescuentos.Size = New System.Drawing.Size(83, 17)
        Me.chkDescuentos.TabIndex = 14
        Me.chkDescuentos.Text = "Descuentos"
        Me.chkDescuentos.UseVisualStyleBackColor = True
        '
        'chkSAC
        '
        Me.chkSAC.AutoSize = True
        Me.chkSAC.Location = New System.Drawing.Point(14, 72)
        Me.chkSAC.Name = "chkSAC"
        Me.chkSAC.Size = New System.Drawing.Size(47, 17)
        Me.chkSAC.TabIndex = 15
        Me.chkSAC.Text = "SAC"
        Me.chkSAC.UseVisualStyleBackColor = True
        '
        'chkNoremunerativos
        '
        Me.chkNoremunerativos.AutoSize = True
        Me.chkNoremunerativos.Location = New System.Drawing.Point(14, 95)
        Me.chkNoremunerativos.Name = "chkNoremunerativos"
        Me.chkNoremunerativos.Size = New System.Drawing.Size(109, 17)
        Me.chkNoremunerativos.TabIndex = 16
        Me.chkNoremunerativos.Text = "No remunerativos"
        Me.chkNoremunerativos.UseVisualStyleBackColor = True
        '
        'chkRedondeos
        '
        Me.chkRedondeos.AutoSize = True
        Me.chkRedondeos.Location = New System.Drawing.Point(163, 26)
        Me.chkRedondeos.Name = "chkRedondeos"
        Me.chkRedondeos.Size = New System.Drawing.Size(81, 17)
        Me.chkRedondeos.TabIndex = 17
        Me.chkRedondeos.Text = "Redondeos"
        Me.chkRedondeos.UseVisualStyleBackColor = True
        '
        'chkAsignacionesfamiliares
        '
        Me.chkAsignacionesfamiliares.AutoSize = True
        Me.chkAsignacionesfamiliares.Location = New System.Drawing.Point(163, 49)
        Me.chkAsignacionesfamiliares.Name = "chkAsignacionesfamiliares"
        Me.chkAsignacionesfamiliares.Size = New System.Drawing.Size(135, 17)
        Me.chkAsignacionesfamiliares.TabIndex = 18
        Me.chkAsignacionesfamiliares.Text = "Asignaciones familiares"
        Me.chkAsignacionesfamiliares.UseVisualStyleBackColor = True
        '
        'chkRetenciones
        '
        Me.chkRetenciones.AutoSize = True
        Me.chkRetenciones.Location = New System.Drawing.Point(164, 72)
        Me.chkRetenciones.Name = "chkRetenciones"
        Me.chkRetenciones.Size = New System.Drawing.Size(86, 17)
        Me.chkRetenciones.TabIndex = 21
        Me.chkRetenciones.Text = "Retenciones"
        Me.chkRetenciones.UseVisualStyleBackColor = True
        '
        'chkContribuciones
        '
        Me.chkContribuciones.AutoSize = True
        Me.chkContribuciones.Location = New System.Drawing.Point(164, 95)
        Me.chkContribuciones.Name = "chkContribuciones"
        Me.chkContribuciones.Size = New System.Drawing.Size(96, 17)
        Me.chkContribuciones.TabIndex = 22
        Me.chkContribuciones.Text = "Contribuciones"
        Me.chkContribuciones.UseVisualStyleBackColor = True
        '
        'chkProvisionSAC
        '
        Me.chkProvisionSAC.AutoSize = True
        Me.chkProvisionSAC.Location = New System.Drawing.Point(349, 26)
        Me.chkProvisionSAC.Name = "chkProvisionSAC"
        Me.chkProvisionSAC.Size = New System.Drawing.Size(93, 17)
        Me.chkProvisionSAC.TabIndex = 23
        Me.chkProvisionSAC.Text = "Provisión SAC"
        Me.chkProvisionSAC.UseVisualStyleBackColor = True
        '
        'chkOtros
        '
        Me.chkOtros.AutoSize = True
        Me.chkOtros.Location = New System.Drawing.Point(349, 49)
        Me.chkOtros.Name = "chkOtros"
        Me.chkOtros.Size = New System.Drawing.Size(51, 17)
        Me.chkOtros.TabIndex = 24
        Me.chkOtros.Text = "Otros"
        Me.chkOtros.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkMonto)
        Me.GroupBox1.Controls.Add(Me.chkImporte)
        Me.GroupBox1.Controls.Add(Me.chkPorcentaje)
        Me.GroupBox1.Controls.Add(Me.chkPrecio)
        Me.GroupBox1.Controls.Add(Me.chkCantidad)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 229)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(539, 146)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkNeto)
        Me.GroupBox2.Controls.Add(Me.chkAsignacionesfamiliares)
        Me.GroupBox2.Controls.Add(Me.chkRemunerativos)
        Me.GroupBox2.Controls.Add(Me.chkOtros)
        Me.GroupBox2.Controls.Add(Me.chkDescuentos)
        Me.GroupBox2.Controls.Add(Me.chkProvisionSAC)
        Me.GroupBox2.Controls.Add(Me.chkSAC)
        Me.GroupBox2.Controls.Add(Me.chkContribuciones)
        Me.GroupBox2.Controls.Add(Me.chkNoremunerativos)
        Me.GroupBox2.Controls.Add(Me.chkRetenciones)
        Me.GroupBox2.Controls.Add(Me.chkRedondeos)
        Me.GroupBox2.Location = New System.Drawing.Point(20, 487)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(518, 127)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'chkNeto
        '
        Me.chkNeto.AutoSize = True
        Me.chkNeto.Location = New System.Drawing.Point(349, 72)
        Me.chkNeto.Name = "chkNeto"
        Me.chkNeto.Size = New System.Drawing.Size(49, 17)
        Me.chkNeto.TabIndex = 25
        Me.chkNeto.Text = "Neto"
        Me.chkNeto.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkTipos)
        Me.GroupBox3.Controls.Add(Me.cmdNinguno)
        Me.GroupBox3.Controls.Add(Me.cmdTodo)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(539, 211)
        Me.GroupBox3.TabIndex = 16
        Me.GroupBox3.TabStop = False
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(567, 451)
        Me.ShapeContainer1.TabIndex = 12
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.Color.Gray
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 15
        Me.LineShape1.X2 = 550
        Me.LineShape1.Y1 = 403
        Me.LineShape1.Y2 = 403
        '
        'cmdTodo
        '
        Me.cmdTodo.Location = New System.Drawing.Point(421, 19)
        Me.cmdTodo.Name = "cmdTodo"
        Me.cmdTodo.Size = New System.Drawing.Size(109, 23)
        Me.cmdTodo.TabIndex = 14
        Me.cmdTodo.Text = "&Todo"
        Me.cmdTodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdTodo.UseVisualStyleBackColor = True
        '
        'cmdNinguno
        '
        Me.cmdNinguno.Location = New System.Drawing.Point(421, 48)
        Me.cmdNinguno.Name = "cmdNinguno"
        Me.cmdNinguno.Size = New System.Drawing.Size(109, 23)
        Me.cmdNinguno.TabIndex = 15
        Me.cmdNinguno.Text = "&Ninguno"
        Me.cmdNinguno.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNinguno.UseVisualStyleBackColor = True
        '
        'chkTipos
        '
        Me.chkTipos.CheckOnClick = True
        Me.chkTipos.FormattingEnabled = True
        Me.chkTipos.Items.AddRange(New Object() {"1 - REMUNERATIVOS", "2 - DESCUENTOS", "3 - SAC", "4 - NO REMUNERATIVOS", "5 - REDONDEO", "6 - ASIGNACIONES FAMILIARES", "7 - RETENCIONES", "8 - CONTRIBUCIONES", "9 - PROVISION SAC", "10 - NETO", "11 - OTROS"})
        Me.chkTipos.Location = New System.Drawing.Point(15, 19)
        Me.chkTipos.Name = "chkTipos"
        Me.chkTipos.Size = New System.Drawing.Size(400, 184)
        Me.chkTipos.TabIndex = 0
        '
        'frmListadosMovimientosExportarXLSX_AgregarCampos_Opciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(567, 451)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmListadosMovimientosExportarXLSX_AgregarCampos_Opciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Opciones de campo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkMonto As System.Windows.Forms.CheckBox
    Friend WithEvents chkImporte As System.Windows.Forms.CheckBox
    Friend WithEvents chkPorcentaje As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrecio As System.Windows.Forms.CheckBox
    Friend WithEvents chkCantidad As System.Windows.Forms.CheckBox
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents chkRemunerativos As System.Windows.Forms.CheckBox
    Friend WithEvents chkDescuentos As System.Windows.Forms.CheckBox
    Friend WithEvents chkSAC As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoremunerativos As System.Windows.Forms.CheckBox
    Friend WithEvents chkRedondeos As System.Windows.Forms.CheckBox
    Friend WithEvents chkAsignacionesfamiliares As System.Windows.Forms.CheckBox
    Friend WithEvents chkRetenciones As System.Windows.Forms.CheckBox
    Friend WithEvents chkContribuciones As System.Windows.Forms.CheckBox
    Friend WithEvents chkProvisionSAC As System.Windows.Forms.CheckBox
    Friend WithEvents chkOtros As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkNeto As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents chkTipos As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdNinguno As System.Windows.Forms.Button
    Friend WithEvents cmdTodo As System.Windows.Forms.Button
End Class
