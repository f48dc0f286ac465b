<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosPrestamosMacro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMovimientosPrestamosMacro))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.cmdBorrar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.cmdImportarXLS_X = New System.Windows.Forms.Button()
        Me.OpenDlg = New System.Windows.Forms.OpenFileDialog()
        Me.iList = New System.Windows.Forms.ImageList(Me.components)
        Me.txtOrderBy = New System.Windows.Forms.ComboBox()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcNumero_prestamo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescontar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcLegajo_pagador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre_pagador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBarToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtPeriodo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(854, 53)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Location = New System.Drawing.Point(74, 19)
        Me.txtPeriodo.Mask = "0000/00"
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(62, 20)
        Me.txtPeriodo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "PERIODO"
        '
        'cmdModificar
        '
        Me.cmdModificar.Location = New System.Drawing.Point(872, 105)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(100, 28)
        Me.cmdModificar.TabIndex = 2
        Me.cmdModificar.Text = "&Modificar"
        Me.cmdModificar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificar.UseVisualStyleBackColor = True
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(872, 516)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(100, 28)
        Me.cmdSalir.TabIndex = 6
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'cmdBorrar
        '
        Me.cmdBorrar.Location = New System.Drawing.Point(872, 139)
        Me.cmdBorrar.Name = "cmdBorrar"
        Me.cmdBorrar.Size = New System.Drawing.Size(100, 28)
        Me.cmdBorrar.TabIndex = 3
        Me.cmdBorrar.Text = "&Eliminar"
        Me.cmdBorrar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrar.UseVisualStyleBackColor = True
        '
        'cmdNuevo
        '
        Me.cmdNuevo.Location = New System.Drawing.Point(872, 71)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(100, 28)
        Me.cmdNuevo.TabIndex = 0
        Me.cmdNuevo.Text = "&Nuevo"
        Me.cmdNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevo.UseVisualStyleBackColor = True
        '
        'cmdImportarXLS_X
        '
        Me.cmdImportarXLS_X.Location = New System.Drawing.Point(872, 19)
        Me.cmdImportarXLS_X.Name = "cmdImportarXLS_X"
        Me.cmdImportarXLS_X.Size = New System.Drawing.Size(100, 28)
        Me.cmdImportarXLS_X.TabIndex = 5
        Me.cmdImportarXLS_X.Text = "&Importar .XLS(X)"
        Me.cmdImportarXLS_X.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarXLS_X.UseVisualStyleBackColor = True
        '
        'OpenDlg
        '
        Me.OpenDlg.FileName = "OpenFileDialog1"
        '
        'iList
        '
        Me.iList.ImageStream = CType(resources.GetObject("iList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iList.TransparentColor = System.Drawing.Color.Transparent
        Me.iList.Images.SetKeyName(0, "check.ico")
        Me.iList.Images.SetKeyName(1, "vector_badgesbadges_2.jpg")
        '
        'txtOrderBy
        '
        Me.txtOrderBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtOrderBy.FormattingEnabled = True
        Me.txtOrderBy.Items.AddRange(New Object() {"1 - Apellido y nombres", "2 - Orden de aparición"})
        Me.txtOrderBy.Location = New System.Drawing.Point(12, 523)
        Me.txtOrderBy.Name = "txtOrderBy"
        Me.txtOrderBy.Size = New System.Drawing.Size(854, 21)
        Me.txtOrderBy.TabIndex = 8
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcNumero_prestamo, Me.dgcLegajo, Me.dgcNombre, Me.dgcImporte, Me.dgcDescontar, Me.dgcLegajo_pagador, Me.dgcNombre_pagador, Me.dgcComentarios})
        Me.dg.Location = New System.Drawing.Point(12, 71)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(854, 446)
        Me.dg.TabIndex = 9
        '
        'dgcNumero_prestamo
        '
        Me.dgcNumero_prestamo.DataPropertyName = "NUMERO_PRESTAMO"
        Me.dgcNumero_prestamo.HeaderText = "Nº PRESTAMO"
        Me.dgcNumero_prestamo.Name = "dgcNumero_prestamo"
        Me.dgcNumero_prestamo.ReadOnly = True
        Me.dgcNumero_prestamo.Width = 120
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
        Me.dgcNombre.Width = 200
        '
        'dgcImporte
        '
        Me.dgcImporte.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "#,###,##0.00"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.dgcImporte.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcImporte.HeaderText = "IMPORTE"
        Me.dgcImporte.Name = "dgcImporte"
        Me.dgcImporte.ReadOnly = True
        '
        'dgcDescontar
        '
        Me.dgcDescontar.DataPropertyName = "DESCONTAR"
        Me.dgcDescontar.HeaderText = "DESCONTAR"
        Me.dgcDescontar.Name = "dgcDescontar"
        Me.dgcDescontar.ReadOnly = True
        Me.dgcDescontar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcDescontar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgcLegajo_pagador
        '
        Me.dgcLegajo_pagador.DataPropertyName = "LEGAJO_PAGADOR"
        Me.dgcLegajo_pagador.HeaderText = "L. PAGADOR"
        Me.dgcLegajo_pagador.Name = "dgcLegajo_pagador"
        Me.dgcLegajo_pagador.ReadOnly = True
        '
        'dgcNombre_pagador
        '
        Me.dgcNombre_pagador.DataPropertyName = "NOMBRE_PAGADOR"
        Me.dgcNombre_pagador.HeaderText = "NOMBRE PAGADOR"
        Me.dgcNombre_pagador.Name = "dgcNombre_pagador"
        Me.dgcNombre_pagador.ReadOnly = True
        Me.dgcNombre_pagador.Width = 200
        '
        'dgcComentarios
        '
        Me.dgcComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcComentarios.HeaderText = "COMENTARIOS"
        Me.dgcComentarios.Name = "dgcComentarios"
        Me.dgcComentarios.ReadOnly = True
        Me.dgcComentarios.Width = 400
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ProgressBarToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 551)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 10
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(77, 19)
        Me.ToolStripStatusLabel1.Text = "ESC --> Salir"
        '
        'ProgressBarToolStripProgressBar1
        '
        Me.ProgressBarToolStripProgressBar1.Name = "ProgressBarToolStripProgressBar1"
        Me.ProgressBarToolStripProgressBar1.Size = New System.Drawing.Size(200, 18)
        '
        'frmMovimientosPrestamosMacro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 575)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.txtOrderBy)
        Me.Controls.Add(Me.cmdImportarXLS_X)
        Me.Controls.Add(Me.cmdModificar)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.cmdBorrar)
        Me.Controls.Add(Me.cmdNuevo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmMovimientosPrestamosMacro"
        Me.Text = "Prestamos Macro"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents cmdBorrar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents cmdImportarXLS_X As System.Windows.Forms.Button
    Friend WithEvents OpenDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtOrderBy As System.Windows.Forms.ComboBox
    Friend WithEvents iList As System.Windows.Forms.ImageList
    Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents dgcNumero_prestamo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLegajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescontar As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcLegajo_pagador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre_pagador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressBarToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
End Class
