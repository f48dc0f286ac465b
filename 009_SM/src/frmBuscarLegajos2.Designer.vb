<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuscarLegajos2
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
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgcLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcArchivo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcCUIL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNacimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSexo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcEstado_civil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTitulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcEgreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCodigo_categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCondicion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCodigo_area = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion_area = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAntiguedad_acumulada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.Location = New System.Drawing.Point(772, 626)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(109, 28)
        Me.cmdAceptar.TabIndex = 1
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.Location = New System.Drawing.Point(889, 626)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(109, 28)
        Me.cmdCancelar.TabIndex = 2
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcLegajo, Me.dgcNombre, Me.dgcArchivo, Me.dgcCUIL, Me.dgcTipo_documento, Me.dgcNumero_documento, Me.dgcNacimiento, Me.dgcSexo, Me.dgcEstado_civil, Me.dgcTitulo, Me.dgcIngreso, Me.dgcEgreso, Me.dgcCodigo_categoria, Me.dgcSituacion, Me.dgcCondicion, Me.dgcCodigo_area, Me.dgcDescripcion_area, Me.dgcAntiguedad_acumulada, Me.Column1})
        Me.dg.Location = New System.Drawing.Point(12, 12)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(986, 608)
        Me.dg.TabIndex = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.RegistrosToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 667)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1012, 24)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'RegistrosToolStripStatusLabel
        '
        Me.RegistrosToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(71, 19)
        Me.RegistrosToolStripStatusLabel.Text = "Registros: 0"
        '
        'dgcLegajo
        '
        Me.dgcLegajo.DataPropertyName = "LEGAJO"
        Me.dgcLegajo.HeaderText = "LEGAJO"
        Me.dgcLegajo.Name = "dgcLegajo"
        Me.dgcLegajo.ReadOnly = True
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.HeaderText = "NOMBRE"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 250
        '
        'dgcArchivo
        '
        Me.dgcArchivo.DataPropertyName = "ACTIVO"
        Me.dgcArchivo.HeaderText = "ACTIVO"
        Me.dgcArchivo.Name = "dgcArchivo"
        Me.dgcArchivo.ReadOnly = True
        Me.dgcArchivo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcArchivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcArchivo.Width = 80
        '
        'dgcCUIL
        '
        Me.dgcCUIL.DataPropertyName = "CUIL"
        Me.dgcCUIL.HeaderText = "CUIL"
        Me.dgcCUIL.Name = "dgcCUIL"
        Me.dgcCUIL.ReadOnly = True
        Me.dgcCUIL.Width = 120
        '
        'dgcTipo_documento
        '
        Me.dgcTipo_documento.DataPropertyName = "TIPO_DOCUMENTO"
        Me.dgcTipo_documento.HeaderText = "T. DOC."
        Me.dgcTipo_documento.Name = "dgcTipo_documento"
        Me.dgcTipo_documento.ReadOnly = True
        '
        'dgcNumero_documento
        '
        Me.dgcNumero_documento.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.dgcNumero_documento.HeaderText = "N. DOCUMENTO"
        Me.dgcNumero_documento.Name = "dgcNumero_documento"
        Me.dgcNumero_documento.ReadOnly = True
        Me.dgcNumero_documento.Width = 120
        '
        'dgcNacimiento
        '
        Me.dgcNacimiento.DataPropertyName = "NACIMIENTO"
        Me.dgcNacimiento.HeaderText = "NACIMIENTO"
        Me.dgcNacimiento.Name = "dgcNacimiento"
        Me.dgcNacimiento.ReadOnly = True
        Me.dgcNacimiento.Width = 120
        '
        'dgcSexo
        '
        Me.dgcSexo.DataPropertyName = "SEXO"
        Me.dgcSexo.HeaderText = "SEXO"
        Me.dgcSexo.Name = "dgcSexo"
        Me.dgcSexo.ReadOnly = True
        '
        'dgcEstado_civil
        '
        Me.dgcEstado_civil.DataPropertyName = "ESTADO_CIVIL"
        Me.dgcEstado_civil.HeaderText = "ESTADO CIVIL"
        Me.dgcEstado_civil.Name = "dgcEstado_civil"
        Me.dgcEstado_civil.ReadOnly = True
        Me.dgcEstado_civil.Width = 150
        '
        'dgcTitulo
        '
        Me.dgcTitulo.DataPropertyName = "TITULO"
        Me.dgcTitulo.HeaderText = "TITULO"
        Me.dgcTitulo.Name = "dgcTitulo"
        Me.dgcTitulo.ReadOnly = True
        Me.dgcTitulo.Width = 150
        '
        'dgcIngreso
        '
        Me.dgcIngreso.DataPropertyName = "INGRESO"
        Me.dgcIngreso.HeaderText = "INGRESO"
        Me.dgcIngreso.Name = "dgcIngreso"
        Me.dgcIngreso.ReadOnly = True
        Me.dgcIngreso.Width = 120
        '
        'dgcEgreso
        '
        Me.dgcEgreso.DataPropertyName = "EGRESO"
        Me.dgcEgreso.HeaderText = "EGRESO"
        Me.dgcEgreso.Name = "dgcEgreso"
        Me.dgcEgreso.ReadOnly = True
        Me.dgcEgreso.Width = 120
        '
        'dgcCodigo_categoria
        '
        Me.dgcCodigo_categoria.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCodigo_categoria.HeaderText = "CATEGORIA"
        Me.dgcCodigo_categoria.Name = "dgcCodigo_categoria"
        Me.dgcCodigo_categoria.ReadOnly = True
        Me.dgcCodigo_categoria.Width = 150
        '
        'dgcSituacion
        '
        Me.dgcSituacion.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacion.HeaderText = "SIT. DE REVISTA"
        Me.dgcSituacion.Name = "dgcSituacion"
        Me.dgcSituacion.ReadOnly = True
        Me.dgcSituacion.Width = 120
        '
        'dgcCondicion
        '
        Me.dgcCondicion.DataPropertyName = "DESCRIPCION_CONDICION"
        Me.dgcCondicion.HeaderText = "CONDICION"
        Me.dgcCondicion.Name = "dgcCondicion"
        Me.dgcCondicion.ReadOnly = True
        Me.dgcCondicion.Width = 120
        '
        'dgcCodigo_area
        '
        Me.dgcCodigo_area.DataPropertyName = "CODIGO_AREA"
        Me.dgcCodigo_area.HeaderText = "COD. AREA"
        Me.dgcCodigo_area.Name = "dgcCodigo_area"
        Me.dgcCodigo_area.ReadOnly = True
        '
        'dgcDescripcion_area
        '
        Me.dgcDescripcion_area.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcDescripcion_area.HeaderText = "DESC. AREA"
        Me.dgcDescripcion_area.Name = "dgcDescripcion_area"
        Me.dgcDescripcion_area.ReadOnly = True
        Me.dgcDescripcion_area.Width = 150
        '
        'dgcAntiguedad_acumulada
        '
        Me.dgcAntiguedad_acumulada.DataPropertyName = "ANTIGUEDAD_ACUMULADA"
        Me.dgcAntiguedad_acumulada.HeaderText = "ANT. ACUM."
        Me.dgcAntiguedad_acumulada.Name = "dgcAntiguedad_acumulada"
        Me.dgcAntiguedad_acumulada.ReadOnly = True
        Me.dgcAntiguedad_acumulada.Width = 120
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "SICOSS_OMITIR931"
        Me.Column1.HeaderText = "OMITIR 931"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'frmBuscarLegajos2
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(1012, 691)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmBuscarLegajos2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Buscar Legajos"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgcLegajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcArchivo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcCUIL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNacimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSexo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcEstado_civil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTitulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIngreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcEgreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCodigo_categoria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSituacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCondicion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCodigo_area As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_area As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAntiguedad_acumulada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
