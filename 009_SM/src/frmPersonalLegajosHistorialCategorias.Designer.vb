<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPersonalLegajosHistorialCategorias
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
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.cmdSalir = New System.Windows.Forms.Button()
		Me.cmdBorrar = New System.Windows.Forms.Button()
		Me.cmdModificar = New System.Windows.Forms.Button()
		Me.cmdNuevo = New System.Windows.Forms.Button()
		Me.dg = New System.Windows.Forms.DataGridView()
		Me.dgcVigente = New System.Windows.Forms.DataGridViewCheckBoxColumn()
		Me.dgcFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.dgcCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.dgcDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.dgcResolucion = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.dgcRegistro = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
		Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
		CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StatusStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdSalir
		'
		Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdSalir.Location = New System.Drawing.Point(548, 346)
		Me.cmdSalir.Name = "cmdSalir"
		Me.cmdSalir.Size = New System.Drawing.Size(90, 28)
		Me.cmdSalir.TabIndex = 15
		Me.cmdSalir.Text = "&Salir"
		Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdSalir.UseVisualStyleBackColor = True
		'
		'cmdBorrar
		'
		Me.cmdBorrar.Location = New System.Drawing.Point(548, 79)
		Me.cmdBorrar.Name = "cmdBorrar"
		Me.cmdBorrar.Size = New System.Drawing.Size(90, 28)
		Me.cmdBorrar.TabIndex = 14
		Me.cmdBorrar.Text = "&Eliminar"
		Me.cmdBorrar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdBorrar.UseVisualStyleBackColor = True
		'
		'cmdModificar
		'
		Me.cmdModificar.Location = New System.Drawing.Point(548, 45)
		Me.cmdModificar.Name = "cmdModificar"
		Me.cmdModificar.Size = New System.Drawing.Size(90, 28)
		Me.cmdModificar.TabIndex = 13
		Me.cmdModificar.Text = "&Modificar"
		Me.cmdModificar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdModificar.UseVisualStyleBackColor = True
		'
		'cmdNuevo
		'
		Me.cmdNuevo.Location = New System.Drawing.Point(548, 11)
		Me.cmdNuevo.Name = "cmdNuevo"
		Me.cmdNuevo.Size = New System.Drawing.Size(90, 28)
		Me.cmdNuevo.TabIndex = 12
		Me.cmdNuevo.Text = "&Nuevo"
		Me.cmdNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdNuevo.UseVisualStyleBackColor = True
		'
		'dg
		'
		Me.dg.AllowUserToAddRows = False
		Me.dg.AllowUserToDeleteRows = False
		Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcVigente, Me.dgcFecha, Me.dgcCodigo, Me.dgcDescripcion, Me.dgcResolucion, Me.dgcRegistro})
		Me.dg.Location = New System.Drawing.Point(12, 11)
		Me.dg.Name = "dg"
		Me.dg.ReadOnly = True
		Me.dg.Size = New System.Drawing.Size(530, 363)
		Me.dg.TabIndex = 16
		'
		'dgcVigente
		'
		Me.dgcVigente.DataPropertyName = "VIGENTE"
		Me.dgcVigente.HeaderText = "VIGENTE"
		Me.dgcVigente.Name = "dgcVigente"
		Me.dgcVigente.ReadOnly = True
		Me.dgcVigente.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgcVigente.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
		Me.dgcVigente.Width = 60
		'
		'dgcFecha
		'
		Me.dgcFecha.DataPropertyName = "FECHA"
		DataGridViewCellStyle1.Format = "d"
		DataGridViewCellStyle1.NullValue = Nothing
		Me.dgcFecha.DefaultCellStyle = DataGridViewCellStyle1
		Me.dgcFecha.HeaderText = "FECHA"
		Me.dgcFecha.Name = "dgcFecha"
		Me.dgcFecha.ReadOnly = True
		Me.dgcFecha.Width = 80
		'
		'dgcCodigo
		'
		Me.dgcCodigo.DataPropertyName = "CODIGO"
		Me.dgcCodigo.HeaderText = "CODIGO"
		Me.dgcCodigo.Name = "dgcCodigo"
		Me.dgcCodigo.ReadOnly = True
		Me.dgcCodigo.Width = 60
		'
		'dgcDescripcion
		'
		Me.dgcDescripcion.DataPropertyName = "DESCRIPCION"
		Me.dgcDescripcion.HeaderText = "DESCRIPCION"
		Me.dgcDescripcion.Name = "dgcDescripcion"
		Me.dgcDescripcion.ReadOnly = True
		Me.dgcDescripcion.Width = 150
		'
		'dgcResolucion
		'
		Me.dgcResolucion.DataPropertyName = "RESOLUCION"
		Me.dgcResolucion.HeaderText = "RESOLUCION"
		Me.dgcResolucion.Name = "dgcResolucion"
		Me.dgcResolucion.ReadOnly = True
		Me.dgcResolucion.Width = 120
		'
		'dgcRegistro
		'
		Me.dgcRegistro.DataPropertyName = "REGISTRO"
		Me.dgcRegistro.HeaderText = "REGISTRO"
		Me.dgcRegistro.Name = "dgcRegistro"
		Me.dgcRegistro.ReadOnly = True
		Me.dgcRegistro.Visible = False
		'
		'StatusStrip1
		'
		Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
		Me.StatusStrip1.Location = New System.Drawing.Point(0, 388)
		Me.StatusStrip1.Name = "StatusStrip1"
		Me.StatusStrip1.Size = New System.Drawing.Size(649, 22)
		Me.StatusStrip1.TabIndex = 17
		Me.StatusStrip1.Text = "StatusStrip1"
		'
		'ToolStripStatusLabel1
		'
		Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
		Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
		Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
		'
		'frmPersonalLegajosHistorialCategorias
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.cmdSalir
		Me.ClientSize = New System.Drawing.Size(649, 410)
		Me.Controls.Add(Me.StatusStrip1)
		Me.Controls.Add(Me.dg)
		Me.Controls.Add(Me.cmdSalir)
		Me.Controls.Add(Me.cmdBorrar)
		Me.Controls.Add(Me.cmdModificar)
		Me.Controls.Add(Me.cmdNuevo)
		Me.Name = "frmPersonalLegajosHistorialCategorias"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Historial de categorías"
		CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
		Me.StatusStrip1.ResumeLayout(False)
		Me.StatusStrip1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

	Friend WithEvents cmdSalir As System.Windows.Forms.Button
	Friend WithEvents cmdBorrar As System.Windows.Forms.Button
	Friend WithEvents cmdModificar As System.Windows.Forms.Button
	Friend WithEvents cmdNuevo As System.Windows.Forms.Button
	Friend WithEvents dg As System.Windows.Forms.DataGridView
	Friend WithEvents dgcVigente As System.Windows.Forms.DataGridViewCheckBoxColumn
	Friend WithEvents dgcFecha As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents dgcCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents dgcDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents dgcResolucion As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents dgcRegistro As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
	Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
End Class
