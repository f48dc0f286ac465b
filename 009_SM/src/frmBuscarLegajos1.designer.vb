<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuscarLegajos1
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkBajas = New System.Windows.Forms.CheckBox()
        Me.chkActivos = New System.Windows.Forms.CheckBox()
        Me.txtFuncion = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCondicion = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtSituacion = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCuil = New System.Windows.Forms.MaskedTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEstado_civil = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSexo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNumero_documento = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLegajo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtEgreso_hasta = New System.Windows.Forms.MaskedTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEgreso_desde = New System.Windows.Forms.MaskedTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtIngreso_hasta = New System.Windows.Forms.MaskedTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtIngreso_desde = New System.Windows.Forms.MaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmdBuscarCategoriaHasta = New System.Windows.Forms.Button()
        Me.txtCodigo_categoria_hasta = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdBuscarCategoriaDesde = New System.Windows.Forms.Button()
        Me.txtCodigo_categoria_desde = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkBajas)
        Me.GroupBox1.Controls.Add(Me.chkActivos)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 342)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(527, 41)
        Me.GroupBox1.TabIndex = 100
        Me.GroupBox1.TabStop = False
        '
        'chkBajas
        '
        Me.chkBajas.AutoSize = True
        Me.chkBajas.Location = New System.Drawing.Point(439, 14)
        Me.chkBajas.Name = "chkBajas"
        Me.chkBajas.Size = New System.Drawing.Size(82, 17)
        Me.chkBajas.TabIndex = 26
        Me.chkBajas.TabStop = False
        Me.chkBajas.Text = "Incluir bajas"
        Me.chkBajas.UseVisualStyleBackColor = True
        '
        'chkActivos
        '
        Me.chkActivos.AutoSize = True
        Me.chkActivos.Location = New System.Drawing.Point(10, 14)
        Me.chkActivos.Name = "chkActivos"
        Me.chkActivos.Size = New System.Drawing.Size(91, 17)
        Me.chkActivos.TabIndex = 25
        Me.chkActivos.TabStop = False
        Me.chkActivos.Text = "Incluir activos"
        Me.chkActivos.UseVisualStyleBackColor = True
        '
        'txtFuncion
        '
        Me.txtFuncion.FormattingEnabled = True
        Me.txtFuncion.Items.AddRange(New Object() {"MENSUALIZADO", "JORNALIZADO", "DESTAJO"})
        Me.txtFuncion.Location = New System.Drawing.Point(131, 141)
        Me.txtFuncion.Name = "txtFuncion"
        Me.txtFuncion.Size = New System.Drawing.Size(356, 21)
        Me.txtFuncion.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Función"
        '
        'txtCondicion
        '
        Me.txtCondicion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCondicion.FormattingEnabled = True
        Me.txtCondicion.Items.AddRange(New Object() {"MENSUALIZADO", "JORNALIZADO", "DESTAJO"})
        Me.txtCondicion.Location = New System.Drawing.Point(131, 114)
        Me.txtCondicion.Name = "txtCondicion"
        Me.txtCondicion.Size = New System.Drawing.Size(356, 21)
        Me.txtCondicion.TabIndex = 9
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(15, 117)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(54, 13)
        Me.Label20.TabIndex = 24
        Me.Label20.Text = "Condición"
        '
        'txtSituacion
        '
        Me.txtSituacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSituacion.FormattingEnabled = True
        Me.txtSituacion.Items.AddRange(New Object() {"TEMPORARIO", "PERMANENTE", "CONCEJAL", "INTENDENTE", "ELECTIVO"})
        Me.txtSituacion.Location = New System.Drawing.Point(131, 87)
        Me.txtSituacion.Name = "txtSituacion"
        Me.txtSituacion.Size = New System.Drawing.Size(356, 21)
        Me.txtSituacion.TabIndex = 8
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(15, 90)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 13)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "Situación de revista"
        '
        'txtCuil
        '
        Me.txtCuil.Location = New System.Drawing.Point(133, 163)
        Me.txtCuil.Mask = "00-00000000-0"
        Me.txtCuil.Name = "txtCuil"
        Me.txtCuil.Size = New System.Drawing.Size(86, 20)
        Me.txtCuil.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 166)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "CUIL"
        '
        'txtEstado_civil
        '
        Me.txtEstado_civil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtEstado_civil.FormattingEnabled = True
        Me.txtEstado_civil.Items.AddRange(New Object() {"SOLTERO", "CASADO", "VIUDO", "DIVORCIADO"})
        Me.txtEstado_civil.Location = New System.Drawing.Point(133, 136)
        Me.txtEstado_civil.Name = "txtEstado_civil"
        Me.txtEstado_civil.Size = New System.Drawing.Size(356, 21)
        Me.txtEstado_civil.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(17, 139)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Estado civil"
        '
        'txtSexo
        '
        Me.txtSexo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSexo.FormattingEnabled = True
        Me.txtSexo.Items.AddRange(New Object() {"Masculino", "Femenino"})
        Me.txtSexo.Location = New System.Drawing.Point(133, 109)
        Me.txtSexo.Name = "txtSexo"
        Me.txtSexo.Size = New System.Drawing.Size(119, 21)
        Me.txtSexo.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Sexo"
        '
        'txtNumero_documento
        '
        Me.txtNumero_documento.Location = New System.Drawing.Point(133, 83)
        Me.txtNumero_documento.MaxLength = 8
        Me.txtNumero_documento.Name = "txtNumero_documento"
        Me.txtNumero_documento.Size = New System.Drawing.Size(119, 20)
        Me.txtNumero_documento.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Número doc."
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(133, 55)
        Me.txtNombre.MaxLength = 40
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(356, 20)
        Me.txtNombre.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Nombres"
        '
        'txtLegajo
        '
        Me.txtLegajo.Location = New System.Drawing.Point(133, 27)
        Me.txtLegajo.Name = "txtLegajo"
        Me.txtLegajo.Size = New System.Drawing.Size(100, 20)
        Me.txtLegajo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Nº de Legajo"
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(546, 12)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(107, 28)
        Me.cmdAceptar.TabIndex = 1000
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(546, 46)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(107, 28)
        Me.cmdCancelar.TabIndex = 2000
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(13, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(527, 324)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtLegajo)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtNombre)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtNumero_documento)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtSexo)
        Me.TabPage1.Controls.Add(Me.txtCuil)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.txtEstado_civil)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(519, 298)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Datos personales"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.txtEgreso_hasta)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.txtEgreso_desde)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.txtIngreso_hasta)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.txtIngreso_desde)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.cmdBuscarCategoriaHasta)
        Me.TabPage2.Controls.Add(Me.txtCodigo_categoria_hasta)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.cmdBuscarCategoriaDesde)
        Me.TabPage2.Controls.Add(Me.txtCodigo_categoria_desde)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.txtFuncion)
        Me.TabPage2.Controls.Add(Me.txtSituacion)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.txtCondicion)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(519, 298)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Datos laborales"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(15, 235)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 13)
        Me.Label16.TabIndex = 45
        Me.Label16.Text = "Egreso"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(15, 180)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "Ingreso"
        '
        'txtEgreso_hasta
        '
        Me.txtEgreso_hasta.Location = New System.Drawing.Point(401, 255)
        Me.txtEgreso_hasta.Mask = "00/00/0000"
        Me.txtEgreso_hasta.Name = "txtEgreso_hasta"
        Me.txtEgreso_hasta.Size = New System.Drawing.Size(86, 20)
        Me.txtEgreso_hasta.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(285, 260)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 42
        Me.Label12.Text = "Hasta"
        '
        'txtEgreso_desde
        '
        Me.txtEgreso_desde.Location = New System.Drawing.Point(131, 253)
        Me.txtEgreso_desde.Mask = "00/00/0000"
        Me.txtEgreso_desde.Name = "txtEgreso_desde"
        Me.txtEgreso_desde.Size = New System.Drawing.Size(86, 20)
        Me.txtEgreso_desde.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(15, 258)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 13)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "Desde"
        '
        'txtIngreso_hasta
        '
        Me.txtIngreso_hasta.Location = New System.Drawing.Point(401, 204)
        Me.txtIngreso_hasta.Mask = "00/00/0000"
        Me.txtIngreso_hasta.Name = "txtIngreso_hasta"
        Me.txtIngreso_hasta.Size = New System.Drawing.Size(86, 20)
        Me.txtIngreso_hasta.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(285, 209)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 38
        Me.Label11.Text = "Hasta"
        '
        'txtIngreso_desde
        '
        Me.txtIngreso_desde.Location = New System.Drawing.Point(131, 202)
        Me.txtIngreso_desde.Mask = "00/00/0000"
        Me.txtIngreso_desde.Name = "txtIngreso_desde"
        Me.txtIngreso_desde.Size = New System.Drawing.Size(86, 20)
        Me.txtIngreso_desde.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 207)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Desde"
        '
        'cmdBuscarCategoriaHasta
        '
        Me.cmdBuscarCategoriaHasta.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCategoriaHasta.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarCategoriaHasta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCategoriaHasta.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCategoriaHasta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCategoriaHasta.ImageKey = "CP 09.ico"
        Me.cmdBuscarCategoriaHasta.Location = New System.Drawing.Point(207, 44)
        Me.cmdBuscarCategoriaHasta.Name = "cmdBuscarCategoriaHasta"
        Me.cmdBuscarCategoriaHasta.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCategoriaHasta.TabIndex = 34
        Me.cmdBuscarCategoriaHasta.TabStop = False
        Me.cmdBuscarCategoriaHasta.UseVisualStyleBackColor = False
        '
        'txtCodigo_categoria_hasta
        '
        Me.txtCodigo_categoria_hasta.Location = New System.Drawing.Point(131, 43)
        Me.txtCodigo_categoria_hasta.Name = "txtCodigo_categoria_hasta"
        Me.txtCodigo_categoria_hasta.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_categoria_hasta.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 13)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "Categoría hasta"
        '
        'cmdBuscarCategoriaDesde
        '
        Me.cmdBuscarCategoriaDesde.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCategoriaDesde.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarCategoriaDesde.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCategoriaDesde.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCategoriaDesde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCategoriaDesde.ImageKey = "CP 09.ico"
        Me.cmdBuscarCategoriaDesde.Location = New System.Drawing.Point(207, 18)
        Me.cmdBuscarCategoriaDesde.Name = "cmdBuscarCategoriaDesde"
        Me.cmdBuscarCategoriaDesde.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCategoriaDesde.TabIndex = 31
        Me.cmdBuscarCategoriaDesde.TabStop = False
        Me.cmdBuscarCategoriaDesde.UseVisualStyleBackColor = False
        '
        'txtCodigo_categoria_desde
        '
        Me.txtCodigo_categoria_desde.Location = New System.Drawing.Point(131, 17)
        Me.txtCodigo_categoria_desde.Name = "txtCodigo_categoria_desde"
        Me.txtCodigo_categoria_desde.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo_categoria_desde.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Categoría desde"
        '
        'frmBuscarLegajos1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(665, 399)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBuscarLegajos1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Buscar Legajos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLegajo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNumero_documento As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSexo As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEstado_civil As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCuil As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtSituacion As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCondicion As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents chkBajas As System.Windows.Forms.CheckBox
    Friend WithEvents chkActivos As System.Windows.Forms.CheckBox
    Friend WithEvents txtFuncion As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cmdBuscarCategoriaHasta As System.Windows.Forms.Button
    Friend WithEvents txtCodigo_categoria_hasta As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarCategoriaDesde As System.Windows.Forms.Button
    Friend WithEvents txtCodigo_categoria_desde As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtEgreso_hasta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEgreso_desde As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtIngreso_hasta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtIngreso_desde As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
