<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosDescuentos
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
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.GroupBox4 = New System.Windows.Forms.GroupBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
    Me.dg = New System.Windows.Forms.DataGridView()
    Me.dgcLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.dgcDias = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.dgcTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.dgcDescripcion_causa = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.dgcComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
    Me.cmdNuevo = New System.Windows.Forms.Button()
    Me.cmdModificar = New System.Windows.Forms.Button()
    Me.cmdBorrar = New System.Windows.Forms.Button()
    Me.cmdSalir = New System.Windows.Forms.Button()
    Me.cmdExportarExcel = New System.Windows.Forms.Button()
    Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
    Me.cmdImprimir = New System.Windows.Forms.Button()
    Me.GroupBox4.SuspendLayout()
    CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'GroupBox4
    '
    Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupBox4.Controls.Add(Me.Label4)
    Me.GroupBox4.Controls.Add(Me.txtPeriodo)
    Me.GroupBox4.Location = New System.Drawing.Point(13, 5)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(960, 41)
    Me.GroupBox4.TabIndex = 2
    Me.GroupBox4.TabStop = False
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(9, 16)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(45, 13)
    Me.Label4.TabIndex = 2
    Me.Label4.Text = "Período"
    '
    'txtPeriodo
    '
    Me.txtPeriodo.Location = New System.Drawing.Point(77, 13)
    Me.txtPeriodo.Mask = "0000/00"
    Me.txtPeriodo.Name = "txtPeriodo"
    Me.txtPeriodo.Size = New System.Drawing.Size(62, 20)
    Me.txtPeriodo.TabIndex = 1
    '
    'dg
    '
    Me.dg.AllowUserToAddRows = False
    Me.dg.AllowUserToDeleteRows = False
    Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcLegajo, Me.dgcNombre, Me.dgcDias, Me.dgcTipo, Me.dgcDescripcion_causa, Me.dgcComentarios})
    Me.dg.Location = New System.Drawing.Point(13, 52)
    Me.dg.Name = "dg"
    Me.dg.ReadOnly = True
    Me.dg.Size = New System.Drawing.Size(858, 485)
    Me.dg.TabIndex = 3
    '
    'dgcLegajo
    '
    Me.dgcLegajo.DataPropertyName = "LEGAJO"
    Me.dgcLegajo.HeaderText = "LEGAJO"
    Me.dgcLegajo.Name = "dgcLegajo"
    Me.dgcLegajo.ReadOnly = True
    Me.dgcLegajo.Width = 80
    '
    'dgcNombre
    '
    Me.dgcNombre.DataPropertyName = "NOMBRE"
    Me.dgcNombre.HeaderText = "NOMBRE"
    Me.dgcNombre.Name = "dgcNombre"
    Me.dgcNombre.ReadOnly = True
    Me.dgcNombre.Width = 150
    '
    'dgcDias
    '
    Me.dgcDias.DataPropertyName = "DIAS"
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    DataGridViewCellStyle1.Format = "0.00"
    Me.dgcDias.DefaultCellStyle = DataGridViewCellStyle1
    Me.dgcDias.HeaderText = "DIAS"
    Me.dgcDias.Name = "dgcDias"
    Me.dgcDias.ReadOnly = True
    Me.dgcDias.Width = 80
    '
    'dgcTipo
    '
    Me.dgcTipo.DataPropertyName = "TIPO"
    Me.dgcTipo.HeaderText = "TIPO"
    Me.dgcTipo.Name = "dgcTipo"
    Me.dgcTipo.ReadOnly = True
    Me.dgcTipo.Width = 80
    '
    'dgcDescripcion_causa
    '
    Me.dgcDescripcion_causa.DataPropertyName = "DESCRIPCION_TIPO"
    Me.dgcDescripcion_causa.HeaderText = "DESCRIPCION CAUSA"
    Me.dgcDescripcion_causa.Name = "dgcDescripcion_causa"
    Me.dgcDescripcion_causa.ReadOnly = True
    Me.dgcDescripcion_causa.Width = 200
    '
    'dgcComentarios
    '
    Me.dgcComentarios.DataPropertyName = "COMENTARIOS"
    Me.dgcComentarios.HeaderText = "COMENTARIOS"
    Me.dgcComentarios.Name = "dgcComentarios"
    Me.dgcComentarios.ReadOnly = True
    Me.dgcComentarios.Width = 300
    '
    'StatusStrip1
    '
    Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
    Me.StatusStrip1.Name = "StatusStrip1"
    Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
    Me.StatusStrip1.TabIndex = 4
    Me.StatusStrip1.Text = "StatusStrip1"
    '
    'cmdNuevo
    '
    Me.cmdNuevo.Location = New System.Drawing.Point(877, 54)
    Me.cmdNuevo.Name = "cmdNuevo"
    Me.cmdNuevo.Size = New System.Drawing.Size(99, 28)
    Me.cmdNuevo.TabIndex = 5
    Me.cmdNuevo.Text = "&Nuevo..."
    Me.cmdNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.cmdNuevo.UseVisualStyleBackColor = True
    '
    'cmdModificar
    '
    Me.cmdModificar.Location = New System.Drawing.Point(877, 88)
    Me.cmdModificar.Name = "cmdModificar"
    Me.cmdModificar.Size = New System.Drawing.Size(99, 28)
    Me.cmdModificar.TabIndex = 6
    Me.cmdModificar.Text = "&Modificar..."
    Me.cmdModificar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.cmdModificar.UseVisualStyleBackColor = True
    '
    'cmdBorrar
    '
    Me.cmdBorrar.Location = New System.Drawing.Point(877, 122)
    Me.cmdBorrar.Name = "cmdBorrar"
    Me.cmdBorrar.Size = New System.Drawing.Size(99, 28)
    Me.cmdBorrar.TabIndex = 7
    Me.cmdBorrar.Text = "&Borrar"
    Me.cmdBorrar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.cmdBorrar.UseVisualStyleBackColor = True
    '
    'cmdSalir
    '
    Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.cmdSalir.Location = New System.Drawing.Point(877, 509)
    Me.cmdSalir.Name = "cmdSalir"
    Me.cmdSalir.Size = New System.Drawing.Size(99, 28)
    Me.cmdSalir.TabIndex = 8
    Me.cmdSalir.Text = "&Salir"
    Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.cmdSalir.UseVisualStyleBackColor = True
    '
    'cmdExportarExcel
    '
    Me.cmdExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdExportarExcel.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdExportarExcel.Location = New System.Drawing.Point(877, 191)
    Me.cmdExportarExcel.Name = "cmdExportarExcel"
    Me.cmdExportarExcel.Size = New System.Drawing.Size(99, 28)
    Me.cmdExportarExcel.TabIndex = 75
    Me.cmdExportarExcel.Text = "&Exportar a Excel"
    Me.cmdExportarExcel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.cmdExportarExcel.UseVisualStyleBackColor = True
    '
    'cmdImprimir
    '
    Me.cmdImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdImprimir.Location = New System.Drawing.Point(877, 156)
    Me.cmdImprimir.Name = "cmdImprimir"
    Me.cmdImprimir.Size = New System.Drawing.Size(99, 28)
    Me.cmdImprimir.TabIndex = 76
    Me.cmdImprimir.Text = "&Imprimir"
    Me.cmdImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.cmdImprimir.UseVisualStyleBackColor = True
    '
    'frmMovimientosDescuentos
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.cmdSalir
    Me.ClientSize = New System.Drawing.Size(984, 562)
    Me.Controls.Add(Me.cmdImprimir)
    Me.Controls.Add(Me.cmdExportarExcel)
    Me.Controls.Add(Me.cmdSalir)
    Me.Controls.Add(Me.cmdBorrar)
    Me.Controls.Add(Me.cmdModificar)
    Me.Controls.Add(Me.cmdNuevo)
    Me.Controls.Add(Me.StatusStrip1)
    Me.Controls.Add(Me.dg)
    Me.Controls.Add(Me.GroupBox4)
    Me.Name = "frmMovimientosDescuentos"
    Me.Text = "Descuento de días trabajados"
    Me.GroupBox4.ResumeLayout(False)
    Me.GroupBox4.PerformLayout()
    CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
  Friend WithEvents dg As System.Windows.Forms.DataGridView
  Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
  Friend WithEvents cmdNuevo As System.Windows.Forms.Button
  Friend WithEvents cmdModificar As System.Windows.Forms.Button
  Friend WithEvents cmdBorrar As System.Windows.Forms.Button
  Friend WithEvents cmdSalir As System.Windows.Forms.Button
  Friend WithEvents dgcLegajo As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents dgcDias As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents dgcTipo As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents dgcDescripcion_causa As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents dgcComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents cmdExportarExcel As System.Windows.Forms.Button
  Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
  Friend WithEvents cmdImprimir As System.Windows.Forms.Button
End Class
