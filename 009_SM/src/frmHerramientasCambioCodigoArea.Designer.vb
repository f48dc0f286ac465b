<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHerramientasCambioCodigoArea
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
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS"}, -1)
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_RECIBOS"}, -1)
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_PLANILLAS"}, -1)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarArea = New System.Windows.Forms.Button()
        Me.txtDescripcion_original = New System.Windows.Forms.Label()
        Me.txtCodigo_area_original = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lv = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtDescripcion_nuevo = New System.Windows.Forms.Label()
        Me.txtCodigo_area = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmdIniciar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdBuscarArea)
        Me.GroupBox1.Controls.Add(Me.txtDescripcion_original)
        Me.GroupBox1.Controls.Add(Me.txtCodigo_area_original)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 16)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 65)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Qué area desea renumerar"
        '
        'cmdBuscarArea
        '
        Me.cmdBuscarArea.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarArea.BackgroundImage = Global.SM.My.Resources.Resources.Buscar
        Me.cmdBuscarArea.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarArea.FlatAppearance.BorderSize = 0
        Me.cmdBuscarArea.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarArea.ImageKey = "CP 09.ico"
        Me.cmdBuscarArea.Location = New System.Drawing.Point(247, 27)
        Me.cmdBuscarArea.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdBuscarArea.Name = "cmdBuscarArea"
        Me.cmdBuscarArea.Size = New System.Drawing.Size(27, 22)
        Me.cmdBuscarArea.TabIndex = 7
        Me.cmdBuscarArea.TabStop = False
        Me.cmdBuscarArea.UseVisualStyleBackColor = False
        '
        'txtDescripcion_original
        '
        Me.txtDescripcion_original.Location = New System.Drawing.Point(284, 27)
        Me.txtDescripcion_original.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtDescripcion_original.Name = "txtDescripcion_original"
        Me.txtDescripcion_original.Size = New System.Drawing.Size(716, 25)
        Me.txtDescripcion_original.TabIndex = 2
        Me.txtDescripcion_original.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCodigo_area_original
        '
        Me.txtCodigo_area_original.Location = New System.Drawing.Point(105, 25)
        Me.txtCodigo_area_original.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigo_area_original.Name = "txtCodigo_area_original"
        Me.txtCodigo_area_original.Size = New System.Drawing.Size(132, 22)
        Me.txtCodigo_area_original.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 28)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Codigo"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.lv)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 161)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(1008, 516)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tablas para actualizar"
        '
        'lv
        '
        Me.lv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lv.CheckBoxes = True
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lv.FullRowSelect = True
        Me.lv.HideSelection = False
        ListViewItem8.StateImageIndex = 0
        ListViewItem9.StateImageIndex = 0
        ListViewItem10.StateImageIndex = 0
        Me.lv.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem8, ListViewItem9, ListViewItem10})
        Me.lv.Location = New System.Drawing.Point(0, 25)
        Me.lv.Margin = New System.Windows.Forms.Padding(4)
        Me.lv.MultiSelect = False
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(999, 483)
        Me.lv.TabIndex = 0
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 25
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "TABLA"
        Me.ColumnHeader2.Width = 700
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDescripcion_nuevo)
        Me.GroupBox3.Controls.Add(Me.txtCodigo_area)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 89)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(1008, 65)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cual es el nuevo codigo de area?"
        '
        'txtDescripcion_nuevo
        '
        Me.txtDescripcion_nuevo.Location = New System.Drawing.Point(268, 26)
        Me.txtDescripcion_nuevo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtDescripcion_nuevo.Name = "txtDescripcion_nuevo"
        Me.txtDescripcion_nuevo.Size = New System.Drawing.Size(716, 25)
        Me.txtDescripcion_nuevo.TabIndex = 3
        Me.txtDescripcion_nuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCodigo_area
        '
        Me.txtCodigo_area.Location = New System.Drawing.Point(105, 25)
        Me.txtCodigo_area.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigo_area.Name = "txtCodigo_area"
        Me.txtCodigo_area.Size = New System.Drawing.Size(132, 22)
        Me.txtCodigo_area.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 28)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Código"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(1055, 98)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(151, 34)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "&Salir"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cmdIniciar
        '
        Me.cmdIniciar.ForeColor = System.Drawing.Color.Maroon
        Me.cmdIniciar.Location = New System.Drawing.Point(1055, 16)
        Me.cmdIniciar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdIniciar.Name = "cmdIniciar"
        Me.cmdIniciar.Size = New System.Drawing.Size(151, 75)
        Me.cmdIniciar.TabIndex = 11
        Me.cmdIniciar.Text = "&Click aquí para iniciar el cambio de número de legajo"
        Me.cmdIniciar.UseVisualStyleBackColor = True
        '
        'frmHerramientasCambioLegajo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1233, 692)
        Me.Controls.Add(Me.cmdIniciar)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmHerramientasCambioLegajo"
        Me.Text = "Herramienta para cambiar números de legajo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescripcion_original As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_area_original As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarArea As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodigo_area As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtDescripcion_nuevo As System.Windows.Forms.Label
    Friend WithEvents cmdIniciar As System.Windows.Forms.Button
End Class
