<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInformesXMLDisenio_ColumnasCampos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInformesXMLDisenio_ColumnasCampos))
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.lv = New System.Windows.Forms.ListView()
        Me.lvc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcCampo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTitulo1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTitulo2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTitulo3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcAncho = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcFormato = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcAlineado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTotaliza = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TodosToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.NingunoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.InvertirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(804, 28)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(105, 28)
        Me.cmdAceptar.TabIndex = 1
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(804, 62)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(105, 28)
        Me.cmdCancelar.TabIndex = 2
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'lv
        '
        Me.lv.CheckBoxes = True
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvc, Me.lvcCampo, Me.lvcTitulo1, Me.lvcTitulo2, Me.lvcTitulo3, Me.lvcAncho, Me.lvcFormato, Me.lvcAlineado, Me.lvcTotaliza})
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.HideSelection = False
        Me.lv.Location = New System.Drawing.Point(12, 28)
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(788, 531)
        Me.lv.TabIndex = 3
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'lvc
        '
        Me.lvc.Text = ""
        Me.lvc.Width = 30
        '
        'lvcCampo
        '
        Me.lvcCampo.Text = "CAMPO"
        Me.lvcCampo.Width = 100
        '
        'lvcTitulo1
        '
        Me.lvcTitulo1.Text = "TITULO 1"
        Me.lvcTitulo1.Width = 100
        '
        'lvcTitulo2
        '
        Me.lvcTitulo2.Text = "TITULO 2"
        Me.lvcTitulo2.Width = 100
        '
        'lvcTitulo3
        '
        Me.lvcTitulo3.Text = "TITULO 3"
        Me.lvcTitulo3.Width = 100
        '
        'lvcAncho
        '
        Me.lvcAncho.Text = "ANCHO"
        '
        'lvcFormato
        '
        Me.lvcFormato.Text = "FORMATO"
        Me.lvcFormato.Width = 90
        '
        'lvcAlineado
        '
        Me.lvcAlineado.Text = "ALINEADO"
        Me.lvcAlineado.Width = 70
        '
        'lvcTotaliza
        '
        Me.lvcTotaliza.Text = "TOTALIZA"
        Me.lvcTotaliza.Width = 100
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TodosToolStripButton, Me.ToolStripSeparator1, Me.NingunoToolStripButton, Me.ToolStripSeparator2, Me.InvertirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(921, 25)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TodosToolStripButton
        '
        Me.TodosToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TodosToolStripButton.Image = CType(resources.GetObject("TodosToolStripButton.Image"), System.Drawing.Image)
        Me.TodosToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TodosToolStripButton.Name = "TodosToolStripButton"
        Me.TodosToolStripButton.Size = New System.Drawing.Size(81, 22)
        Me.TodosToolStripButton.Text = "Marcar todos"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'NingunoToolStripButton
        '
        Me.NingunoToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.NingunoToolStripButton.Image = CType(resources.GetObject("NingunoToolStripButton.Image"), System.Drawing.Image)
        Me.NingunoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NingunoToolStripButton.Name = "NingunoToolStripButton"
        Me.NingunoToolStripButton.Size = New System.Drawing.Size(100, 22)
        Me.NingunoToolStripButton.Text = "Desmarcar todos"
        '
        'InvertirToolStripButton
        '
        Me.InvertirToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.InvertirToolStripButton.Image = CType(resources.GetObject("InvertirToolStripButton.Image"), System.Drawing.Image)
        Me.InvertirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.InvertirToolStripButton.Name = "InvertirToolStripButton"
        Me.InvertirToolStripButton.Size = New System.Drawing.Size(100, 22)
        Me.InvertirToolStripButton.Text = "&Invertir selección"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'frmInformesXMLDisenio_ColumnasCampos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(921, 572)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lv)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInformesXMLDisenio_ColumnasCampos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Campos de la base de datos"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents lvc As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCampo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcTitulo1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcTitulo2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcTitulo3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcAncho As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcFormato As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcAlineado As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcTotaliza As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TodosToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NingunoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InvertirToolStripButton As System.Windows.Forms.ToolStripButton
End Class
