<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInformesXMLDisenio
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevaToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.AbrirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.GuardarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.tc = New System.Windows.Forms.TabControl()
        Me.TabPageColumnas = New System.Windows.Forms.TabPage()
        Me.TabPageParametros = New System.Windows.Forms.TabPage()
        Me.TabPageCortes = New System.Windows.Forms.TabPage()
        Me.dgColumnas = New System.Windows.Forms.DataGridView()
        Me.dgcFormula = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTitulo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTitulo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTitulo3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLongitud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcFormato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAlin = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.dgcTotaliza = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgParametros = New System.Windows.Forms.DataGridView()
        Me.dgcNombreCampo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLeyendaParametro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcObligatorio = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgCortes = New System.Windows.Forms.DataGridView()
        Me.dgcCampoCorte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLeyendaCorte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImprimirTitulo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cmdAgregar = New System.Windows.Forms.Button()
        Me.cmdQuitar = New System.Windows.Forms.Button()
        Me.cmdSubir = New System.Windows.Forms.Button()
        Me.cmdBajar = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.PlantillaToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1.SuspendLayout()
        Me.tc.SuspendLayout()
        Me.TabPageColumnas.SuspendLayout()
        Me.TabPageParametros.SuspendLayout()
        Me.TabPageCortes.SuspendLayout()
        CType(Me.dgColumnas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgParametros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCortes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevaToolStripButton, Me.AbrirToolStripButton, Me.ToolStripSeparator1, Me.GuardarToolStripButton, Me.ToolStripSeparator2, Me.EliminarToolStripButton, Me.ToolStripSeparator3, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NuevaToolStripButton
        '
        Me.NuevaToolStripButton.Image = My.Resources.Resources.document_new
        Me.NuevaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevaToolStripButton.Name = "NuevaToolStripButton"
        Me.NuevaToolStripButton.Size = New System.Drawing.Size(66, 22)
        Me.NuevaToolStripButton.Text = "&Nueva"
        '
        'AbrirToolStripButton
        '
        Me.AbrirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AbrirToolStripButton.Name = "AbrirToolStripButton"
        Me.AbrirToolStripButton.Size = New System.Drawing.Size(50, 22)
        Me.AbrirToolStripButton.Text = "&Abrir"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'GuardarToolStripButton
        '
        Me.GuardarToolStripButton.Image = My.Resources.Resources.disk_blue
        Me.GuardarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GuardarToolStripButton.Name = "GuardarToolStripButton"
        Me.GuardarToolStripButton.Size = New System.Drawing.Size(80, 22)
        Me.GuardarToolStripButton.Text = "&Guardar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'EliminarToolStripButton
        '
        Me.EliminarToolStripButton.Image = My.Resources.Resources.Delete
        Me.EliminarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EliminarToolStripButton.Name = "EliminarToolStripButton"
        Me.EliminarToolStripButton.Size = New System.Drawing.Size(87, 22)
        Me.EliminarToolStripButton.Text = "E&liminar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(48, 22)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Título"
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New System.Drawing.Point(60, 33)
        Me.txtTitulo.MaxLength = 100
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(600, 20)
        Me.txtTitulo.TabIndex = 1
        '
        'tc
        '
        Me.tc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tc.Controls.Add(Me.TabPageColumnas)
        Me.tc.Controls.Add(Me.TabPageParametros)
        Me.tc.Controls.Add(Me.TabPageCortes)
        Me.tc.Location = New System.Drawing.Point(12, 62)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(840, 460)
        Me.tc.TabIndex = 2
        '
        'TabPageColumnas
        '
        Me.TabPageColumnas.Controls.Add(Me.dgColumnas)
        Me.TabPageColumnas.Location = New System.Drawing.Point(4, 22)
        Me.TabPageColumnas.Name = "TabPageColumnas"
        Me.TabPageColumnas.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageColumnas.Size = New System.Drawing.Size(832, 434)
        Me.TabPageColumnas.Text = "Columnas"
        Me.TabPageColumnas.UseVisualStyleBackColor = True
        '
        'TabPageParametros
        '
        Me.TabPageParametros.Controls.Add(Me.dgParametros)
        Me.TabPageParametros.Location = New System.Drawing.Point(4, 22)
        Me.TabPageParametros.Name = "TabPageParametros"
        Me.TabPageParametros.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageParametros.Size = New System.Drawing.Size(832, 434)
        Me.TabPageParametros.Text = "Parámetros"
        Me.TabPageParametros.UseVisualStyleBackColor = True
        '
        'TabPageCortes
        '
        Me.TabPageCortes.Controls.Add(Me.dgCortes)
        Me.TabPageCortes.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCortes.Name = "TabPageCortes"
        Me.TabPageCortes.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCortes.Size = New System.Drawing.Size(832, 434)
        Me.TabPageCortes.Text = "Cortes"
        Me.TabPageCortes.UseVisualStyleBackColor = True
        '
        'dgColumnas
        '
        Me.dgColumnas.AllowUserToAddRows = False
        Me.dgColumnas.AllowUserToDeleteRows = False
        Me.dgColumnas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgColumnas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcFormula, Me.dgcTitulo1, Me.dgcTitulo2, Me.dgcTitulo3, Me.dgcLongitud, Me.dgcFormato, Me.dgcAlin, Me.dgcTotaliza})
        Me.dgColumnas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgColumnas.Location = New System.Drawing.Point(3, 3)
        Me.dgColumnas.MultiSelect = False
        Me.dgColumnas.Name = "dgColumnas"
        Me.dgColumnas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgColumnas.Size = New System.Drawing.Size(826, 428)
        '
        'dgcFormula
        '
        Me.dgcFormula.DataPropertyName = "FORMULA"
        Me.dgcFormula.HeaderText = "FORMULA"
        Me.dgcFormula.Name = "dgcFormula"
        Me.dgcFormula.Width = 200
        '
        'dgcTitulo1
        '
        Me.dgcTitulo1.DataPropertyName = "TITULO1"
        Me.dgcTitulo1.HeaderText = "TITULO 1"
        Me.dgcTitulo1.Name = "dgcTitulo1"
        Me.dgcTitulo1.Width = 110
        '
        'dgcTitulo2
        '
        Me.dgcTitulo2.DataPropertyName = "TITULO2"
        Me.dgcTitulo2.HeaderText = "TITULO 2"
        Me.dgcTitulo2.Name = "dgcTitulo2"
        Me.dgcTitulo2.Width = 110
        '
        'dgcTitulo3
        '
        Me.dgcTitulo3.DataPropertyName = "TITULO3"
        Me.dgcTitulo3.HeaderText = "TITULO 3"
        Me.dgcTitulo3.Name = "dgcTitulo3"
        Me.dgcTitulo3.Width = 110
        '
        'dgcLongitud
        '
        Me.dgcLongitud.DataPropertyName = "LONGITUD"
        Me.dgcLongitud.HeaderText = "ANCHO"
        Me.dgcLongitud.Name = "dgcLongitud"
        Me.dgcLongitud.Width = 55
        '
        'dgcFormato
        '
        Me.dgcFormato.DataPropertyName = "FORMATO"
        Me.dgcFormato.HeaderText = "FORMATO"
        Me.dgcFormato.Name = "dgcFormato"
        Me.dgcFormato.Width = 80
        '
        'dgcAlin
        '
        Me.dgcAlin.Items.AddRange(New Object() {"Izquierda", "Derecha", "Centrar"})
        Me.dgcAlin.DataPropertyName = "ALIN"
        Me.dgcAlin.HeaderText = "ALINEADO"
        Me.dgcAlin.Name = "dgcAlin"
        Me.dgcAlin.Width = 80
        '
        'dgcTotaliza
        '
        Me.dgcTotaliza.DataPropertyName = "TOTALIZA"
        Me.dgcTotaliza.HeaderText = "TOTALIZA"
        Me.dgcTotaliza.Name = "dgcTotaliza"
        Me.dgcTotaliza.Width = 65
        '
        'dgParametros
        '
        Me.dgParametros.AllowUserToAddRows = False
        Me.dgParametros.AllowUserToDeleteRows = False
        Me.dgParametros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgParametros.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcNombreCampo, Me.dgcLeyendaParametro, Me.dgcTipo, Me.dgcObligatorio})
        Me.dgParametros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgParametros.Location = New System.Drawing.Point(3, 3)
        Me.dgParametros.MultiSelect = False
        Me.dgParametros.Name = "dgParametros"
        Me.dgParametros.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgParametros.Size = New System.Drawing.Size(826, 428)
        '
        'dgcNombreCampo
        '
        Me.dgcNombreCampo.DataPropertyName = "NOMBRE_CAMPO"
        Me.dgcNombreCampo.HeaderText = "CAMPO"
        Me.dgcNombreCampo.Name = "dgcNombreCampo"
        Me.dgcNombreCampo.Width = 150
        '
        'dgcLeyendaParametro
        '
        Me.dgcLeyendaParametro.DataPropertyName = "LEYENDA"
        Me.dgcLeyendaParametro.HeaderText = "LEYENDA"
        Me.dgcLeyendaParametro.Name = "dgcLeyendaParametro"
        Me.dgcLeyendaParametro.Width = 250
        '
        'dgcTipo
        '
        Me.dgcTipo.DataPropertyName = "TIPO"
        Me.dgcTipo.HeaderText = "TIPO"
        Me.dgcTipo.Name = "dgcTipo"
        Me.dgcTipo.Width = 100
        '
        'dgcObligatorio
        '
        Me.dgcObligatorio.DataPropertyName = "OBLIGATORIO"
        Me.dgcObligatorio.HeaderText = "OBLIGATORIO"
        Me.dgcObligatorio.Name = "dgcObligatorio"
        Me.dgcObligatorio.Width = 85
        '
        'dgCortes
        '
        Me.dgCortes.AllowUserToAddRows = False
        Me.dgCortes.AllowUserToDeleteRows = False
        Me.dgCortes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCortes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCampoCorte, Me.dgcLeyendaCorte, Me.dgcImprimirTitulo})
        Me.dgCortes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgCortes.Location = New System.Drawing.Point(3, 3)
        Me.dgCortes.MultiSelect = False
        Me.dgCortes.Name = "dgCortes"
        Me.dgCortes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgCortes.Size = New System.Drawing.Size(826, 428)
        '
        'dgcCampoCorte
        '
        Me.dgcCampoCorte.DataPropertyName = "CAMPO"
        Me.dgcCampoCorte.HeaderText = "CAMPO"
        Me.dgcCampoCorte.Name = "dgcCampoCorte"
        Me.dgcCampoCorte.Width = 150
        '
        'dgcLeyendaCorte
        '
        Me.dgcLeyendaCorte.DataPropertyName = "LEYENDA"
        Me.dgcLeyendaCorte.HeaderText = "LEYENDA"
        Me.dgcLeyendaCorte.Name = "dgcLeyendaCorte"
        Me.dgcLeyendaCorte.Width = 400
        '
        'dgcImprimirTitulo
        '
        Me.dgcImprimirTitulo.DataPropertyName = "IMPRIMIR_TITULO"
        Me.dgcImprimirTitulo.HeaderText = "IMPRIMIR TITULO"
        Me.dgcImprimirTitulo.Name = "dgcImprimirTitulo"
        Me.dgcImprimirTitulo.Width = 100
        '
        'cmdAgregar
        '
        Me.cmdAgregar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregar.Location = New System.Drawing.Point(858, 84)
        Me.cmdAgregar.Name = "cmdAgregar"
        Me.cmdAgregar.Size = New System.Drawing.Size(114, 27)
        Me.cmdAgregar.TabIndex = 3
        Me.cmdAgregar.Text = "&Agregar"
        Me.cmdAgregar.UseVisualStyleBackColor = True
        '
        'cmdQuitar
        '
        Me.cmdQuitar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdQuitar.Location = New System.Drawing.Point(858, 117)
        Me.cmdQuitar.Name = "cmdQuitar"
        Me.cmdQuitar.Size = New System.Drawing.Size(114, 27)
        Me.cmdQuitar.TabIndex = 4
        Me.cmdQuitar.Text = "&Quitar"
        Me.cmdQuitar.UseVisualStyleBackColor = True
        '
        'cmdSubir
        '
        Me.cmdSubir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSubir.Location = New System.Drawing.Point(858, 150)
        Me.cmdSubir.Name = "cmdSubir"
        Me.cmdSubir.Size = New System.Drawing.Size(114, 27)
        Me.cmdSubir.TabIndex = 5
        Me.cmdSubir.Text = "S&ubir"
        Me.cmdSubir.UseVisualStyleBackColor = True
        '
        'cmdBajar
        '
        Me.cmdBajar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBajar.Location = New System.Drawing.Point(858, 183)
        Me.cmdBajar.Name = "cmdBajar"
        Me.cmdBajar.Size = New System.Drawing.Size(114, 27)
        Me.cmdBajar.TabIndex = 6
        Me.cmdBajar.Text = "&Bajar"
        Me.cmdBajar.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlantillaToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 538)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'PlantillaToolStripStatusLabel
        '
        Me.PlantillaToolStripStatusLabel.Name = "PlantillaToolStripStatusLabel"
        Me.PlantillaToolStripStatusLabel.Size = New System.Drawing.Size(94, 17)
        Me.PlantillaToolStripStatusLabel.Text = "Plantilla nueva"
        '
        'frmInformesXMLDisenio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 560)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdBajar)
        Me.Controls.Add(Me.cmdSubir)
        Me.Controls.Add(Me.cmdQuitar)
        Me.Controls.Add(Me.cmdAgregar)
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmInformesXMLDisenio"
        Me.Text = "Diseño de reportes a medida"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tc.ResumeLayout(False)
        Me.TabPageColumnas.ResumeLayout(False)
        Me.TabPageParametros.ResumeLayout(False)
        Me.TabPageCortes.ResumeLayout(False)
        CType(Me.dgColumnas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgParametros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCortes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NuevaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AbrirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GuardarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents TabPageColumnas As System.Windows.Forms.TabPage
    Friend WithEvents TabPageParametros As System.Windows.Forms.TabPage
    Friend WithEvents TabPageCortes As System.Windows.Forms.TabPage
    Friend WithEvents dgColumnas As System.Windows.Forms.DataGridView
    Friend WithEvents dgcFormula As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTitulo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTitulo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTitulo3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLongitud As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcFormato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAlin As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents dgcTotaliza As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgParametros As System.Windows.Forms.DataGridView
    Friend WithEvents dgcNombreCampo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLeyendaParametro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcObligatorio As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgCortes As System.Windows.Forms.DataGridView
    Friend WithEvents dgcCampoCorte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLeyendaCorte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImprimirTitulo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cmdAgregar As System.Windows.Forms.Button
    Friend WithEvents cmdQuitar As System.Windows.Forms.Button
    Friend WithEvents cmdSubir As System.Windows.Forms.Button
    Friend WithEvents cmdBajar As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents PlantillaToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
End Class
