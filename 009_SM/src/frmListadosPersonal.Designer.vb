<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListadosPersonal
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ImpresoraToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExcelToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeleccionarTodoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeseleccionarTodoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkActivos = New System.Windows.Forms.CheckBox()
        Me.tc = New System.Windows.Forms.TabControl()
        Me.TabPageNoAgrupado = New System.Windows.Forms.TabPage()
        Me.TabPageArea = New System.Windows.Forms.TabPage()
        Me.TabPageCategoria = New System.Windows.Forms.TabPage()
        Me.TabPageConvenio = New System.Windows.Forms.TabPage()
        Me.TabPageSituacion = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lvAreas = New System.Windows.Forms.ListView()
        Me.lvcArea = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcAreaCodigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcAreaDescripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvCategorias = New System.Windows.Forms.ListView()
        Me.lvcCategoria = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcCategoriaCodigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcCategoriaDescripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvConvenios = New System.Windows.Forms.ListView()
        Me.lvcConvenio = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcConvenioCodigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcConvenioDescripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvSituacion = New System.Windows.Forms.ListView()
        Me.lvcSituacion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcSituacionCodigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcSituacionDescripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tc.SuspendLayout()
        Me.TabPageNoAgrupado.SuspendLayout()
        Me.TabPageArea.SuspendLayout()
        Me.TabPageCategoria.SuspendLayout()
        Me.TabPageConvenio.SuspendLayout()
        Me.TabPageSituacion.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImpresoraToolStripButton, Me.ToolStripSeparator1, Me.ExcelToolStripButton, Me.ToolStripSeparator2, Me.SeleccionarTodoToolStripButton, Me.ToolStripSeparator3, Me.DeseleccionarTodoToolStripButton, Me.ToolStripSeparator4, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(794, 25)
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ImpresoraToolStripButton
        '
        Me.ImpresoraToolStripButton.Image = My.Resources.Resources.Printer
        Me.ImpresoraToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImpresoraToolStripButton.Name = "ImpresoraToolStripButton"
        Me.ImpresoraToolStripButton.Size = New System.Drawing.Size(94, 22)
        Me.ImpresoraToolStripButton.Text = "&Impresora"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ExcelToolStripButton
        '
        Me.ExcelToolStripButton.Image = My.Resources.Resources.Excel1
        Me.ExcelToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExcelToolStripButton.Name = "ExcelToolStripButton"
        Me.ExcelToolStripButton.Size = New System.Drawing.Size(66, 22)
        Me.ExcelToolStripButton.Text = "&Excel"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'SeleccionarTodoToolStripButton
        '
        Me.SeleccionarTodoToolStripButton.Image = My.Resources.Resources.check
        Me.SeleccionarTodoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SeleccionarTodoToolStripButton.Name = "SeleccionarTodoToolStripButton"
        Me.SeleccionarTodoToolStripButton.Size = New System.Drawing.Size(136, 22)
        Me.SeleccionarTodoToolStripButton.Text = "Seleccionar todo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'DeseleccionarTodoToolStripButton
        '
        Me.DeseleccionarTodoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DeseleccionarTodoToolStripButton.Name = "DeseleccionarTodoToolStripButton"
        Me.DeseleccionarTodoToolStripButton.Size = New System.Drawing.Size(132, 22)
        Me.DeseleccionarTodoToolStripButton.Text = "Deseleccionar todo"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(48, 22)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkActivos)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 31)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(776, 42)
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = ""
        '
        'chkActivos
        '
        Me.chkActivos.AutoSize = True
        Me.chkActivos.Location = New System.Drawing.Point(10, 16)
        Me.chkActivos.Name = "chkActivos"
        Me.chkActivos.Size = New System.Drawing.Size(130, 17)
        Me.chkActivos.Text = "Sólo legajos activos"
        Me.chkActivos.UseVisualStyleBackColor = True
        Me.chkActivos.Checked = True
        Me.chkActivos.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'tc
        '
        Me.tc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tc.Controls.Add(Me.TabPageSituacion)
        Me.tc.Controls.Add(Me.TabPageConvenio)
        Me.tc.Controls.Add(Me.TabPageCategoria)
        Me.tc.Controls.Add(Me.TabPageArea)
        Me.tc.Controls.Add(Me.TabPageNoAgrupado)
        Me.tc.Location = New System.Drawing.Point(9, 79)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(776, 368)
        '
        'TabPageNoAgrupado
        '
        Me.TabPageNoAgrupado.Controls.Add(Me.Label2)
        Me.TabPageNoAgrupado.Location = New System.Drawing.Point(4, 22)
        Me.TabPageNoAgrupado.Name = "TabPageNoAgrupado"
        Me.TabPageNoAgrupado.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageNoAgrupado.Size = New System.Drawing.Size(768, 342)
        Me.TabPageNoAgrupado.Text = "No agrupado"
        Me.TabPageNoAgrupado.UseVisualStyleBackColor = True
        '
        'TabPageArea
        '
        Me.TabPageArea.Controls.Add(Me.lvAreas)
        Me.TabPageArea.Location = New System.Drawing.Point(4, 22)
        Me.TabPageArea.Name = "TabPageArea"
        Me.TabPageArea.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageArea.Size = New System.Drawing.Size(768, 342)
        Me.TabPageArea.Text = "Agrupado por Area"
        Me.TabPageArea.UseVisualStyleBackColor = True
        '
        'TabPageCategoria
        '
        Me.TabPageCategoria.Controls.Add(Me.lvCategorias)
        Me.TabPageCategoria.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCategoria.Name = "TabPageCategoria"
        Me.TabPageCategoria.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCategoria.Size = New System.Drawing.Size(768, 342)
        Me.TabPageCategoria.Text = "Agrupado por Categoria"
        Me.TabPageCategoria.UseVisualStyleBackColor = True
        '
        'TabPageConvenio
        '
        Me.TabPageConvenio.Controls.Add(Me.lvConvenios)
        Me.TabPageConvenio.Location = New System.Drawing.Point(4, 22)
        Me.TabPageConvenio.Name = "TabPageConvenio"
        Me.TabPageConvenio.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageConvenio.Size = New System.Drawing.Size(768, 342)
        Me.TabPageConvenio.Text = "Agrupado por Convenio"
        Me.TabPageConvenio.UseVisualStyleBackColor = True
        '
        'TabPageSituacion
        '
        Me.TabPageSituacion.Controls.Add(Me.lvSituacion)
        Me.TabPageSituacion.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSituacion.Name = "TabPageSituacion"
        Me.TabPageSituacion.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSituacion.Size = New System.Drawing.Size(768, 342)
        Me.TabPageSituacion.Text = "Agrupado por Situación de Revista"
        Me.TabPageSituacion.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 13)
        Me.Label2.Text = "Incluye a todos los legajos."
        '
        'lvAreas
        '
        Me.lvAreas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvAreas.CheckBoxes = True
        Me.lvAreas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvcArea, Me.lvcAreaCodigo, Me.lvcAreaDescripcion})
        Me.lvAreas.FullRowSelect = True
        Me.lvAreas.GridLines = True
        Me.lvAreas.HideSelection = False
        Me.lvAreas.Location = New System.Drawing.Point(3, 3)
        Me.lvAreas.Name = "lvAreas"
        Me.lvAreas.Size = New System.Drawing.Size(762, 336)
        Me.lvAreas.UseCompatibleStateImageBehavior = False
        Me.lvAreas.View = System.Windows.Forms.View.Details
        '
        'lvcArea
        '
        Me.lvcArea.Text = ""
        Me.lvcArea.Width = 30
        '
        'lvcAreaCodigo
        '
        Me.lvcAreaCodigo.Text = "CODIGO"
        Me.lvcAreaCodigo.Width = 100
        '
        'lvcAreaDescripcion
        '
        Me.lvcAreaDescripcion.Text = "DESCRIPCION"
        Me.lvcAreaDescripcion.Width = 400
        '
        'lvCategorias
        '
        Me.lvCategorias.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvCategorias.CheckBoxes = True
        Me.lvCategorias.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvcCategoria, Me.lvcCategoriaCodigo, Me.lvcCategoriaDescripcion})
        Me.lvCategorias.FullRowSelect = True
        Me.lvCategorias.GridLines = True
        Me.lvCategorias.HideSelection = False
        Me.lvCategorias.Location = New System.Drawing.Point(3, 3)
        Me.lvCategorias.Name = "lvCategorias"
        Me.lvCategorias.Size = New System.Drawing.Size(762, 336)
        Me.lvCategorias.UseCompatibleStateImageBehavior = False
        Me.lvCategorias.View = System.Windows.Forms.View.Details
        '
        'lvcCategoria
        '
        Me.lvcCategoria.Text = ""
        Me.lvcCategoria.Width = 30
        '
        'lvcCategoriaCodigo
        '
        Me.lvcCategoriaCodigo.Text = "CODIGO"
        Me.lvcCategoriaCodigo.Width = 100
        '
        'lvcCategoriaDescripcion
        '
        Me.lvcCategoriaDescripcion.Text = "DESCRIPCION"
        Me.lvcCategoriaDescripcion.Width = 400
        '
        'lvConvenios
        '
        Me.lvConvenios.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvConvenios.CheckBoxes = True
        Me.lvConvenios.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvcConvenio, Me.lvcConvenioCodigo, Me.lvcConvenioDescripcion})
        Me.lvConvenios.FullRowSelect = True
        Me.lvConvenios.GridLines = True
        Me.lvConvenios.HideSelection = False
        Me.lvConvenios.Location = New System.Drawing.Point(3, 3)
        Me.lvConvenios.Name = "lvConvenios"
        Me.lvConvenios.Size = New System.Drawing.Size(762, 336)
        Me.lvConvenios.UseCompatibleStateImageBehavior = False
        Me.lvConvenios.View = System.Windows.Forms.View.Details
        '
        'lvcConvenio
        '
        Me.lvcConvenio.Text = ""
        Me.lvcConvenio.Width = 30
        '
        'lvcConvenioCodigo
        '
        Me.lvcConvenioCodigo.Text = "CODIGO"
        Me.lvcConvenioCodigo.Width = 100
        '
        'lvcConvenioDescripcion
        '
        Me.lvcConvenioDescripcion.Text = "DESCRIPCION"
        Me.lvcConvenioDescripcion.Width = 400
        '
        'lvSituacion
        '
        Me.lvSituacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvSituacion.CheckBoxes = True
        Me.lvSituacion.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvcSituacion, Me.lvcSituacionCodigo, Me.lvcSituacionDescripcion})
        Me.lvSituacion.FullRowSelect = True
        Me.lvSituacion.GridLines = True
        Me.lvSituacion.HideSelection = False
        Me.lvSituacion.Location = New System.Drawing.Point(3, 3)
        Me.lvSituacion.Name = "lvSituacion"
        Me.lvSituacion.Size = New System.Drawing.Size(762, 336)
        Me.lvSituacion.UseCompatibleStateImageBehavior = False
        Me.lvSituacion.View = System.Windows.Forms.View.Details
        '
        'lvcSituacion
        '
        Me.lvcSituacion.Text = ""
        Me.lvcSituacion.Width = 30
        '
        'lvcSituacionCodigo
        '
        Me.lvcSituacionCodigo.Text = "CODIGO"
        Me.lvcSituacionCodigo.Width = 100
        '
        'lvcSituacionDescripcion
        '
        Me.lvcSituacionDescripcion.Text = "DESCRIPCION"
        Me.lvcSituacionDescripcion.Width = 400
        '
        'SaveDlg
        '
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 450)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(794, 22)
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(0, 700)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(75, 23)
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'frmListadosPersonal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(794, 472)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmListadosPersonal"
        Me.Text = "Listado de personal"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tc.ResumeLayout(False)
        Me.tc.PerformLayout()
        Me.TabPageNoAgrupado.ResumeLayout(False)
        Me.TabPageNoAgrupado.PerformLayout()
        Me.TabPageArea.ResumeLayout(False)
        Me.TabPageArea.PerformLayout()
        Me.TabPageCategoria.ResumeLayout(False)
        Me.TabPageCategoria.PerformLayout()
        Me.TabPageConvenio.ResumeLayout(False)
        Me.TabPageConvenio.PerformLayout()
        Me.TabPageSituacion.ResumeLayout(False)
        Me.TabPageSituacion.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ImpresoraToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExcelToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeleccionarTodoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeseleccionarTodoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkActivos As System.Windows.Forms.CheckBox
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents TabPageNoAgrupado As System.Windows.Forms.TabPage
    Friend WithEvents TabPageArea As System.Windows.Forms.TabPage
    Friend WithEvents TabPageCategoria As System.Windows.Forms.TabPage
    Friend WithEvents TabPageConvenio As System.Windows.Forms.TabPage
    Friend WithEvents TabPageSituacion As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lvAreas As System.Windows.Forms.ListView
    Friend WithEvents lvcArea As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcAreaCodigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcAreaDescripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvCategorias As System.Windows.Forms.ListView
    Friend WithEvents lvcCategoria As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCategoriaCodigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCategoriaDescripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvConvenios As System.Windows.Forms.ListView
    Friend WithEvents lvcConvenio As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcConvenioCodigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcConvenioDescripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvSituacion As System.Windows.Forms.ListView
    Friend WithEvents lvcSituacion As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcSituacionCodigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcSituacionDescripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
End Class
