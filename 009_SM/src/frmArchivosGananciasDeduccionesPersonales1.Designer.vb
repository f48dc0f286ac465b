<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArchivosGananciasDeduccionesPersonales1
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTipo_deduccion_personal = New System.Windows.Forms.ComboBox()
        Me.txtEjercicio = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.cmdCopiarEjercicioAnterior = New System.Windows.Forms.Button()
        Me.cmdModificarRenglon = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.dgcNumero_mes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMinimo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcConyuge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHijo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcFamiliar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcEspecial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtTipo_deduccion_personal)
        Me.GroupBox1.Controls.Add(Me.txtEjercicio)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(863, 47)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtTipo_deduccion_personal
        '
        Me.txtTipo_deduccion_personal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_deduccion_personal.FormattingEnabled = True
        Me.txtTipo_deduccion_personal.Location = New System.Drawing.Point(198, 16)
        Me.txtTipo_deduccion_personal.Name = "txtTipo_deduccion_personal"
        Me.txtTipo_deduccion_personal.Size = New System.Drawing.Size(659, 21)
        Me.txtTipo_deduccion_personal.TabIndex = 2
        '
        'txtEjercicio
        '
        Me.txtEjercicio.Location = New System.Drawing.Point(120, 16)
        Me.txtEjercicio.MaxLength = 4
        Me.txtEjercicio.Name = "txtEjercicio"
        Me.txtEjercicio.Size = New System.Drawing.Size(72, 20)
        Me.txtEjercicio.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "EJERCICIO"
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcNumero_mes, Me.dgcMes, Me.dgcMinimo, Me.dgcConyuge, Me.dgcHijo, Me.dgcFamiliar, Me.dgcEspecial, Me.Column1})
        Me.dg.Location = New System.Drawing.Point(12, 65)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(754, 303)
        Me.dg.TabIndex = 19
        '
        'cmdCopiarEjercicioAnterior
        '
        Me.cmdCopiarEjercicioAnterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopiarEjercicioAnterior.Location = New System.Drawing.Point(772, 65)
        Me.cmdCopiarEjercicioAnterior.Name = "cmdCopiarEjercicioAnterior"
        Me.cmdCopiarEjercicioAnterior.Size = New System.Drawing.Size(103, 53)
        Me.cmdCopiarEjercicioAnterior.TabIndex = 20
        Me.cmdCopiarEjercicioAnterior.Text = "Copiar desde el Ejercicio anterior"
        Me.cmdCopiarEjercicioAnterior.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCopiarEjercicioAnterior.UseVisualStyleBackColor = True
        '
        'cmdModificarRenglon
        '
        Me.cmdModificarRenglon.Location = New System.Drawing.Point(772, 124)
        Me.cmdModificarRenglon.Name = "cmdModificarRenglon"
        Me.cmdModificarRenglon.Size = New System.Drawing.Size(103, 31)
        Me.cmdModificarRenglon.TabIndex = 21
        Me.cmdModificarRenglon.Text = "&Modificar renglón"
        Me.cmdModificarRenglon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarRenglon.UseVisualStyleBackColor = True
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(772, 340)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(103, 28)
        Me.cmdSalir.TabIndex = 22
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'dgcNumero_mes
        '
        Me.dgcNumero_mes.DataPropertyName = "MES"
        Me.dgcNumero_mes.HeaderText = "NUMERO MES"
        Me.dgcNumero_mes.Name = "dgcNumero_mes"
        Me.dgcNumero_mes.ReadOnly = True
        Me.dgcNumero_mes.Visible = False
        Me.dgcNumero_mes.Width = 5
        '
        'dgcMes
        '
        Me.dgcMes.DataPropertyName = "DESCRIPCION_MES"
        Me.dgcMes.HeaderText = "MES"
        Me.dgcMes.Name = "dgcMes"
        Me.dgcMes.ReadOnly = True
        Me.dgcMes.Width = 150
        '
        'dgcMinimo
        '
        Me.dgcMinimo.DataPropertyName = "MINIMO"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle1.Format = "#,###,##0.00"
        Me.dgcMinimo.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcMinimo.HeaderText = "MINIMO"
        Me.dgcMinimo.Name = "dgcMinimo"
        Me.dgcMinimo.ReadOnly = True
        '
        'dgcConyuge
        '
        Me.dgcConyuge.DataPropertyName = "CONYUGE"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "#,###,##0.00"
        Me.dgcConyuge.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgcConyuge.HeaderText = "CONYUGE"
        Me.dgcConyuge.Name = "dgcConyuge"
        Me.dgcConyuge.ReadOnly = True
        '
        'dgcHijo
        '
        Me.dgcHijo.DataPropertyName = "HIJO"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "#,###,##0.00"
        Me.dgcHijo.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcHijo.HeaderText = "HIJO"
        Me.dgcHijo.Name = "dgcHijo"
        Me.dgcHijo.ReadOnly = True
        '
        'dgcFamiliar
        '
        Me.dgcFamiliar.DataPropertyName = "FAMILIAR"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "#,###,##0.00"
        Me.dgcFamiliar.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcFamiliar.HeaderText = "FAMILIAR"
        Me.dgcFamiliar.Name = "dgcFamiliar"
        Me.dgcFamiliar.ReadOnly = True
        '
        'dgcEspecial
        '
        Me.dgcEspecial.DataPropertyName = "ESPECIAL"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "#,###,##0.00"
        Me.dgcEspecial.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcEspecial.HeaderText = "ESPECIAL"
        Me.dgcEspecial.Name = "dgcEspecial"
        Me.dgcEspecial.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 1000
        '
        'frmArchivosGananciasDeduccionesPersonales1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(889, 380)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.cmdModificarRenglon)
        Me.Controls.Add(Me.cmdCopiarEjercicioAnterior)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmArchivosGananciasDeduccionesPersonales1"
        Me.Text = "Deducciones personales"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtEjercicio As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_deduccion_personal As System.Windows.Forms.ComboBox
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents cmdCopiarEjercicioAnterior As Button
    Friend WithEvents cmdModificarRenglon As Button
    Friend WithEvents cmdSalir As Button
    Friend WithEvents dgcNumero_mes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMinimo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcConyuge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHijo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcFamiliar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcEspecial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
