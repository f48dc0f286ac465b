Imports SM
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMovimientosF572DeduccionesGenerales
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtLegajo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCUIT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDomicilio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdAgregar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdBorrar = New System.Windows.Forms.Button()
        Me.txtInstructivo = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtLegajo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(916, 51)
        Me.GroupBox1.TabIndex = 80
        Me.GroupBox1.TabStop = False
        '
        'txtLegajo
        '
        Me.txtLegajo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtLegajo.Location = New System.Drawing.Point(84, 16)
        Me.txtLegajo.Name = "txtLegajo"
        Me.txtLegajo.Size = New System.Drawing.Size(826, 20)
        Me.txtLegajo.TabIndex = 1
        Me.txtLegajo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "LEGAJO"
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(830, 439)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(99, 28)
        Me.cmdSalir.TabIndex = 40
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPeriodo, Me.dgcNombre, Me.dgcCUIT, Me.dgcDomicilio, Me.dgcMonto, Me.dgcFecha, Me.dgcComentarios})
        Me.dg.Location = New System.Drawing.Point(13, 71)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(916, 326)
        Me.dg.TabIndex = 50
        '
        'dgcPeriodo
        '
        Me.dgcPeriodo.DataPropertyName = "PERIODO"
        Me.dgcPeriodo.HeaderText = "PERIODO"
        Me.dgcPeriodo.Name = "dgcPeriodo"
        Me.dgcPeriodo.ReadOnly = True
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.HeaderText = "NOMBRE"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 250
        '
        'dgcCUIT
        '
        Me.dgcCUIT.DataPropertyName = "CUIT"
        Me.dgcCUIT.HeaderText = "CUIT"
        Me.dgcCUIT.Name = "dgcCUIT"
        Me.dgcCUIT.ReadOnly = True
        '
        'dgcDomicilio
        '
        Me.dgcDomicilio.DataPropertyName = "DOMICILIO"
        Me.dgcDomicilio.HeaderText = "DOMICILIO"
        Me.dgcDomicilio.Name = "dgcDomicilio"
        Me.dgcDomicilio.ReadOnly = True
        Me.dgcDomicilio.Width = 250
        '
        'dgcMonto
        '
        Me.dgcMonto.DataPropertyName = "MONTO"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.dgcMonto.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcMonto.HeaderText = "MONTO"
        Me.dgcMonto.Name = "dgcMonto"
        Me.dgcMonto.ReadOnly = True
        '
        'dgcFecha
        '
        Me.dgcFecha.DataPropertyName = "FECHA"
        Me.dgcFecha.HeaderText = "FECHA"
        Me.dgcFecha.Name = "dgcFecha"
        Me.dgcFecha.ReadOnly = True
        '
        'dgcComentarios
        '
        Me.dgcComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcComentarios.HeaderText = "COMENTARIOS"
        Me.dgcComentarios.Name = "dgcComentarios"
        Me.dgcComentarios.ReadOnly = True
        Me.dgcComentarios.Width = 300
        '
        'cmdAgregar
        '
        Me.cmdAgregar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAgregar.Location = New System.Drawing.Point(13, 439)
        Me.cmdAgregar.Name = "cmdAgregar"
        Me.cmdAgregar.Size = New System.Drawing.Size(99, 28)
        Me.cmdAgregar.TabIndex = 0
        Me.cmdAgregar.Text = "&Agregar..."
        Me.cmdAgregar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregar.UseVisualStyleBackColor = True
        '
        'cmdModificar
        '
        Me.cmdModificar.Location = New System.Drawing.Point(118, 439)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificar.TabIndex = 20
        Me.cmdModificar.Text = "&Modificar..."
        Me.cmdModificar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificar.UseVisualStyleBackColor = True
        '
        'cmdBorrar
        '
        Me.cmdBorrar.Location = New System.Drawing.Point(223, 439)
        Me.cmdBorrar.Name = "cmdBorrar"
        Me.cmdBorrar.Size = New System.Drawing.Size(99, 28)
        Me.cmdBorrar.TabIndex = 30
        Me.cmdBorrar.Text = "&Borrar"
        Me.cmdBorrar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrar.UseVisualStyleBackColor = True
        '
        'txtInstructivo
        '
        Me.txtInstructivo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtInstructivo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtInstructivo.Location = New System.Drawing.Point(13, 404)
        Me.txtInstructivo.Name = "txtInstructivo"
        Me.txtInstructivo.Size = New System.Drawing.Size(916, 23)
        Me.txtInstructivo.TabIndex = 1003
        Me.txtInstructivo.Text = "Comprende tanto los abonos del agente como los de los familiares declarados. Es d" &
    "e carácter anual. Se informa durante el mes de Diciembre hasta el 5 de Enero del" &
    " siguiente ejercicio."
        Me.txtInstructivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 475)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(941, 22)
        Me.StatusStrip1.TabIndex = 1004
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'frmMovimientosF572DeduccionesGenerales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(941, 497)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtInstructivo)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.cmdBorrar)
        Me.Controls.Add(Me.cmdModificar)
        Me.Controls.Add(Me.cmdAgregar)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmMovimientosF572DeduccionesGenerales"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "F.572 - Cuotas Médicas"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLegajo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdSalir As Button
    Friend WithEvents dg As DataGridView
    Friend WithEvents cmdAgregar As Button
    Friend WithEvents cmdModificar As Button
    Friend WithEvents cmdBorrar As Button
    Friend WithEvents dgcPeriodo As DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As DataGridViewTextBoxColumn
    Friend WithEvents dgcCUIT As DataGridViewTextBoxColumn
    Friend WithEvents dgcDomicilio As DataGridViewTextBoxColumn
    Friend WithEvents dgcMonto As DataGridViewTextBoxColumn
    Friend WithEvents dgcFecha As DataGridViewTextBoxColumn
    Friend WithEvents dgcComentarios As DataGridViewTextBoxColumn
    Friend WithEvents txtInstructivo As Label
    Friend WithEvents StatusStrip1 As StatusStrip
End Class
