<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHerramientas_webservice_WSSM_usuarios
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PBToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.BuscarRecibosToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SubirUsuarioToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarUsuarioToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.CargadoToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.dgcCargado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCargado, Me.dgcLegajo, Me.Column2, Me.Column6})
        Me.dg.Location = New System.Drawing.Point(0, 40)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.RowTemplate.Height = 44
        Me.dg.Size = New System.Drawing.Size(1007, 519)
        Me.dg.TabIndex = 11
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.RegistrosToolStripStatusLabel1, Me.ToolStripStatusLabel1, Me.PBToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 560)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1007, 24)
        Me.StatusStrip1.TabIndex = 12
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(68, 19)
        Me.ToolStripStatusLabel2.Text = "ESC -> Salir"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(70, 19)
        Me.ToolStripStatusLabel3.Text = "REGISTROS"
        '
        'RegistrosToolStripStatusLabel1
        '
        Me.RegistrosToolStripStatusLabel1.AutoSize = False
        Me.RegistrosToolStripStatusLabel1.BackColor = System.Drawing.Color.White
        Me.RegistrosToolStripStatusLabel1.Name = "RegistrosToolStripStatusLabel1"
        Me.RegistrosToolStripStatusLabel1.Size = New System.Drawing.Size(120, 19)
        Me.RegistrosToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(390, 19)
        Me.ToolStripStatusLabel1.Text = "Las acciones de subir y borrar afectan la base de datos en el web service."
        '
        'PBToolStripProgressBar1
        '
        Me.PBToolStripProgressBar1.Name = "PBToolStripProgressBar1"
        Me.PBToolStripProgressBar1.Size = New System.Drawing.Size(200, 18)
        Me.PBToolStripProgressBar1.Visible = False
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarRecibosToolStripButton1, Me.ToolStripSeparator1, Me.SubirUsuarioToolStripButton1, Me.ToolStripSeparator8, Me.BorrarUsuarioToolStripButton2, Me.ToolStripSeparator9, Me.CargadoToolStripButton1, Me.ToolStripSeparator12, Me.SalirToolStripButton})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip3.Size = New System.Drawing.Size(1007, 37)
        Me.ToolStrip3.TabIndex = 13
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'BuscarRecibosToolStripButton1
        '
        Me.BuscarRecibosToolStripButton1.Image = My.Resources.Resources.CP_09
        Me.BuscarRecibosToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BuscarRecibosToolStripButton1.Name = "BuscarRecibosToolStripButton1"
        Me.BuscarRecibosToolStripButton1.Size = New System.Drawing.Size(62, 34)
        Me.BuscarRecibosToolStripButton1.Text = "&Buscar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 37)
        '
        'SubirUsuarioToolStripButton1
        '
        Me.SubirUsuarioToolStripButton1.Image = My.Resources.Resources.arrow_up_blue
        Me.SubirUsuarioToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SubirUsuarioToolStripButton1.Name = "SubirUsuarioToolStripButton1"
        Me.SubirUsuarioToolStripButton1.Size = New System.Drawing.Size(96, 34)
        Me.SubirUsuarioToolStripButton1.Text = "&Subir usuario"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 37)
        '
        'BorrarUsuarioToolStripButton2
        '
        Me.BorrarUsuarioToolStripButton2.Image = My.Resources.Resources.Delete
        Me.BorrarUsuarioToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BorrarUsuarioToolStripButton2.Name = "BorrarUsuarioToolStripButton2"
        Me.BorrarUsuarioToolStripButton2.Size = New System.Drawing.Size(101, 34)
        Me.BorrarUsuarioToolStripButton2.Text = "&Borrar usuario"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 37)
        '
        'CargadoToolStripButton1
        '
        Me.CargadoToolStripButton1.Image = My.Resources.Resources.arrow_down_blue
        Me.CargadoToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CargadoToolStripButton1.Name = "CargadoToolStripButton1"
        Me.CargadoToolStripButton1.Size = New System.Drawing.Size(100, 34)
        Me.CargadoToolStripButton1.Text = "Leer cargados"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 37)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.Image = My.Resources.Resources.shell32_2211
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(49, 34)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'dgcCargado
        '
        Me.dgcCargado.DataPropertyName = "CARGADO"
        Me.dgcCargado.HeaderText = "CARGADO"
        Me.dgcCargado.Name = "dgcCargado"
        Me.dgcCargado.ReadOnly = True
        Me.dgcCargado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcCargado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcCargado.Width = 70
        '
        'dgcLegajo
        '
        Me.dgcLegajo.DataPropertyName = "LEGAJO"
        Me.dgcLegajo.HeaderText = "LEGAJO"
        Me.dgcLegajo.Name = "dgcLegajo"
        Me.dgcLegajo.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "NOMBRE"
        Me.Column2.HeaderText = "NOMBRE"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 300
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.Column6.HeaderText = "Nº DOCUMENTO"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'frmHerramientas_webservice_WSSM_usuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1007, 584)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.dg)
        Me.KeyPreview = True
        Me.Name = "frmHerramientas_webservice_WSSM_usuarios"
        Me.Text = "Web Service WSSM - Usuarios"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PBToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents SubirUsuarioToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BorrarUsuarioToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CargadoToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BuscarRecibosToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dgcCargado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcLegajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
