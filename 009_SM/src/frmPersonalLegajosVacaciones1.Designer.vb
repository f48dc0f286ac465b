Imports SM
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPersonalLegajosVacaciones1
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
        Me.cmdBorrar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.dgcAnio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDias_vacaciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDesde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcHasta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcResolucion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdBorrar
        '
        Me.cmdBorrar.Location = New System.Drawing.Point(767, 61)
        Me.cmdBorrar.Name = "cmdBorrar"
        Me.cmdBorrar.Size = New System.Drawing.Size(90, 28)
        Me.cmdBorrar.TabIndex = 10
        Me.cmdBorrar.Text = "&Eliminar"
        Me.cmdBorrar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrar.UseVisualStyleBackColor = True
        '
        'cmdModificar
        '
        Me.cmdModificar.Location = New System.Drawing.Point(767, 32)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(90, 28)
        Me.cmdModificar.TabIndex = 9
        Me.cmdModificar.Text = "&Modificar"
        Me.cmdModificar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificar.UseVisualStyleBackColor = True
        '
        'cmdNuevo
        '
        Me.cmdNuevo.Location = New System.Drawing.Point(767, 3)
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
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcAnio, Me.dgcDias_vacaciones, Me.dgcDesde, Me.dgcHasta, Me.dgcResolucion, Me.dgcComentarios})
        Me.dg.Location = New System.Drawing.Point(12, 3)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(749, 363)
        Me.dg.TabIndex = 7
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(767, 338)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(90, 28)
        Me.cmdSalir.TabIndex = 11
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'dgcAnio
        '
        Me.dgcAnio.DataPropertyName = "ANIO"
        Me.dgcAnio.HeaderText = "AÑO"
        Me.dgcAnio.Name = "dgcAnio"
        Me.dgcAnio.ReadOnly = True
        Me.dgcAnio.Width = 80
        '
        'dgcDias_vacaciones
        '
        Me.dgcDias_vacaciones.DataPropertyName = "DIAS_VACACIONES"
        Me.dgcDias_vacaciones.HeaderText = "DIAS VACIONES"
        Me.dgcDias_vacaciones.Name = "dgcDias_vacaciones"
        Me.dgcDias_vacaciones.ReadOnly = True
        Me.dgcDias_vacaciones.Width = 120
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
        'dgcResolucion
        '
        Me.dgcResolucion.DataPropertyName = "RESOLUCION"
        Me.dgcResolucion.HeaderText = "RESOLUCION"
        Me.dgcResolucion.Name = "dgcResolucion"
        Me.dgcResolucion.ReadOnly = True
        '
        'dgcComentarios
        '
        Me.dgcComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcComentarios.HeaderText = "COMENTARIOS"
        Me.dgcComentarios.Name = "dgcComentarios"
        Me.dgcComentarios.ReadOnly = True
        Me.dgcComentarios.Width = 390
        '
        'frmPersonalLegajosVacaciones1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(867, 383)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.cmdBorrar)
        Me.Controls.Add(Me.cmdModificar)
        Me.Controls.Add(Me.cmdNuevo)
        Me.Controls.Add(Me.dg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPersonalLegajosVacaciones1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Vacaciones"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdBorrar As System.Windows.Forms.Button
    Friend WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents dgcAnio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDias_vacaciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDesde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcHasta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcResolucion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
