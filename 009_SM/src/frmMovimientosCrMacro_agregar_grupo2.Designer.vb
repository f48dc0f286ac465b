<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosCrMacro_agregar_grupo2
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
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCuil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcArea = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNeto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TotalToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg
        '
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcLegajo, Me.dgcNombre, Me.dgcNumero_documento, Me.dgcCuil, Me.dgcArea, Me.dgcCategoria, Me.dgcSituacion, Me.dgcNeto, Me.dgcSaldo})
        Me.dg.Location = New System.Drawing.Point(12, 12)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(960, 450)
        Me.dg.TabIndex = 0
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.ReadOnly = True
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'dgcLegajo
        '
        Me.dgcLegajo.Name = "dgcLegajo"
        Me.dgcLegajo.DataPropertyName = "LEGAJO"
        Me.dgcLegajo.ReadOnly = True
        Me.dgcLegajo.Width = 70
        Me.dgcLegajo.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcLegajo.HeaderText = "LEGAJO"
        '
        'dgcNombre
        '
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 220
        Me.dgcNombre.HeaderText = "NOMBRE"
        '
        'dgcNumero_documento
        '
        Me.dgcNumero_documento.Name = "dgcNumero_documento"
        Me.dgcNumero_documento.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.dgcNumero_documento.ReadOnly = True
        Me.dgcNumero_documento.Width = 80
        Me.dgcNumero_documento.HeaderText = "DOCUMENTO"
        '
        'dgcCuil
        '
        Me.dgcCuil.Name = "dgcCuil"
        Me.dgcCuil.DataPropertyName = "CUIL"
        Me.dgcCuil.ReadOnly = True
        Me.dgcCuil.Width = 90
        Me.dgcCuil.HeaderText = "CUIL"
        '
        'dgcArea
        '
        Me.dgcArea.Name = "dgcArea"
        Me.dgcArea.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcArea.ReadOnly = True
        Me.dgcArea.Width = 120
        Me.dgcArea.HeaderText = "AREA"
        '
        'dgcCategoria
        '
        Me.dgcCategoria.Name = "dgcCategoria"
        Me.dgcCategoria.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoria.ReadOnly = True
        Me.dgcCategoria.Width = 120
        Me.dgcCategoria.HeaderText = "CATEGORIA"
        '
        'dgcSituacion
        '
        Me.dgcSituacion.Name = "dgcSituacion"
        Me.dgcSituacion.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacion.ReadOnly = True
        Me.dgcSituacion.Width = 100
        Me.dgcSituacion.HeaderText = "SITUACION"
        '
        'dgcNeto
        '
        Me.dgcNeto.Name = "dgcNeto"
        Me.dgcNeto.DataPropertyName = "NETO"
        Me.dgcNeto.ReadOnly = True
        Me.dgcNeto.Width = 80
        Me.dgcNeto.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcNeto.DefaultCellStyle.Format = "#,##0.00"
        Me.dgcNeto.HeaderText = "NETO"
        '
        'dgcSaldo
        '
        Me.dgcSaldo.Name = "dgcSaldo"
        Me.dgcSaldo.DataPropertyName = "SALDO"
        Me.dgcSaldo.ReadOnly = True
        Me.dgcSaldo.Width = 80
        Me.dgcSaldo.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcSaldo.DefaultCellStyle.Format = "#,##0.00"
        Me.dgcSaldo.HeaderText = "SALDO"
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(768, 468)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(99, 28)
        Me.cmdAceptar.TabIndex = 1
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(873, 468)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(99, 28)
        Me.cmdCancelar.TabIndex = 2
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegistrosToolStripStatusLabel, Me.TotalToolStripStatusLabel})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 3
        '
        'RegistrosToolStripStatusLabel
        '
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(71, 17)
        Me.RegistrosToolStripStatusLabel.Text = "Legajos: 0"
        '
        'TotalToolStripStatusLabel
        '
        Me.TotalToolStripStatusLabel.Name = "TotalToolStripStatusLabel"
        Me.TotalToolStripStatusLabel.Size = New System.Drawing.Size(90, 17)
        Me.TotalToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.TotalToolStripStatusLabel.Text = ""
        '
        'frmMovimientosCrMacro_agregar_grupo2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 522)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.dg)
        Me.CancelButton = Me.cmdCancelar
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmMovimientosCrMacro_agregar_grupo2"
        Me.Text = "Legajos del grupo"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents dgcLegajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCuil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcArea As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCategoria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSituacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNeto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSaldo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TotalToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
End Class
