<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPersonalLegajosPrestamos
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
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.cmdBorrar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.cmdActivar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.dgcNumero_prestamo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcActivo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcFecha_alta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLegajo_pagador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre_pagador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(885, 258)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(90, 28)
        Me.cmdSalir.TabIndex = 5
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'cmdBorrar
        '
        Me.cmdBorrar.Location = New System.Drawing.Point(885, 80)
        Me.cmdBorrar.Name = "cmdBorrar"
        Me.cmdBorrar.Size = New System.Drawing.Size(90, 28)
        Me.cmdBorrar.TabIndex = 2
        Me.cmdBorrar.Text = "&Eliminar"
        Me.cmdBorrar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrar.UseVisualStyleBackColor = True
        '
        'cmdNuevo
        '
        Me.cmdNuevo.Location = New System.Drawing.Point(885, 12)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(90, 28)
        Me.cmdNuevo.TabIndex = 0
        Me.cmdNuevo.Text = "&Nuevo"
        Me.cmdNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevo.UseVisualStyleBackColor = True
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcNumero_prestamo, Me.dgcActivo, Me.dgcFecha_alta, Me.dgcLegajo_pagador, Me.dgcNombre_pagador, Me.dgcComentarios})
        Me.dg.Location = New System.Drawing.Point(13, 12)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(866, 274)
        Me.dg.TabIndex = 4
        '
        'cmdActivar
        '
        Me.cmdActivar.Location = New System.Drawing.Point(885, 114)
        Me.cmdActivar.Name = "cmdActivar"
        Me.cmdActivar.Size = New System.Drawing.Size(90, 28)
        Me.cmdActivar.TabIndex = 3
        Me.cmdActivar.Text = "&Activar"
        Me.cmdActivar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdActivar.UseVisualStyleBackColor = True
        '
        'cmdModificar
        '
        Me.cmdModificar.Location = New System.Drawing.Point(885, 46)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(90, 28)
        Me.cmdModificar.TabIndex = 1
        Me.cmdModificar.Text = "&Modificar"
        Me.cmdModificar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificar.UseVisualStyleBackColor = True
        '
        'dgcNumero_prestamo
        '
        Me.dgcNumero_prestamo.DataPropertyName = "NUMERO_PRESTAMO"
        Me.dgcNumero_prestamo.HeaderText = "Nº PRESTAMO"
        Me.dgcNumero_prestamo.Name = "dgcNumero_prestamo"
        Me.dgcNumero_prestamo.ReadOnly = True
        Me.dgcNumero_prestamo.Width = 110
        '
        'dgcActivo
        '
        Me.dgcActivo.DataPropertyName = "ACTIVO"
        Me.dgcActivo.HeaderText = "ACTIVO"
        Me.dgcActivo.Name = "dgcActivo"
        Me.dgcActivo.ReadOnly = True
        Me.dgcActivo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcActivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgcFecha_alta
        '
        Me.dgcFecha_alta.DataPropertyName = "FECHA_ALTA"
        Me.dgcFecha_alta.HeaderText = "F. ALTA"
        Me.dgcFecha_alta.Name = "dgcFecha_alta"
        Me.dgcFecha_alta.ReadOnly = True
        '
        'dgcLegajo_pagador
        '
        Me.dgcLegajo_pagador.DataPropertyName = "LEGAJO_PAGADOR"
        Me.dgcLegajo_pagador.HeaderText = "LEGAJO (PAGADOR)"
        Me.dgcLegajo_pagador.Name = "dgcLegajo_pagador"
        Me.dgcLegajo_pagador.ReadOnly = True
        Me.dgcLegajo_pagador.Width = 140
        '
        'dgcNombre_pagador
        '
        Me.dgcNombre_pagador.DataPropertyName = "NOMBRE_PAGADOR"
        Me.dgcNombre_pagador.HeaderText = "NOMBRE (PAGADOR)"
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
        Me.dgcComentarios.Width = 300
        '
        'frmPersonalLegajosPrestamos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(987, 309)
        Me.Controls.Add(Me.cmdModificar)
        Me.Controls.Add(Me.cmdActivar)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.cmdBorrar)
        Me.Controls.Add(Me.cmdNuevo)
        Me.Controls.Add(Me.dg)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPersonalLegajosPrestamos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Prestamos Banco Macro"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents cmdBorrar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents cmdActivar As System.Windows.Forms.Button
    Friend WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents dgcNumero_prestamo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcActivo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcFecha_alta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLegajo_pagador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre_pagador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
