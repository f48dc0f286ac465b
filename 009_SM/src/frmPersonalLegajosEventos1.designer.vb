<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPersonalLegajosEventos1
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.cmdBorrarEvento = New System.Windows.Forms.Button
        Me.cmdNuevoEvento = New System.Windows.Forms.Button
        Me.dgEventos = New System.Windows.Forms.DataGridView
        Me.dgcFecha_evento = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcDetalle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdSalir = New System.Windows.Forms.Button
        CType(Me.dgEventos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdBorrarEvento
        '
        Me.cmdBorrarEvento.Location = New System.Drawing.Point(844, 46)
        Me.cmdBorrarEvento.Name = "cmdBorrarEvento"
        Me.cmdBorrarEvento.Size = New System.Drawing.Size(90, 28)
        Me.cmdBorrarEvento.TabIndex = 5
        Me.cmdBorrarEvento.Text = "&Eliminar"
        Me.cmdBorrarEvento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarEvento.UseVisualStyleBackColor = True
        '
        'cmdNuevoEvento
        '
        Me.cmdNuevoEvento.Location = New System.Drawing.Point(844, 12)
        Me.cmdNuevoEvento.Name = "cmdNuevoEvento"
        Me.cmdNuevoEvento.Size = New System.Drawing.Size(90, 28)
        Me.cmdNuevoEvento.TabIndex = 4
        Me.cmdNuevoEvento.Text = "&Nuevo"
        Me.cmdNuevoEvento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevoEvento.UseVisualStyleBackColor = True
        '
        'dgEventos
        '
        Me.dgEventos.AllowUserToAddRows = False
        Me.dgEventos.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgEventos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgEventos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgEventos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcFecha_evento, Me.dgcDetalle})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgEventos.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgEventos.Location = New System.Drawing.Point(12, 12)
        Me.dgEventos.Name = "dgEventos"
        Me.dgEventos.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgEventos.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgEventos.Size = New System.Drawing.Size(826, 482)
        Me.dgEventos.TabIndex = 3
        '
        'dgcFecha_evento
        '
        Me.dgcFecha_evento.DataPropertyName = "FECHA"
        Me.dgcFecha_evento.HeaderText = "FECHA"
        Me.dgcFecha_evento.Name = "dgcFecha_evento"
        Me.dgcFecha_evento.ReadOnly = True
        '
        'dgcDetalle
        '
        Me.dgcDetalle.DataPropertyName = "DETALLE"
        Me.dgcDetalle.HeaderText = "DETALLE"
        Me.dgcDetalle.Name = "dgcDetalle"
        Me.dgcDetalle.ReadOnly = True
        Me.dgcDetalle.Width = 650
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(844, 466)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(90, 28)
        Me.cmdSalir.TabIndex = 6
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'frmPersonalLegajosEventos1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(950, 506)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.cmdBorrarEvento)
        Me.Controls.Add(Me.cmdNuevoEvento)
        Me.Controls.Add(Me.dgEventos)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPersonalLegajosEventos1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Eventos"
        CType(Me.dgEventos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdBorrarEvento As System.Windows.Forms.Button
    Friend WithEvents cmdNuevoEvento As System.Windows.Forms.Button
    Friend WithEvents dgEventos As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents dgcFecha_evento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDetalle As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
