<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosLiquidacionIndividualAgregarConcepto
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMovimientosLiquidacionIndividualAgregarConcepto))
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPorcentaje = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPrecio = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMonto = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdModificarCantidad = New System.Windows.Forms.Button()
        Me.cmdModificarPrecio = New System.Windows.Forms.Button()
        Me.cmdModificarPorcentaje = New System.Windows.Forms.Button()
        Me.cmdModificarImporte = New System.Windows.Forms.Button()
        Me.cmdBorraCantidad = New System.Windows.Forms.Button()
        Me.cmdBorraPrecio = New System.Windows.Forms.Button()
        Me.cmdBorraPorcentaje = New System.Windows.Forms.Button()
        Me.cmdBorraImporte = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtDescripcion = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdModificarMonto = New System.Windows.Forms.Button()
        Me.cmdBorraMonto = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdBuscarConcepto = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtImporte
        '
        Me.txtImporte.Location = New System.Drawing.Point(80, 21)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(101, 20)
        Me.txtImporte.TabIndex = 0
        Me.txtImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Importe"
        '
        'txtPorcentaje
        '
        Me.txtPorcentaje.Location = New System.Drawing.Point(80, 52)
        Me.txtPorcentaje.Name = "txtPorcentaje"
        Me.txtPorcentaje.Size = New System.Drawing.Size(101, 20)
        Me.txtPorcentaje.TabIndex = 1
        Me.txtPorcentaje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Porcentaje"
        '
        'txtPrecio
        '
        Me.txtPrecio.Location = New System.Drawing.Point(382, 22)
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Size = New System.Drawing.Size(101, 20)
        Me.txtPrecio.TabIndex = 2
        Me.txtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(308, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Precio"
        '
        'txtCantidad
        '
        Me.txtCantidad.Location = New System.Drawing.Point(382, 51)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(101, 20)
        Me.txtCantidad.TabIndex = 3
        Me.txtCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(308, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Cantidad"
        '
        'txtMonto
        '
        Me.txtMonto.Location = New System.Drawing.Point(80, 13)
        Me.txtMonto.Name = "txtMonto"
        Me.txtMonto.Size = New System.Drawing.Size(101, 20)
        Me.txtMonto.TabIndex = 0
        Me.txtMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Monto"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdModificarCantidad)
        Me.GroupBox1.Controls.Add(Me.cmdModificarPrecio)
        Me.GroupBox1.Controls.Add(Me.cmdModificarPorcentaje)
        Me.GroupBox1.Controls.Add(Me.cmdModificarImporte)
        Me.GroupBox1.Controls.Add(Me.cmdBorraCantidad)
        Me.GroupBox1.Controls.Add(Me.cmdBorraPrecio)
        Me.GroupBox1.Controls.Add(Me.cmdBorraPorcentaje)
        Me.GroupBox1.Controls.Add(Me.cmdBorraImporte)
        Me.GroupBox1.Controls.Add(Me.txtImporte)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtCantidad)
        Me.GroupBox1.Controls.Add(Me.txtPorcentaje)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtPrecio)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(543, 89)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'cmdModificarCantidad
        '
        Me.cmdModificarCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificarCantidad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdModificarCantidad.Image = CType(resources.GetObject("cmdModificarCantidad.Image"), System.Drawing.Image)
        Me.cmdModificarCantidad.Location = New System.Drawing.Point(485, 52)
        Me.cmdModificarCantidad.Name = "cmdModificarCantidad"
        Me.cmdModificarCantidad.Size = New System.Drawing.Size(23, 20)
        Me.cmdModificarCantidad.TabIndex = 35
        Me.cmdModificarCantidad.TabStop = False
        Me.cmdModificarCantidad.UseVisualStyleBackColor = True
        '
        'cmdModificarPrecio
        '
        Me.cmdModificarPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificarPrecio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdModificarPrecio.Image = CType(resources.GetObject("cmdModificarPrecio.Image"), System.Drawing.Image)
        Me.cmdModificarPrecio.Location = New System.Drawing.Point(485, 21)
        Me.cmdModificarPrecio.Name = "cmdModificarPrecio"
        Me.cmdModificarPrecio.Size = New System.Drawing.Size(23, 20)
        Me.cmdModificarPrecio.TabIndex = 34
        Me.cmdModificarPrecio.TabStop = False
        Me.cmdModificarPrecio.UseVisualStyleBackColor = True
        '
        'cmdModificarPorcentaje
        '
        Me.cmdModificarPorcentaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificarPorcentaje.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdModificarPorcentaje.Image = CType(resources.GetObject("cmdModificarPorcentaje.Image"), System.Drawing.Image)
        Me.cmdModificarPorcentaje.Location = New System.Drawing.Point(190, 51)
        Me.cmdModificarPorcentaje.Name = "cmdModificarPorcentaje"
        Me.cmdModificarPorcentaje.Size = New System.Drawing.Size(23, 20)
        Me.cmdModificarPorcentaje.TabIndex = 33
        Me.cmdModificarPorcentaje.TabStop = False
        Me.cmdModificarPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdModificarImporte
        '
        Me.cmdModificarImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificarImporte.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdModificarImporte.Image = CType(resources.GetObject("cmdModificarImporte.Image"), System.Drawing.Image)
        Me.cmdModificarImporte.Location = New System.Drawing.Point(190, 20)
        Me.cmdModificarImporte.Name = "cmdModificarImporte"
        Me.cmdModificarImporte.Size = New System.Drawing.Size(23, 20)
        Me.cmdModificarImporte.TabIndex = 32
        Me.cmdModificarImporte.TabStop = False
        Me.cmdModificarImporte.UseVisualStyleBackColor = True
        '
        'cmdBorraCantidad
        '
        Me.cmdBorraCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBorraCantidad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdBorraCantidad.Location = New System.Drawing.Point(509, 51)
        Me.cmdBorraCantidad.Name = "cmdBorraCantidad"
        Me.cmdBorraCantidad.Size = New System.Drawing.Size(23, 20)
        Me.cmdBorraCantidad.TabIndex = 31
        Me.cmdBorraCantidad.TabStop = False
        Me.cmdBorraCantidad.Text = "X"
        Me.cmdBorraCantidad.UseVisualStyleBackColor = True
        '
        'cmdBorraPrecio
        '
        Me.cmdBorraPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBorraPrecio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdBorraPrecio.Location = New System.Drawing.Point(509, 22)
        Me.cmdBorraPrecio.Name = "cmdBorraPrecio"
        Me.cmdBorraPrecio.Size = New System.Drawing.Size(23, 20)
        Me.cmdBorraPrecio.TabIndex = 30
        Me.cmdBorraPrecio.TabStop = False
        Me.cmdBorraPrecio.Text = "X"
        Me.cmdBorraPrecio.UseVisualStyleBackColor = True
        '
        'cmdBorraPorcentaje
        '
        Me.cmdBorraPorcentaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBorraPorcentaje.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdBorraPorcentaje.Location = New System.Drawing.Point(215, 51)
        Me.cmdBorraPorcentaje.Name = "cmdBorraPorcentaje"
        Me.cmdBorraPorcentaje.Size = New System.Drawing.Size(23, 20)
        Me.cmdBorraPorcentaje.TabIndex = 29
        Me.cmdBorraPorcentaje.TabStop = False
        Me.cmdBorraPorcentaje.Text = "X"
        Me.cmdBorraPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdBorraImporte
        '
        Me.cmdBorraImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBorraImporte.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdBorraImporte.Location = New System.Drawing.Point(215, 20)
        Me.cmdBorraImporte.Name = "cmdBorraImporte"
        Me.cmdBorraImporte.Size = New System.Drawing.Size(23, 20)
        Me.cmdBorraImporte.TabIndex = 5
        Me.cmdBorraImporte.TabStop = False
        Me.cmdBorraImporte.Text = "X"
        Me.cmdBorraImporte.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(579, 16)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(116, 28)
        Me.cmdAceptar.TabIndex = 3
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(579, 50)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(116, 28)
        Me.cmdCancelar.TabIndex = 4
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdBuscarConcepto)
        Me.GroupBox2.Controls.Add(Me.txtDescripcion)
        Me.GroupBox2.Controls.Add(Me.txtCodigo)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(543, 42)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(187, 15)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(316, 20)
        Me.txtDescripcion.TabIndex = 6
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(80, 15)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Código"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdModificarMonto)
        Me.GroupBox3.Controls.Add(Me.cmdBorraMonto)
        Me.GroupBox3.Controls.Add(Me.txtMonto)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 159)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(543, 41)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'cmdModificarMonto
        '
        Me.cmdModificarMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificarMonto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdModificarMonto.Image = CType(resources.GetObject("cmdModificarMonto.Image"), System.Drawing.Image)
        Me.cmdModificarMonto.Location = New System.Drawing.Point(190, 12)
        Me.cmdModificarMonto.Name = "cmdModificarMonto"
        Me.cmdModificarMonto.Size = New System.Drawing.Size(23, 20)
        Me.cmdModificarMonto.TabIndex = 36
        Me.cmdModificarMonto.TabStop = False
        Me.cmdModificarMonto.UseVisualStyleBackColor = True
        '
        'cmdBorraMonto
        '
        Me.cmdBorraMonto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBorraMonto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdBorraMonto.Location = New System.Drawing.Point(215, 12)
        Me.cmdBorraMonto.Name = "cmdBorraMonto"
        Me.cmdBorraMonto.Size = New System.Drawing.Size(23, 20)
        Me.cmdBorraMonto.TabIndex = 32
        Me.cmdBorraMonto.TabStop = False
        Me.cmdBorraMonto.Text = "X"
        Me.cmdBorraMonto.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "delete_16.png")
        Me.ImageList1.Images.SetKeyName(1, "pen_blue.ico")
        '
        'cmdBuscarConcepto
        '
        Me.cmdBuscarConcepto.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarConcepto.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarConcepto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarConcepto.FlatAppearance.BorderSize = 0
        Me.cmdBuscarConcepto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarConcepto.ImageKey = "CP 09.ico"
        Me.cmdBuscarConcepto.Location = New System.Drawing.Point(156, 16)
        Me.cmdBuscarConcepto.Name = "cmdBuscarConcepto"
        Me.cmdBuscarConcepto.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarConcepto.TabIndex = 58
        Me.cmdBuscarConcepto.TabStop = False
        Me.cmdBuscarConcepto.UseVisualStyleBackColor = False
        '
        'frmMovimientosLiquidacionIndividualAgregarConcepto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(702, 220)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMovimientosLiquidacionIndividualAgregarConcepto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Concepto"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPorcentaje As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMonto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescripcion As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmdBorraCantidad As System.Windows.Forms.Button
    Friend WithEvents cmdBorraPrecio As System.Windows.Forms.Button
    Friend WithEvents cmdBorraPorcentaje As System.Windows.Forms.Button
    Friend WithEvents cmdBorraImporte As System.Windows.Forms.Button
    Friend WithEvents cmdBorraMonto As System.Windows.Forms.Button
    Friend WithEvents cmdModificarCantidad As System.Windows.Forms.Button
    Friend WithEvents cmdModificarPrecio As System.Windows.Forms.Button
    Friend WithEvents cmdModificarPorcentaje As System.Windows.Forms.Button
    Friend WithEvents cmdModificarImporte As System.Windows.Forms.Button
    Friend WithEvents cmdModificarMonto As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarConcepto As System.Windows.Forms.Button
End Class
