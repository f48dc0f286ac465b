<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosPrestamosMacroDialogoImportarXLS_X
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMovimientosPrestamosMacroDialogoImportarXLS_X))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtTotal_planilla = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdResumen = New System.Windows.Forms.Button()
        Me.cmdErrores = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.lv = New System.Windows.Forms.ListView()
        Me.lvcNada = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvFila = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvPrestamo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvLegajo_deudor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvNombre_deudor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvImporte = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvErrores = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvLegajo_pagador = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvNombre_pagador = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvEstado_prestamo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.iList = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.txtTotal_planilla)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 518)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(292, 52)
        Me.GroupBox3.TabIndex = 65
        Me.GroupBox3.TabStop = False
        '
        'txtTotal_planilla
        '
        Me.txtTotal_planilla.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_planilla.Location = New System.Drawing.Point(159, 20)
        Me.txtTotal_planilla.Name = "txtTotal_planilla"
        Me.txtTotal_planilla.Size = New System.Drawing.Size(126, 20)
        Me.txtTotal_planilla.TabIndex = 55
        Me.txtTotal_planilla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "TOTAL PLANILLA XLS_X"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cmdResumen)
        Me.GroupBox2.Controls.Add(Me.cmdErrores)
        Me.GroupBox2.Location = New System.Drawing.Point(456, 521)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(258, 52)
        Me.GroupBox2.TabIndex = 63
        Me.GroupBox2.TabStop = False
        '
        'cmdResumen
        '
        Me.cmdResumen.Location = New System.Drawing.Point(15, 15)
        Me.cmdResumen.Name = "cmdResumen"
        Me.cmdResumen.Size = New System.Drawing.Size(109, 28)
        Me.cmdResumen.TabIndex = 0
        Me.cmdResumen.Text = "&Ver resúmen..."
        Me.cmdResumen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdResumen.UseVisualStyleBackColor = True
        '
        'cmdErrores
        '
        Me.cmdErrores.ForeColor = System.Drawing.Color.Black
        Me.cmdErrores.Location = New System.Drawing.Point(130, 15)
        Me.cmdErrores.Name = "cmdErrores"
        Me.cmdErrores.Size = New System.Drawing.Size(109, 28)
        Me.cmdErrores.TabIndex = 1
        Me.cmdErrores.Text = "Ver errores...."
        Me.cmdErrores.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdErrores.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmdCancelar)
        Me.GroupBox1.Controls.Add(Me.cmdGrabar)
        Me.GroupBox1.Location = New System.Drawing.Point(720, 521)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(252, 52)
        Me.GroupBox1.TabIndex = 64
        Me.GroupBox1.TabStop = False
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(128, 14)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(109, 28)
        Me.cmdCancelar.TabIndex = 1
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(13, 14)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(109, 28)
        Me.cmdGrabar.TabIndex = 0
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'lv
        '
        Me.lv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvcNada, Me.lvFila, Me.lvPrestamo, Me.lvLegajo_deudor, Me.lvNombre_deudor, Me.lvImporte, Me.lvErrores, Me.lvLegajo_pagador, Me.lvNombre_pagador, Me.lvEstado_prestamo})
        Me.lv.FullRowSelect = True
        Me.lv.HideSelection = False
        Me.lv.Location = New System.Drawing.Point(12, 12)
        Me.lv.MultiSelect = False
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(960, 500)
        Me.lv.SmallImageList = Me.iList
        Me.lv.TabIndex = 62
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'lvcNada
        '
        Me.lvcNada.Text = ""
        Me.lvcNada.Width = 30
        '
        'lvFila
        '
        Me.lvFila.Text = "FILA"
        '
        'lvPrestamo
        '
        Me.lvPrestamo.Text = "PRESTAMO"
        Me.lvPrestamo.Width = 100
        '
        'lvLegajo_deudor
        '
        Me.lvLegajo_deudor.Text = "LEGAJO"
        Me.lvLegajo_deudor.Width = 130
        '
        'lvNombre_deudor
        '
        Me.lvNombre_deudor.Text = "NOMBRE"
        Me.lvNombre_deudor.Width = 250
        '
        'lvImporte
        '
        Me.lvImporte.Text = "IMPORTE"
        Me.lvImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvImporte.Width = 100
        '
        'lvErrores
        '
        Me.lvErrores.Text = "ERROR"
        Me.lvErrores.Width = 400
        '
        'lvLegajo_pagador
        '
        Me.lvLegajo_pagador.Text = "Nº CARGO (PAGADOR)"
        Me.lvLegajo_pagador.Width = 130
        '
        'lvNombre_pagador
        '
        Me.lvNombre_pagador.Text = "LEGAJO (PAGADOR)"
        Me.lvNombre_pagador.Width = 250
        '
        'lvEstado_prestamo
        '
        Me.lvEstado_prestamo.Text = "ESTADO (PRESTAMO)"
        Me.lvEstado_prestamo.Width = 140
        '
        'iList
        '
        Me.iList.ImageStream = CType(resources.GetObject("iList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iList.TransparentColor = System.Drawing.Color.Transparent
        Me.iList.Images.SetKeyName(0, "check.ico")
        Me.iList.Images.SetKeyName(1, "vector_badgesbadges_2.jpg")
        '
        'frmMovimientosPrestamosMacroDialogoImportarXLS_X
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(985, 581)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lv)
        Me.MinimizeBox = False
        Me.Name = "frmMovimientosPrestamosMacroDialogoImportarXLS_X"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Planilla de prestamos"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotal_planilla As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdResumen As System.Windows.Forms.Button
    Friend WithEvents cmdErrores As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents lvcNada As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvFila As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvPrestamo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvLegajo_deudor As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvNombre_deudor As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvImporte As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvErrores As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvLegajo_pagador As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvNombre_pagador As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvEstado_prestamo As System.Windows.Forms.ColumnHeader
    Friend WithEvents iList As System.Windows.Forms.ImageList
End Class
