<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPersonalLegajosLicencias1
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
        Me.cmdBorrar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgcCausal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion_tipo_causal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDesde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHasta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPresentismo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdBorrar
        '
        Me.cmdBorrar.Location = New System.Drawing.Point(842, 61)
        Me.cmdBorrar.Name = "cmdBorrar"
        Me.cmdBorrar.Size = New System.Drawing.Size(90, 28)
        Me.cmdBorrar.TabIndex = 10
        Me.cmdBorrar.Text = "&Eliminar"
        Me.cmdBorrar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrar.UseVisualStyleBackColor = True
        '
        'cmdModificar
        '
        Me.cmdModificar.Location = New System.Drawing.Point(842, 32)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(90, 28)
        Me.cmdModificar.TabIndex = 9
        Me.cmdModificar.Text = "&Modificar"
        Me.cmdModificar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificar.UseVisualStyleBackColor = True
        '
        'cmdNuevo
        '
        Me.cmdNuevo.Location = New System.Drawing.Point(842, 3)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(90, 28)
        Me.cmdNuevo.TabIndex = 8
        Me.cmdNuevo.Text = "&Nuevo"
        Me.cmdNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevo.UseVisualStyleBackColor = True
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCausal, Me.dgcDescripcion_tipo_causal, Me.dgcDesde, Me.dgcHasta, Me.dgcTipo, Me.dgcPresentismo, Me.dgcComentarios})
        Me.dg.Location = New System.Drawing.Point(12, 3)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(824, 363)
        Me.dg.TabIndex = 7
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(842, 338)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(90, 28)
        Me.cmdSalir.TabIndex = 11
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 379)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(944, 24)
        Me.StatusStrip1.TabIndex = 12
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(296, 19)
        Me.ToolStripStatusLabel2.Text = "Recuerde actualizar la situación de revista para SICOSS"
        '
        'dgcCausal
        '
        Me.dgcCausal.DataPropertyName = "CAUSAL"
        Me.dgcCausal.HeaderText = "TIPO CAUSAL"
        Me.dgcCausal.Name = "dgcCausal"
        Me.dgcCausal.ReadOnly = True
        Me.dgcCausal.Visible = False
        '
        'dgcDescripcion_tipo_causal
        '
        Me.dgcDescripcion_tipo_causal.DataPropertyName = "DESCRIPCION_TIPO_CAUSAL"
        Me.dgcDescripcion_tipo_causal.HeaderText = "CAUSAL"
        Me.dgcDescripcion_tipo_causal.Name = "dgcDescripcion_tipo_causal"
        Me.dgcDescripcion_tipo_causal.ReadOnly = True
        Me.dgcDescripcion_tipo_causal.Width = 200
        '
        'dgcDesde
        '
        Me.dgcDesde.DataPropertyName = "DESDE"
        Me.dgcDesde.HeaderText = "DESDE"
        Me.dgcDesde.Name = "dgcDesde"
        Me.dgcDesde.ReadOnly = True
        '
        'dgcHasta
        '
        Me.dgcHasta.DataPropertyName = "HASTA"
        Me.dgcHasta.HeaderText = "HASTA"
        Me.dgcHasta.Name = "dgcHasta"
        Me.dgcHasta.ReadOnly = True
        '
        'dgcTipo
        '
        Me.dgcTipo.DataPropertyName = "TIPO"
        Me.dgcTipo.HeaderText = "TIPO"
        Me.dgcTipo.Name = "dgcTipo"
        Me.dgcTipo.ReadOnly = True
        Me.dgcTipo.Width = 80
        '
        'dgcPresentismo
        '
        Me.dgcPresentismo.DataPropertyName = "PRESENTISMO"
        Me.dgcPresentismo.HeaderText = "PAGAR PRESENTISMO"
        Me.dgcPresentismo.Name = "dgcPresentismo"
        Me.dgcPresentismo.ReadOnly = True
        Me.dgcPresentismo.Width = 150
        '
        'dgcComentarios
        '
        Me.dgcComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcComentarios.HeaderText = "COMENTARIOS"
        Me.dgcComentarios.Name = "dgcComentarios"
        Me.dgcComentarios.ReadOnly = True
        Me.dgcComentarios.Width = 390
        '
        'frmPersonalLegajosLicencias1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(944, 403)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.cmdBorrar)
        Me.Controls.Add(Me.cmdModificar)
        Me.Controls.Add(Me.cmdNuevo)
        Me.Controls.Add(Me.dg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPersonalLegajosLicencias1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Licencias y suspenciones"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdBorrar As System.Windows.Forms.Button
    Friend WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgcCausal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_tipo_causal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDesde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHasta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPresentismo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcComentarios As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
