<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuscarGrupoLegajos1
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
        Me.GroupBoxArea = New System.Windows.Forms.GroupBox()
        Me.txtDescripcion_categoria_hasta = New System.Windows.Forms.Label()
        Me.txtDescripcion_categoria_desde = New System.Windows.Forms.Label()
        Me.cmdBuscarCategoriaHasta = New System.Windows.Forms.Button()
        Me.cmdBuscarCategoriaDesde = New System.Windows.Forms.Button()
        Me.txtCodigo_categoria_hasta = New System.Windows.Forms.TextBox()
        Me.txtCodigo_categoria_desde = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtDescripcion_situacion_hasta = New System.Windows.Forms.Label()
        Me.txtDescripcion_situacion_desde = New System.Windows.Forms.Label()
        Me.cmdBuscarSituacionHasta = New System.Windows.Forms.Button()
        Me.cmdBuscarSituacionDesde = New System.Windows.Forms.Button()
        Me.txtCodigo_situacion_hasta = New System.Windows.Forms.TextBox()
        Me.txtCodigo_situacion_desde = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtDescripcion_area_hasta = New System.Windows.Forms.Label()
        Me.txtDescripcion_area_desde = New System.Windows.Forms.Label()
        Me.cmdBuscarAreaHasta = New System.Windows.Forms.Button()
        Me.cmdBuscarAreaDesde = New System.Windows.Forms.Button()
        Me.txtCodigo_area_hasta = New System.Windows.Forms.TextBox()
        Me.txtCodigo_area_desde = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.GroupBoxArea.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxArea
        '
        Me.GroupBoxArea.Controls.Add(Me.txtDescripcion_categoria_hasta)
        Me.GroupBoxArea.Controls.Add(Me.txtDescripcion_categoria_desde)
        Me.GroupBoxArea.Controls.Add(Me.cmdBuscarCategoriaHasta)
        Me.GroupBoxArea.Controls.Add(Me.cmdBuscarCategoriaDesde)
        Me.GroupBoxArea.Controls.Add(Me.txtCodigo_categoria_hasta)
        Me.GroupBoxArea.Controls.Add(Me.txtCodigo_categoria_desde)
        Me.GroupBoxArea.Controls.Add(Me.Label3)
        Me.GroupBoxArea.Controls.Add(Me.Label2)
        Me.GroupBoxArea.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxArea.Name = "GroupBoxArea"
        Me.GroupBoxArea.Size = New System.Drawing.Size(582, 98)
        Me.GroupBoxArea.TabIndex = 0
        Me.GroupBoxArea.TabStop = False
        Me.GroupBoxArea.Text = "Categorías"
        '
        'txtDescripcion_categoria_hasta
        '
        Me.txtDescripcion_categoria_hasta.Location = New System.Drawing.Point(189, 56)
        Me.txtDescripcion_categoria_hasta.Name = "txtDescripcion_categoria_hasta"
        Me.txtDescripcion_categoria_hasta.Size = New System.Drawing.Size(365, 20)
        Me.txtDescripcion_categoria_hasta.TabIndex = 0
        Me.txtDescripcion_categoria_hasta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDescripcion_categoria_desde
        '
        Me.txtDescripcion_categoria_desde.Location = New System.Drawing.Point(189, 20)
        Me.txtDescripcion_categoria_desde.Name = "txtDescripcion_categoria_desde"
        Me.txtDescripcion_categoria_desde.Size = New System.Drawing.Size(365, 20)
        Me.txtDescripcion_categoria_desde.TabIndex = 83
        Me.txtDescripcion_categoria_desde.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdBuscarCategoriaHasta
        '
        Me.cmdBuscarCategoriaHasta.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCategoriaHasta.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarCategoriaHasta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCategoriaHasta.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCategoriaHasta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCategoriaHasta.ImageKey = "CP 09.ico"
        Me.cmdBuscarCategoriaHasta.Location = New System.Drawing.Point(154, 57)
        Me.cmdBuscarCategoriaHasta.Name = "cmdBuscarCategoriaHasta"
        Me.cmdBuscarCategoriaHasta.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCategoriaHasta.TabIndex = 82
        Me.cmdBuscarCategoriaHasta.TabStop = False
        Me.cmdBuscarCategoriaHasta.UseVisualStyleBackColor = False
        '
        'cmdBuscarCategoriaDesde
        '
        Me.cmdBuscarCategoriaDesde.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCategoriaDesde.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarCategoriaDesde.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCategoriaDesde.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCategoriaDesde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCategoriaDesde.ImageKey = "CP 09.ico"
        Me.cmdBuscarCategoriaDesde.Location = New System.Drawing.Point(154, 20)
        Me.cmdBuscarCategoriaDesde.Name = "cmdBuscarCategoriaDesde"
        Me.cmdBuscarCategoriaDesde.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCategoriaDesde.TabIndex = 81
        Me.cmdBuscarCategoriaDesde.TabStop = False
        Me.cmdBuscarCategoriaDesde.UseVisualStyleBackColor = False
        '
        'txtCodigo_categoria_hasta
        '
        Me.txtCodigo_categoria_hasta.Location = New System.Drawing.Point(78, 57)
        Me.txtCodigo_categoria_hasta.Name = "txtCodigo_categoria_hasta"
        Me.txtCodigo_categoria_hasta.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_categoria_hasta.TabIndex = 1
        '
        'txtCodigo_categoria_desde
        '
        Me.txtCodigo_categoria_desde.Location = New System.Drawing.Point(78, 21)
        Me.txtCodigo_categoria_desde.Name = "txtCodigo_categoria_desde"
        Me.txtCodigo_categoria_desde.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_categoria_desde.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 78
        Me.Label3.Text = "Hasta"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "Desde"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtDescripcion_situacion_hasta)
        Me.GroupBox1.Controls.Add(Me.txtDescripcion_situacion_desde)
        Me.GroupBox1.Controls.Add(Me.cmdBuscarSituacionHasta)
        Me.GroupBox1.Controls.Add(Me.cmdBuscarSituacionDesde)
        Me.GroupBox1.Controls.Add(Me.txtCodigo_situacion_hasta)
        Me.GroupBox1.Controls.Add(Me.txtCodigo_situacion_desde)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 116)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(582, 98)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Situación de revista"
        '
        'txtDescripcion_situacion_hasta
        '
        Me.txtDescripcion_situacion_hasta.Location = New System.Drawing.Point(189, 56)
        Me.txtDescripcion_situacion_hasta.Name = "txtDescripcion_situacion_hasta"
        Me.txtDescripcion_situacion_hasta.Size = New System.Drawing.Size(359, 20)
        Me.txtDescripcion_situacion_hasta.TabIndex = 84
        Me.txtDescripcion_situacion_hasta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDescripcion_situacion_desde
        '
        Me.txtDescripcion_situacion_desde.Location = New System.Drawing.Point(189, 20)
        Me.txtDescripcion_situacion_desde.Name = "txtDescripcion_situacion_desde"
        Me.txtDescripcion_situacion_desde.Size = New System.Drawing.Size(359, 20)
        Me.txtDescripcion_situacion_desde.TabIndex = 83
        Me.txtDescripcion_situacion_desde.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdBuscarSituacionHasta
        '
        Me.cmdBuscarSituacionHasta.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarSituacionHasta.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarSituacionHasta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarSituacionHasta.FlatAppearance.BorderSize = 0
        Me.cmdBuscarSituacionHasta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarSituacionHasta.ImageKey = "CP 09.ico"
        Me.cmdBuscarSituacionHasta.Location = New System.Drawing.Point(154, 57)
        Me.cmdBuscarSituacionHasta.Name = "cmdBuscarSituacionHasta"
        Me.cmdBuscarSituacionHasta.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarSituacionHasta.TabIndex = 82
        Me.cmdBuscarSituacionHasta.TabStop = False
        Me.cmdBuscarSituacionHasta.UseVisualStyleBackColor = False
        '
        'cmdBuscarSituacionDesde
        '
        Me.cmdBuscarSituacionDesde.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarSituacionDesde.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarSituacionDesde.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarSituacionDesde.FlatAppearance.BorderSize = 0
        Me.cmdBuscarSituacionDesde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarSituacionDesde.ImageKey = "CP 09.ico"
        Me.cmdBuscarSituacionDesde.Location = New System.Drawing.Point(154, 20)
        Me.cmdBuscarSituacionDesde.Name = "cmdBuscarSituacionDesde"
        Me.cmdBuscarSituacionDesde.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarSituacionDesde.TabIndex = 81
        Me.cmdBuscarSituacionDesde.TabStop = False
        Me.cmdBuscarSituacionDesde.UseVisualStyleBackColor = False
        '
        'txtCodigo_situacion_hasta
        '
        Me.txtCodigo_situacion_hasta.Location = New System.Drawing.Point(78, 57)
        Me.txtCodigo_situacion_hasta.Name = "txtCodigo_situacion_hasta"
        Me.txtCodigo_situacion_hasta.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_situacion_hasta.TabIndex = 1
        '
        'txtCodigo_situacion_desde
        '
        Me.txtCodigo_situacion_desde.Location = New System.Drawing.Point(78, 21)
        Me.txtCodigo_situacion_desde.Name = "txtCodigo_situacion_desde"
        Me.txtCodigo_situacion_desde.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_situacion_desde.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "Hasta"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 77
        Me.Label4.Text = "Desde"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtDescripcion_area_hasta)
        Me.GroupBox2.Controls.Add(Me.txtDescripcion_area_desde)
        Me.GroupBox2.Controls.Add(Me.cmdBuscarAreaHasta)
        Me.GroupBox2.Controls.Add(Me.cmdBuscarAreaDesde)
        Me.GroupBox2.Controls.Add(Me.txtCodigo_area_hasta)
        Me.GroupBox2.Controls.Add(Me.txtCodigo_area_desde)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 231)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(582, 98)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Area"
        '
        'txtDescripcion_area_hasta
        '
        Me.txtDescripcion_area_hasta.Location = New System.Drawing.Point(189, 56)
        Me.txtDescripcion_area_hasta.Name = "txtDescripcion_area_hasta"
        Me.txtDescripcion_area_hasta.Size = New System.Drawing.Size(314, 20)
        Me.txtDescripcion_area_hasta.TabIndex = 84
        Me.txtDescripcion_area_hasta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDescripcion_area_desde
        '
        Me.txtDescripcion_area_desde.Location = New System.Drawing.Point(189, 20)
        Me.txtDescripcion_area_desde.Name = "txtDescripcion_area_desde"
        Me.txtDescripcion_area_desde.Size = New System.Drawing.Size(314, 20)
        Me.txtDescripcion_area_desde.TabIndex = 83
        Me.txtDescripcion_area_desde.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdBuscarAreaHasta
        '
        Me.cmdBuscarAreaHasta.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarAreaHasta.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarAreaHasta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarAreaHasta.FlatAppearance.BorderSize = 0
        Me.cmdBuscarAreaHasta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarAreaHasta.ImageKey = "CP 09.ico"
        Me.cmdBuscarAreaHasta.Location = New System.Drawing.Point(154, 57)
        Me.cmdBuscarAreaHasta.Name = "cmdBuscarAreaHasta"
        Me.cmdBuscarAreaHasta.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarAreaHasta.TabIndex = 82
        Me.cmdBuscarAreaHasta.TabStop = False
        Me.cmdBuscarAreaHasta.UseVisualStyleBackColor = False
        '
        'cmdBuscarAreaDesde
        '
        Me.cmdBuscarAreaDesde.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarAreaDesde.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarAreaDesde.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarAreaDesde.FlatAppearance.BorderSize = 0
        Me.cmdBuscarAreaDesde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarAreaDesde.ImageKey = "CP 09.ico"
        Me.cmdBuscarAreaDesde.Location = New System.Drawing.Point(154, 20)
        Me.cmdBuscarAreaDesde.Name = "cmdBuscarAreaDesde"
        Me.cmdBuscarAreaDesde.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarAreaDesde.TabIndex = 81
        Me.cmdBuscarAreaDesde.TabStop = False
        Me.cmdBuscarAreaDesde.UseVisualStyleBackColor = False
        '
        'txtCodigo_area_hasta
        '
        Me.txtCodigo_area_hasta.Location = New System.Drawing.Point(78, 57)
        Me.txtCodigo_area_hasta.Name = "txtCodigo_area_hasta"
        Me.txtCodigo_area_hasta.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_area_hasta.TabIndex = 1
        '
        'txtCodigo_area_desde
        '
        Me.txtCodigo_area_desde.Location = New System.Drawing.Point(78, 21)
        Me.txtCodigo_area_desde.Name = "txtCodigo_area_desde"
        Me.txtCodigo_area_desde.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_area_desde.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 78
        Me.Label5.Text = "Hasta"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 77
        Me.Label6.Text = "Desde"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(617, 54)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(103, 28)
        Me.cmdCancelar.TabIndex = 4
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(617, 20)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(103, 28)
        Me.cmdAceptar.TabIndex = 3
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'frmLegajosConceptosFijosPorConcepto_agregar_grupo1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(733, 367)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxArea)
        Me.Name = "frmLegajosConceptosFijosPorConcepto_agregar_grupo1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Grupo"
        Me.GroupBoxArea.ResumeLayout(False)
        Me.GroupBoxArea.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxArea As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescripcion_categoria_hasta As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion_categoria_desde As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarCategoriaHasta As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarCategoriaDesde As System.Windows.Forms.Button
    Friend WithEvents txtCodigo_categoria_hasta As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo_categoria_desde As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescripcion_situacion_hasta As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion_situacion_desde As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarSituacionHasta As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarSituacionDesde As System.Windows.Forms.Button
    Friend WithEvents txtCodigo_situacion_hasta As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo_situacion_desde As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescripcion_area_hasta As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion_area_desde As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarAreaHasta As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarAreaDesde As System.Windows.Forms.Button
    Friend WithEvents txtCodigo_area_hasta As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo_area_desde As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
End Class
