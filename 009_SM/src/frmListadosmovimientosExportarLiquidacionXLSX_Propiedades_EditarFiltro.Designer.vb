<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListadosmovimientosExportarLiquidacionXLSX_Propiedades_EditarFiltro
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.txtCondicion = New System.Windows.Forms.TextBox()
    Me.lv = New System.Windows.Forms.ListView()
    Me.lvc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.lvcCampo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.lvcLeyenda = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.cmdCancelar = New System.Windows.Forms.Button()
    Me.cmdAceptar = New System.Windows.Forms.Button()
    Me.Button1 = New System.Windows.Forms.Button()
    Me.Button2 = New System.Windows.Forms.Button()
    Me.Button3 = New System.Windows.Forms.Button()
    Me.Button4 = New System.Windows.Forms.Button()
    Me.Button5 = New System.Windows.Forms.Button()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
    Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.Button6 = New System.Windows.Forms.Button()
    Me.Button7 = New System.Windows.Forms.Button()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
    Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
    Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.StatusStrip1.SuspendLayout()
    Me.ContextMenuStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'txtCondicion
    '
    Me.txtCondicion.Location = New System.Drawing.Point(13, 321)
    Me.txtCondicion.Multiline = True
    Me.txtCondicion.Name = "txtCondicion"
    Me.txtCondicion.Size = New System.Drawing.Size(534, 88)
    Me.txtCondicion.TabIndex = 1
    '
    'lv
    '
    Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvc, Me.lvcCampo, Me.lvcLeyenda})
    Me.lv.ContextMenuStrip = Me.ContextMenuStrip1
    Me.lv.FullRowSelect = True
    Me.lv.GridLines = True
    Me.lv.HideSelection = False
    Me.lv.Location = New System.Drawing.Point(12, 12)
    Me.lv.Name = "lv"
    Me.lv.Size = New System.Drawing.Size(534, 274)
    Me.lv.TabIndex = 0
    Me.lv.UseCompatibleStateImageBehavior = False
    Me.lv.View = System.Windows.Forms.View.Details
    '
    'lvc
    '
    Me.lvc.Text = ""
    Me.lvc.Width = 0
    '
    'lvcCampo
    '
    Me.lvcCampo.Text = "CAMPO"
    Me.lvcCampo.Width = 150
    '
    'lvcLeyenda
    '
    Me.lvcLeyenda.Text = "LEYENDA"
    Me.lvcLeyenda.Width = 350
    '
    'cmdCancelar
    '
    Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.cmdCancelar.Location = New System.Drawing.Point(552, 46)
    Me.cmdCancelar.Name = "cmdCancelar"
    Me.cmdCancelar.Size = New System.Drawing.Size(109, 28)
    Me.cmdCancelar.TabIndex = 3
    Me.cmdCancelar.Text = "&Cancelar"
    Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.cmdCancelar.UseVisualStyleBackColor = True
    '
    'cmdAceptar
    '
    Me.cmdAceptar.Location = New System.Drawing.Point(552, 12)
    Me.cmdAceptar.Name = "cmdAceptar"
    Me.cmdAceptar.Size = New System.Drawing.Size(109, 28)
    Me.cmdAceptar.TabIndex = 2
    Me.cmdAceptar.Text = "&Aceptar"
    Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.cmdAceptar.UseVisualStyleBackColor = True
    '
    'Button1
    '
    Me.Button1.Location = New System.Drawing.Point(12, 292)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(25, 23)
    Me.Button1.TabIndex = 88
    Me.Button1.TabStop = False
    Me.Button1.Text = "="
    Me.ToolTip1.SetToolTip(Me.Button1, "Igual que")
    Me.Button1.UseVisualStyleBackColor = True
    '
    'Button2
    '
    Me.Button2.Location = New System.Drawing.Point(43, 292)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(25, 23)
    Me.Button2.TabIndex = 89
    Me.Button2.TabStop = False
    Me.Button2.Text = "<"
    Me.ToolTip1.SetToolTip(Me.Button2, "Menor que")
    Me.Button2.UseVisualStyleBackColor = True
    '
    'Button3
    '
    Me.Button3.Location = New System.Drawing.Point(74, 292)
    Me.Button3.Name = "Button3"
    Me.Button3.Size = New System.Drawing.Size(25, 23)
    Me.Button3.TabIndex = 90
    Me.Button3.TabStop = False
    Me.Button3.Text = ">"
    Me.ToolTip1.SetToolTip(Me.Button3, "Mayor que")
    Me.Button3.UseVisualStyleBackColor = True
    '
    'Button4
    '
    Me.Button4.Location = New System.Drawing.Point(105, 292)
    Me.Button4.Name = "Button4"
    Me.Button4.Size = New System.Drawing.Size(31, 23)
    Me.Button4.TabIndex = 91
    Me.Button4.TabStop = False
    Me.Button4.Text = "<="
    Me.ToolTip1.SetToolTip(Me.Button4, "Menor o igual que")
    Me.Button4.UseVisualStyleBackColor = True
    '
    'Button5
    '
    Me.Button5.Location = New System.Drawing.Point(142, 292)
    Me.Button5.Name = "Button5"
    Me.Button5.Size = New System.Drawing.Size(31, 23)
    Me.Button5.TabIndex = 92
    Me.Button5.TabStop = False
    Me.Button5.Text = ">="
    Me.ToolTip1.SetToolTip(Me.Button5, "Mayor o igual que")
    Me.Button5.UseVisualStyleBackColor = True
    '
    'StatusStrip1
    '
    Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
    Me.StatusStrip1.Location = New System.Drawing.Point(0, 476)
    Me.StatusStrip1.Name = "StatusStrip1"
    Me.StatusStrip1.Size = New System.Drawing.Size(668, 22)
    Me.StatusStrip1.TabIndex = 93
    Me.StatusStrip1.Text = "StatusStrip1"
    '
    'ToolStripStatusLabel1
    '
    Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
    Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
    Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
    '
    'ToolStripStatusLabel2
    '
    Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
    Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(10, 17)
    Me.ToolStripStatusLabel2.Text = "|"
    '
    'ToolStripStatusLabel3
    '
    Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
    Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(432, 17)
    Me.ToolStripStatusLabel3.Text = "Haga doble click sobre el campo y concatenelos mediante operadores AND y OR"
    '
    'Button6
    '
    Me.Button6.Location = New System.Drawing.Point(449, 292)
    Me.Button6.Name = "Button6"
    Me.Button6.Size = New System.Drawing.Size(46, 23)
    Me.Button6.TabIndex = 94
    Me.Button6.TabStop = False
    Me.Button6.Text = "AND"
    Me.ToolTip1.SetToolTip(Me.Button6, "Operador lógico ""Y""")
    Me.Button6.UseVisualStyleBackColor = True
    '
    'Button7
    '
    Me.Button7.Location = New System.Drawing.Point(501, 292)
    Me.Button7.Name = "Button7"
    Me.Button7.Size = New System.Drawing.Size(46, 23)
    Me.Button7.TabIndex = 95
    Me.Button7.TabStop = False
    Me.Button7.Text = "OR"
    Me.ToolTip1.SetToolTip(Me.Button7, "Operador lógico ""O""")
    Me.Button7.UseVisualStyleBackColor = True
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.ForeColor = System.Drawing.Color.Navy
    Me.Label1.Location = New System.Drawing.Point(12, 450)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(492, 13)
    Me.Label1.TabIndex = 96
    Me.Label1.Text = "De haber errores en la sintaxis  le serán informadas en tiempo de ejecución de la" & _
    " cadena de Condición."
    '
    'ShapeContainer1
    '
    Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
    Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
    Me.ShapeContainer1.Name = "ShapeContainer1"
    Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
    Me.ShapeContainer1.Size = New System.Drawing.Size(668, 498)
    Me.ShapeContainer1.TabIndex = 97
    Me.ShapeContainer1.TabStop = False
    '
    'LineShape1
    '
    Me.LineShape1.BorderColor = System.Drawing.Color.Gray
    Me.LineShape1.Name = "LineShape1"
    Me.LineShape1.X1 = 10
    Me.LineShape1.X2 = 650
    Me.LineShape1.Y1 = 433
    Me.LineShape1.Y2 = 433
    '
    'ContextMenuStrip1
    '
    Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
    Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
    Me.ContextMenuStrip1.Size = New System.Drawing.Size(247, 26)
    '
    'ToolStripMenuItem1
    '
    Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
    Me.ToolStripMenuItem1.Size = New System.Drawing.Size(246, 22)
    Me.ToolStripMenuItem1.Text = "Insertar el campo en la condicón"
    '
    'frmListadosmovimientosExportarXLSX_Propiedades_EditarFiltro
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.cmdCancelar
    Me.ClientSize = New System.Drawing.Size(668, 498)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Button7)
    Me.Controls.Add(Me.Button6)
    Me.Controls.Add(Me.StatusStrip1)
    Me.Controls.Add(Me.Button5)
    Me.Controls.Add(Me.Button4)
    Me.Controls.Add(Me.Button3)
    Me.Controls.Add(Me.Button2)
    Me.Controls.Add(Me.Button1)
    Me.Controls.Add(Me.cmdCancelar)
    Me.Controls.Add(Me.cmdAceptar)
    Me.Controls.Add(Me.lv)
    Me.Controls.Add(Me.txtCondicion)
    Me.Controls.Add(Me.ShapeContainer1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Name = "frmListadosmovimientosExportarXLSX_Propiedades_EditarFiltro"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Editar filtro"
    Me.StatusStrip1.ResumeLayout(False)
    Me.StatusStrip1.PerformLayout()
    Me.ContextMenuStrip1.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents txtCondicion As System.Windows.Forms.TextBox
  Friend WithEvents lv As System.Windows.Forms.ListView
  Friend WithEvents lvc As System.Windows.Forms.ColumnHeader
  Friend WithEvents lvcCampo As System.Windows.Forms.ColumnHeader
  Friend WithEvents lvcLeyenda As System.Windows.Forms.ColumnHeader
  Friend WithEvents cmdCancelar As System.Windows.Forms.Button
  Friend WithEvents cmdAceptar As System.Windows.Forms.Button
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents Button2 As System.Windows.Forms.Button
  Friend WithEvents Button3 As System.Windows.Forms.Button
  Friend WithEvents Button4 As System.Windows.Forms.Button
  Friend WithEvents Button5 As System.Windows.Forms.Button
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
  Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents Button6 As System.Windows.Forms.Button
  Friend WithEvents Button7 As System.Windows.Forms.Button
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
  Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
  Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
