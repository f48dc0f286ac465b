<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMoimientosF1357F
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
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lvGrabados = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcLegajoGrabados = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcNombreGrabados = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcImpuestoGrabados = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcPagosCuentaGrabados = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcSaldoGrabados = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcPeriodoGrabados = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcComentariosGrabados = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevoToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelarToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.TodosToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.InvertirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.GenerarDDJJSIRADIGToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Location = New System.Drawing.Point(91, 75)
        Me.txtPeriodo.Mask = "0000/00"
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(68, 20)
        Me.txtPeriodo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "PERIODO"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 539)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(955, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(200, 16)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 111)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(955, 425)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lvGrabados)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(947, 399)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Grabados"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lvGrabados
        '
        Me.lvGrabados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvGrabados.CheckBoxes = True
        Me.lvGrabados.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.lvcLegajoGrabados, Me.lvcNombreGrabados, Me.lvcImpuestoGrabados, Me.lvcPagosCuentaGrabados, Me.lvcSaldoGrabados, Me.lvcPeriodoGrabados, Me.lvcComentariosGrabados})
        Me.lvGrabados.FullRowSelect = True
        Me.lvGrabados.GridLines = True
        Me.lvGrabados.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvGrabados.HideSelection = False
        Me.lvGrabados.Location = New System.Drawing.Point(7, 6)
        Me.lvGrabados.Name = "lvGrabados"
        Me.lvGrabados.Size = New System.Drawing.Size(934, 387)
        Me.lvGrabados.TabIndex = 2
        Me.lvGrabados.UseCompatibleStateImageBehavior = False
        Me.lvGrabados.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 20
        '
        'lvcLegajoGrabados
        '
        Me.lvcLegajoGrabados.Text = "LEGAJO"
        Me.lvcLegajoGrabados.Width = 80
        '
        'lvcNombreGrabados
        '
        Me.lvcNombreGrabados.Text = "NOMBRE"
        Me.lvcNombreGrabados.Width = 200
        '
        'lvcImpuestoGrabados
        '
        Me.lvcImpuestoGrabados.Text = "IMPUESTO"
        Me.lvcImpuestoGrabados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcImpuestoGrabados.Width = 100
        '
        'lvcPagosCuentaGrabados
        '
        Me.lvcPagosCuentaGrabados.Text = "RETENIDO"
        Me.lvcPagosCuentaGrabados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcPagosCuentaGrabados.Width = 100
        '
        'lvcSaldoGrabados
        '
        Me.lvcSaldoGrabados.Text = "SALDO"
        Me.lvcSaldoGrabados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcSaldoGrabados.Width = 100
        '
        'lvcPeriodoGrabados
        '
        Me.lvcPeriodoGrabados.Text = "PERIODO"
        Me.lvcPeriodoGrabados.Width = 100
        '
        'lvcComentariosGrabados
        '
        Me.lvcComentariosGrabados.Text = "COMENTARIOS"
        Me.lvcComentariosGrabados.Width = 1000
        '
        'txtTitulo
        '
        Me.txtTitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulo.ForeColor = System.Drawing.Color.White
        Me.txtTitulo.Location = New System.Drawing.Point(0, 0)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(955, 37)
        Me.txtTitulo.TabIndex = 11
        Me.txtTitulo.Text = "F1357 Final"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripButton1, Me.ToolStripSeparator1, Me.BorrarToolStripButton1, Me.ToolStripSeparator2, Me.CancelarToolStripButton2, Me.TodosToolStripButton1, Me.InvertirToolStripButton1, Me.ToolStripSeparator5, Me.ImprimirToolStripButton1, Me.ToolStripSeparator4, Me.GenerarDDJJSIRADIGToolStripButton1, Me.ToolStripSeparator3, Me.SalirToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 37)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(955, 25)
        Me.ToolStrip1.TabIndex = 12
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NuevoToolStripButton1
        '
        Me.NuevoToolStripButton1.Image = My.Resources.Resources.document_new
        Me.NuevoToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoToolStripButton1.Name = "NuevoToolStripButton1"
        Me.NuevoToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.NuevoToolStripButton1.Text = "&Nuevo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BorrarToolStripButton1
        '
        Me.BorrarToolStripButton1.Image = My.Resources.Resources.Delete
        Me.BorrarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarToolStripButton1.Name = "BorrarToolStripButton1"
        Me.BorrarToolStripButton1.Size = New System.Drawing.Size(59, 22)
        Me.BorrarToolStripButton1.Text = "&Borrar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'CancelarToolStripButton2
        '
        Me.CancelarToolStripButton2.Image = My.Resources.Resources.stopp
        Me.CancelarToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CancelarToolStripButton2.Name = "CancelarToolStripButton2"
        Me.CancelarToolStripButton2.Size = New System.Drawing.Size(73, 22)
        Me.CancelarToolStripButton2.Text = "&Cancelar"
        Me.CancelarToolStripButton2.Visible = False
        '
        'TodosToolStripButton1
        '
        Me.TodosToolStripButton1.Image = My.Resources.Resources.selection
        Me.TodosToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TodosToolStripButton1.Name = "TodosToolStripButton1"
        Me.TodosToolStripButton1.Size = New System.Drawing.Size(115, 22)
        Me.TodosToolStripButton1.Text = "&Seleccionar todo"
        '
        'InvertirToolStripButton1
        '
        Me.InvertirToolStripButton1.Image = My.Resources.Resources.selection
        Me.InvertirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.InvertirToolStripButton1.Name = "InvertirToolStripButton1"
        Me.InvertirToolStripButton1.Size = New System.Drawing.Size(64, 22)
        Me.InvertirToolStripButton1.Text = "&Invertir"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ImprimirToolStripButton1
        '
        Me.ImprimirToolStripButton1.Image = My.Resources.Resources.Printer
        Me.ImprimirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImprimirToolStripButton1.Name = "ImprimirToolStripButton1"
        Me.ImprimirToolStripButton1.Size = New System.Drawing.Size(73, 22)
        Me.ImprimirToolStripButton1.Text = "&Imprimir"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'GenerarDDJJSIRADIGToolStripButton1
        '
        Me.GenerarDDJJSIRADIGToolStripButton1.Image = My.Resources.Resources.disk_blue
        Me.GenerarDDJJSIRADIGToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GenerarDDJJSIRADIGToolStripButton1.Name = "GenerarDDJJSIRADIGToolStripButton1"
        Me.GenerarDDJJSIRADIGToolStripButton1.Size = New System.Drawing.Size(84, 22)
        Me.GenerarDDJJSIRADIGToolStripButton1.Text = "&DDJJ F1357"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton1
        '
        Me.SalirToolStripButton1.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton1.Name = "SalirToolStripButton1"
        Me.SalirToolStripButton1.Size = New System.Drawing.Size(49, 22)
        Me.SalirToolStripButton1.Text = "&Salir"
        '
        'frmMoimientosF1357F
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(955, 561)
        Me.Controls.Add(Me.txtPeriodo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmMoimientosF1357F"
        Me.Text = "F1357 - Liquidación de ganancias final"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPeriodo As MaskedTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents lvGrabados As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents lvcLegajoGrabados As ColumnHeader
    Friend WithEvents lvcNombreGrabados As ColumnHeader
    Friend WithEvents lvcImpuestoGrabados As ColumnHeader
    Friend WithEvents lvcPagosCuentaGrabados As ColumnHeader
    Friend WithEvents lvcSaldoGrabados As ColumnHeader
    Friend WithEvents lvcComentariosGrabados As ColumnHeader
    Friend WithEvents ToolStripProgressBar1 As ToolStripProgressBar
    Friend WithEvents lvcPeriodoGrabados As ColumnHeader
    Friend WithEvents txtTitulo As Label
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents NuevoToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents SalirToolStripButton1 As ToolStripButton
    Friend WithEvents CancelarToolStripButton2 As ToolStripButton
    Friend WithEvents BorrarToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ImprimirToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents TodosToolStripButton1 As ToolStripButton
    Friend WithEvents InvertirToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents GenerarDDJJSIRADIGToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
End Class
