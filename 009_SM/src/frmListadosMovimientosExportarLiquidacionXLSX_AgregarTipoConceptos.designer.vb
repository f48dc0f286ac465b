<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListadosMovimientosExportarLiquidacionXLSX_AgregarTipoConceptos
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkTotalizaCantidad = New System.Windows.Forms.CheckBox()
        Me.chkTotalizaPrecio = New System.Windows.Forms.CheckBox()
        Me.chkTotalizaPorcentaje = New System.Windows.Forms.CheckBox()
        Me.chkTotalizaImporte = New System.Windows.Forms.CheckBox()
        Me.chkTotalizaMonto = New System.Windows.Forms.CheckBox()
        Me.chkMonto = New System.Windows.Forms.CheckBox()
        Me.chkImporte = New System.Windows.Forms.CheckBox()
        Me.chkPorcentaje = New System.Windows.Forms.CheckBox()
        Me.chkPrecio = New System.Windows.Forms.CheckBox()
        Me.chkCantidad = New System.Windows.Forms.CheckBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTipo = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkTotalizaCantidad)
        Me.GroupBox1.Controls.Add(Me.chkTotalizaPrecio)
        Me.GroupBox1.Controls.Add(Me.chkTotalizaPorcentaje)
        Me.GroupBox1.Controls.Add(Me.chkTotalizaImporte)
        Me.GroupBox1.Controls.Add(Me.chkTotalizaMonto)
        Me.GroupBox1.Controls.Add(Me.chkMonto)
        Me.GroupBox1.Controls.Add(Me.chkImporte)
        Me.GroupBox1.Controls.Add(Me.chkPorcentaje)
        Me.GroupBox1.Controls.Add(Me.chkPrecio)
        Me.GroupBox1.Controls.Add(Me.chkCantidad)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(550, 146)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'chkTotalizaCantidad
        '
        Me.chkTotalizaCantidad.AutoSize = True
        Me.chkTotalizaCantidad.Location = New System.Drawing.Point(398, 111)
        Me.chkTotalizaCantidad.Name = "chkTotalizaCantidad"
        Me.chkTotalizaCantidad.Size = New System.Drawing.Size(107, 17)
        Me.chkTotalizaCantidad.TabIndex = 13
        Me.chkTotalizaCantidad.Text = "Totaliza cantidad"
        Me.chkTotalizaCantidad.UseVisualStyleBackColor = True
        '
        'chkTotalizaPrecio
        '
        Me.chkTotalizaPrecio.AutoSize = True
        Me.chkTotalizaPrecio.Location = New System.Drawing.Point(398, 88)
        Me.chkTotalizaPrecio.Name = "chkTotalizaPrecio"
        Me.chkTotalizaPrecio.Size = New System.Drawing.Size(95, 17)
        Me.chkTotalizaPrecio.TabIndex = 12
        Me.chkTotalizaPrecio.Text = "Totaliza precio"
        Me.chkTotalizaPrecio.UseVisualStyleBackColor = True
        '
        'chkTotalizaPorcentaje
        '
        Me.chkTotalizaPorcentaje.AutoSize = True
        Me.chkTotalizaPorcentaje.Location = New System.Drawing.Point(398, 65)
        Me.chkTotalizaPorcentaje.Name = "chkTotalizaPorcentaje"
        Me.chkTotalizaPorcentaje.Size = New System.Drawing.Size(116, 17)
        Me.chkTotalizaPorcentaje.TabIndex = 11
        Me.chkTotalizaPorcentaje.Text = "Totaliza porcentaje"
        Me.chkTotalizaPorcentaje.UseVisualStyleBackColor = True
        '
        'chkTotalizaImporte
        '
        Me.chkTotalizaImporte.AutoSize = True
        Me.chkTotalizaImporte.Location = New System.Drawing.Point(398, 42)
        Me.chkTotalizaImporte.Name = "chkTotalizaImporte"
        Me.chkTotalizaImporte.Size = New System.Drawing.Size(100, 17)
        Me.chkTotalizaImporte.TabIndex = 10
        Me.chkTotalizaImporte.Text = "Totaliza importe"
        Me.chkTotalizaImporte.UseVisualStyleBackColor = True
        '
        'chkTotalizaMonto
        '
        Me.chkTotalizaMonto.AutoSize = True
        Me.chkTotalizaMonto.Location = New System.Drawing.Point(398, 19)
        Me.chkTotalizaMonto.Name = "chkTotalizaMonto"
        Me.chkTotalizaMonto.Size = New System.Drawing.Size(95, 17)
        Me.chkTotalizaMonto.TabIndex = 9
        Me.chkTotalizaMonto.Text = "Totaliza monto"
        Me.chkTotalizaMonto.UseVisualStyleBackColor = True
        '
        'chkMonto
        '
        Me.chkMonto.AutoSize = True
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
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(453, 252)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(109, 28)
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(338, 252)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(109, 28)
        Me.cmdAceptar.TabIndex = 5
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtTipo)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 24)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(550, 50)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tipo"
        '
        'txtTipo
        '
        Me.txtTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo.FormattingEnabled = True
        Me.txtTipo.Location = New System.Drawing.Point(7, 20)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(537, 21)
        Me.txtTipo.TabIndex = 0
        '
        'frmListadosMovimientosExportarXLSX_AgregarConjuntoConceptos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(584, 300)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmListadosMovimientosExportarXLSX_AgregarConjuntoConceptos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Agregar grupo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTotalizaCantidad As System.Windows.Forms.CheckBox
    Friend WithEvents chkTotalizaPrecio As System.Windows.Forms.CheckBox
    Friend WithEvents chkTotalizaPorcentaje As System.Windows.Forms.CheckBox
    Friend WithEvents chkTotalizaImporte As System.Windows.Forms.CheckBox
    Friend WithEvents chkTotalizaMonto As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonto As System.Windows.Forms.CheckBox
    Friend WithEvents chkImporte As System.Windows.Forms.CheckBox
    Friend WithEvents chkPorcentaje As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrecio As System.Windows.Forms.CheckBox
    Friend WithEvents chkCantidad As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTipo As System.Windows.Forms.ComboBox
End Class
