<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListadosMovimientosExportarSumarizadoXLSX_agregar_campos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListadosMovimientosExportarSumarizadoXLSX_agregar_campos))
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lv = New System.Windows.Forms.ListView()
        Me.lvc1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcCampo1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcLeyenda1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTipo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.DatosLegajosToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PadronConceptosToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConceptosLiquidadosToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TotalizaToolStripButton = New System.Windows.Forms.ToolStripComboBox()
        Me.cmdTodo = New System.Windows.Forms.Button()
        Me.cmdNinguno = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(483, 422)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(113, 28)
        Me.cmdCancelar.TabIndex = 1
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(364, 422)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(113, 28)
        Me.cmdAceptar.TabIndex = 0
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(601, 462)
        Me.ShapeContainer1.TabIndex = 86
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.Color.Gray
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 12
        Me.LineShape1.X2 = 593
        Me.LineShape1.Y1 = 410
        Me.LineShape1.Y2 = 410
        '
        'lv
        '
        Me.lv.CheckBoxes = True
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvc1, Me.lvcCampo1, Me.lvcLeyenda1, Me.lvcTipo})
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.HideSelection = False
        Me.lv.Location = New System.Drawing.Point(12, 30)
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(584, 363)
        Me.lv.TabIndex = 91
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'lvc1
        '
        Me.lvc1.Text = ""
        Me.lvc1.Width = 20
        '
        'lvcCampo1
        '
        Me.lvcCampo1.Width = 0
        '
        'lvcLeyenda1
        '
        Me.lvcLeyenda1.Text = "LEYENDA"
        Me.lvcLeyenda1.Width = 550
        '
        'lvcTipo
        '
        Me.lvcTipo.Text = ""
        Me.lvcTipo.Width = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatosLegajosToolStripButton, Me.ToolStripSeparator3, Me.PadronConceptosToolStripButton, Me.ToolStripSeparator2, Me.ConceptosLiquidadosToolStripButton, Me.ToolStripSeparator1, Me.TotalizaToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(601, 27)
        Me.ToolStrip1.TabIndex = 92
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'DatosLegajosToolStripButton
        '
        Me.DatosLegajosToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DatosLegajosToolStripButton.Image = CType(resources.GetObject("DatosLegajosToolStripButton.Image"), System.Drawing.Image)
        Me.DatosLegajosToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DatosLegajosToolStripButton.Name = "DatosLegajosToolStripButton"
        Me.DatosLegajosToolStripButton.Size = New System.Drawing.Size(95, 24)
        Me.DatosLegajosToolStripButton.Text = "&Datos del legajo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 27)
        '
        'PadronConceptosToolStripButton
        '
        Me.PadronConceptosToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PadronConceptosToolStripButton.Image = CType(resources.GetObject("PadronConceptosToolStripButton.Image"), System.Drawing.Image)
        Me.PadronConceptosToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PadronConceptosToolStripButton.Name = "PadronConceptosToolStripButton"
        Me.PadronConceptosToolStripButton.Size = New System.Drawing.Size(123, 24)
        Me.PadronConceptosToolStripButton.Text = "Padrón de conceptos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'ConceptosLiquidadosToolStripButton
        '
        Me.ConceptosLiquidadosToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ConceptosLiquidadosToolStripButton.Image = CType(resources.GetObject("ConceptosLiquidadosToolStripButton.Image"), System.Drawing.Image)
        Me.ConceptosLiquidadosToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConceptosLiquidadosToolStripButton.Name = "ConceptosLiquidadosToolStripButton"
        Me.ConceptosLiquidadosToolStripButton.Size = New System.Drawing.Size(126, 24)
        Me.ConceptosLiquidadosToolStripButton.Text = "Conceptos liquidados"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'TotalizaToolStripButton
        '
        Me.TotalizaToolStripButton.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TotalizaToolStripButton.Items.AddRange(New Object() {"1 - Totaliza la columna", "2 - No totaliza la columna"})
        Me.TotalizaToolStripButton.Name = "TotalizaToolStripButton"
        Me.TotalizaToolStripButton.Size = New System.Drawing.Size(220, 23)
        '
        'cmdTodo
        '
        Me.cmdTodo.Location = New System.Drawing.Point(12, 425)
        Me.cmdTodo.Name = "cmdTodo"
        Me.cmdTodo.Size = New System.Drawing.Size(109, 23)
        Me.cmdTodo.TabIndex = 93
        Me.cmdTodo.Text = "&Todo"
        Me.cmdTodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdTodo.UseVisualStyleBackColor = True
        '
        'cmdNinguno
        '
        Me.cmdNinguno.Location = New System.Drawing.Point(127, 425)
        Me.cmdNinguno.Name = "cmdNinguno"
        Me.cmdNinguno.Size = New System.Drawing.Size(109, 23)
        Me.cmdNinguno.TabIndex = 94
        Me.cmdNinguno.Text = "&Ninguno"
        Me.cmdNinguno.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNinguno.UseVisualStyleBackColor = True
        '
        'frmListadosMovimientosExportarSumarizadoXLSX_agregar_campos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(601, 462)
        Me.Controls.Add(Me.cmdNinguno)
        Me.Controls.Add(Me.cmdTodo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lv)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmListadosMovimientosExportarSumarizadoXLSX_agregar_campos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Campos"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents lvc1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCampo1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcLeyenda1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents DatosLegajosToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PadronConceptosToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConceptosLiquidadosToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TotalizaToolStripButton As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lvcTipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdTodo As System.Windows.Forms.Button
    Friend WithEvents cmdNinguno As System.Windows.Forms.Button
End Class
