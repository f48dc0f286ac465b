<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosPrestamosMacroControldeCuentas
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrestamo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLegajo_deudor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre_deudor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPago = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcLegajo_pagador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre_pagador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdBuscar = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.cmdResumir = New System.Windows.Forms.Button()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPeriodo, Me.dgcPrestamo, Me.dgcLegajo_deudor, Me.dgcNombre_deudor, Me.dgcImporte, Me.dgcPago, Me.dgcLegajo_pagador, Me.dgcNombre_pagador, Me.dgcComentarios})
        Me.dg.Location = New System.Drawing.Point(12, 12)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(966, 516)
        Me.dg.TabIndex = 0
        '
        'dgcPeriodo
        '
        Me.dgcPeriodo.DataPropertyName = "PERIODO"
        Me.dgcPeriodo.HeaderText = "PERIODO"
        Me.dgcPeriodo.Name = "dgcPeriodo"
        Me.dgcPeriodo.ReadOnly = True
        '
        'dgcPrestamo
        '
        Me.dgcPrestamo.DataPropertyName = "NUMERO_PRESTAMO"
        Me.dgcPrestamo.HeaderText = "PRESTAMO"
        Me.dgcPrestamo.Name = "dgcPrestamo"
        Me.dgcPrestamo.ReadOnly = True
        Me.dgcPrestamo.Width = 120
        '
        'dgcLegajo_deudor
        '
        Me.dgcLegajo_deudor.DataPropertyName = "LEGAJO"
        Me.dgcLegajo_deudor.HeaderText = "LEGAJO"
        Me.dgcLegajo_deudor.Name = "dgcLegajo_deudor"
        Me.dgcLegajo_deudor.ReadOnly = True
        '
        'dgcNombre_deudor
        '
        Me.dgcNombre_deudor.DataPropertyName = "NOMBRE"
        Me.dgcNombre_deudor.HeaderText = "NOMBRE"
        Me.dgcNombre_deudor.Name = "dgcNombre_deudor"
        Me.dgcNombre_deudor.ReadOnly = True
        Me.dgcNombre_deudor.Width = 200
        '
        'dgcImporte
        '
        Me.dgcImporte.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "#,###,##0.00"
        Me.dgcImporte.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcImporte.HeaderText = "IMPORTE"
        Me.dgcImporte.Name = "dgcImporte"
        Me.dgcImporte.ReadOnly = True
        '
        'dgcPago
        '
        Me.dgcPago.DataPropertyName = "DESCONTAR"
        Me.dgcPago.HeaderText = "DESCONTAR"
        Me.dgcPago.Name = "dgcPago"
        Me.dgcPago.ReadOnly = True
        Me.dgcPago.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcPago.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgcLegajo_pagador
        '
        Me.dgcLegajo_pagador.DataPropertyName = "LEGAJO_PAGADOR"
        Me.dgcLegajo_pagador.HeaderText = "PAGADOR"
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
        Me.dgcComentarios.Width = 3500
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Location = New System.Drawing.Point(768, 534)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(102, 28)
        Me.cmdBuscar.TabIndex = 1
        Me.cmdBuscar.Text = "&Buscar"
        Me.cmdBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBuscar.UseVisualStyleBackColor = True
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(876, 534)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(102, 28)
        Me.cmdSalir.TabIndex = 2
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'cmdResumir
        '
        Me.cmdResumir.Location = New System.Drawing.Point(12, 534)
        Me.cmdResumir.Name = "cmdResumir"
        Me.cmdResumir.Size = New System.Drawing.Size(102, 28)
        Me.cmdResumir.TabIndex = 3
        Me.cmdResumir.Text = "&Resumir"
        Me.cmdResumir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdResumir.UseVisualStyleBackColor = True
        '
        'frmMovimientosPrestamosMacroControldeCuentas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(990, 574)
        Me.Controls.Add(Me.cmdResumir)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.cmdBuscar)
        Me.Controls.Add(Me.dg)
        Me.Name = "frmMovimientosPrestamosMacroControldeCuentas"
        Me.Text = "Control de Prestamos Macro"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents cmdResumir As System.Windows.Forms.Button
    Friend WithEvents dgcPeriodo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPrestamo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLegajo_deudor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre_deudor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPago As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcLegajo_pagador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre_pagador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
