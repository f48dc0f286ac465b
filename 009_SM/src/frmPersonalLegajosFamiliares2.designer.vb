<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPersonalLegajosFamiliares2
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPersonalLegajosFamiliares2))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtGrupo_familiar = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTipo_constancia_escolar = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtEdad = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkActivo = New System.Windows.Forms.CheckBox()
        Me.txtAnio_lectivo = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkAdherente_SF = New System.Windows.Forms.CheckBox()
        Me.chkAdherente_OS = New System.Windows.Forms.CheckBox()
        Me.txtSalud = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtAlta = New System.Windows.Forms.MaskedTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtParentesco = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtEstudio = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNacionalidad = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSexo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNumero_documento = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTipo_documento = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNacimiento = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtApellido_casado = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtGrupo_familiar)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtTipo_constancia_escolar)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtEdad)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.chkActivo)
        Me.GroupBox1.Controls.Add(Me.txtAnio_lectivo)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.chkAdherente_SF)
        Me.GroupBox1.Controls.Add(Me.chkAdherente_OS)
        Me.GroupBox1.Controls.Add(Me.txtSalud)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtAlta)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtParentesco)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtEstudio)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtNacionalidad)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtSexo)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtNumero_documento)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtTipo_documento)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtNacimiento)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtApellido_casado)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtNombre)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(457, 466)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtGrupo_familiar
        '
        Me.txtGrupo_familiar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtGrupo_familiar.FormattingEnabled = True
        Me.txtGrupo_familiar.Items.AddRange(New Object() {"", "1 - GRUPO FAMILIAR 1", "2 - GRUPO FAMILIAR 2", "3 - GRUPO FAMILIAR 3", "4 - GRUPO FAMILIAR 4", "5 - GRUPO FAMILIAR 5"})
        Me.txtGrupo_familiar.Location = New System.Drawing.Point(119, 341)
        Me.txtGrupo_familiar.Name = "txtGrupo_familiar"
        Me.txtGrupo_familiar.Size = New System.Drawing.Size(327, 21)
        Me.txtGrupo_familiar.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.txtGrupo_familiar, resources.GetString("txtGrupo_familiar.ToolTip"))
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 346)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 13)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "Grupo familiar"
        '
        'txtTipo_constancia_escolar
        '
        Me.txtTipo_constancia_escolar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_constancia_escolar.FormattingEnabled = True
        Me.txtTipo_constancia_escolar.Items.AddRange(New Object() {"", "NORMAL", "INCAPACITADO"})
        Me.txtTipo_constancia_escolar.Location = New System.Drawing.Point(119, 285)
        Me.txtTipo_constancia_escolar.Name = "txtTipo_constancia_escolar"
        Me.txtTipo_constancia_escolar.Size = New System.Drawing.Size(327, 21)
        Me.txtTipo_constancia_escolar.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 290)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 13)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "Constancia de alumno"
        '
        'txtEdad
        '
        Me.txtEdad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtEdad.Location = New System.Drawing.Point(381, 122)
        Me.txtEdad.Name = "txtEdad"
        Me.txtEdad.Size = New System.Drawing.Size(65, 20)
        Me.txtEdad.TabIndex = 40
        Me.txtEdad.Text = "0"
        Me.txtEdad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(317, 126)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "Edad:"
        '
        'chkActivo
        '
        Me.chkActivo.AutoSize = True
        Me.chkActivo.Location = New System.Drawing.Point(10, 435)
        Me.chkActivo.Name = "chkActivo"
        Me.chkActivo.Size = New System.Drawing.Size(56, 17)
        Me.chkActivo.TabIndex = 38
        Me.chkActivo.TabStop = False
        Me.chkActivo.Text = "Activo"
        Me.chkActivo.UseVisualStyleBackColor = True
        '
        'txtAnio_lectivo
        '
        Me.txtAnio_lectivo.Location = New System.Drawing.Point(119, 259)
        Me.txtAnio_lectivo.MaxLength = 4
        Me.txtAnio_lectivo.Name = "txtAnio_lectivo"
        Me.txtAnio_lectivo.Size = New System.Drawing.Size(77, 20)
        Me.txtAnio_lectivo.TabIndex = 12
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 262)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 13)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Año lectivo"
        '
        'chkAdherente_SF
        '
        Me.chkAdherente_SF.AutoSize = True
        Me.chkAdherente_SF.Enabled = False
        Me.chkAdherente_SF.Location = New System.Drawing.Point(288, 406)
        Me.chkAdherente_SF.Name = "chkAdherente_SF"
        Me.chkAdherente_SF.Size = New System.Drawing.Size(158, 17)
        Me.chkAdherente_SF.TabIndex = 16
        Me.chkAdherente_SF.TabStop = False
        Me.chkAdherente_SF.Text = "Adherente Servicio Fúnebre"
        Me.chkAdherente_SF.UseVisualStyleBackColor = True
        '
        'chkAdherente_OS
        '
        Me.chkAdherente_OS.AutoSize = True
        Me.chkAdherente_OS.Enabled = False
        Me.chkAdherente_OS.Location = New System.Drawing.Point(10, 406)
        Me.chkAdherente_OS.Name = "chkAdherente_OS"
        Me.chkAdherente_OS.Size = New System.Drawing.Size(133, 17)
        Me.chkAdherente_OS.TabIndex = 15
        Me.chkAdherente_OS.TabStop = False
        Me.chkAdherente_OS.Text = "Adherente Obra Social"
        Me.chkAdherente_OS.UseVisualStyleBackColor = True
        '
        'txtSalud
        '
        Me.txtSalud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSalud.FormattingEnabled = True
        Me.txtSalud.Items.AddRange(New Object() {"", "NORMAL", "INCAPACITADO"})
        Me.txtSalud.Location = New System.Drawing.Point(119, 314)
        Me.txtSalud.Name = "txtSalud"
        Me.txtSalud.Size = New System.Drawing.Size(327, 21)
        Me.txtSalud.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 319)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Salud"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(228, 374)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(218, 13)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "El salario se computa desde la fecha de alta."
        '
        'txtAlta
        '
        Me.txtAlta.Location = New System.Drawing.Point(119, 371)
        Me.txtAlta.Mask = "00/00/0000"
        Me.txtAlta.Name = "txtAlta"
        Me.txtAlta.Size = New System.Drawing.Size(86, 20)
        Me.txtAlta.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 374)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 13)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "Fecha de alta"
        '
        'txtParentesco
        '
        Me.txtParentesco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtParentesco.FormattingEnabled = True
        Me.txtParentesco.Items.AddRange(New Object() {"CONYUGE", "HIJO", "FAMILIAR A CARGO", "OTRO", "NO ESPECIFICA"})
        Me.txtParentesco.Location = New System.Drawing.Point(119, 201)
        Me.txtParentesco.Name = "txtParentesco"
        Me.txtParentesco.Size = New System.Drawing.Size(183, 21)
        Me.txtParentesco.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 204)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 13)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "Parentesco"
        '
        'txtEstudio
        '
        Me.txtEstudio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtEstudio.FormattingEnabled = True
        Me.txtEstudio.Items.AddRange(New Object() {"", "PREESCOLAR", "PRIMARIA", "SECUNDARIA", "TERCIARIO", "UNIVERSIDAD", "FALTA CERTIFICADO"})
        Me.txtEstudio.Location = New System.Drawing.Point(119, 232)
        Me.txtEstudio.Name = "txtEstudio"
        Me.txtEstudio.Size = New System.Drawing.Size(183, 21)
        Me.txtEstudio.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 235)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Estudio"
        '
        'txtNacionalidad
        '
        Me.txtNacionalidad.Location = New System.Drawing.Point(119, 175)
        Me.txtNacionalidad.MaxLength = 40
        Me.txtNacionalidad.Name = "txtNacionalidad"
        Me.txtNacionalidad.Size = New System.Drawing.Size(327, 20)
        Me.txtNacionalidad.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 178)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Nacionalidad"
        '
        'txtSexo
        '
        Me.txtSexo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSexo.FormattingEnabled = True
        Me.txtSexo.Items.AddRange(New Object() {"MASCULINO", "FEMENINO"})
        Me.txtSexo.Location = New System.Drawing.Point(119, 148)
        Me.txtSexo.Name = "txtSexo"
        Me.txtSexo.Size = New System.Drawing.Size(119, 21)
        Me.txtSexo.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Sexo"
        '
        'txtNumero_documento
        '
        Me.txtNumero_documento.Location = New System.Drawing.Point(119, 96)
        Me.txtNumero_documento.MaxLength = 8
        Me.txtNumero_documento.Name = "txtNumero_documento"
        Me.txtNumero_documento.Size = New System.Drawing.Size(119, 20)
        Me.txtNumero_documento.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Número doc."
        '
        'txtTipo_documento
        '
        Me.txtTipo_documento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_documento.FormattingEnabled = True
        Me.txtTipo_documento.Items.AddRange(New Object() {"DNI", "CI", "LC", "LE", "PASAPORTE", "NN"})
        Me.txtTipo_documento.Location = New System.Drawing.Point(119, 69)
        Me.txtTipo_documento.Name = "txtTipo_documento"
        Me.txtTipo_documento.Size = New System.Drawing.Size(119, 21)
        Me.txtTipo_documento.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Tipo documento"
        '
        'txtNacimiento
        '
        Me.txtNacimiento.Location = New System.Drawing.Point(119, 122)
        Me.txtNacimiento.Mask = "00/00/0000"
        Me.txtNacimiento.Name = "txtNacimiento"
        Me.txtNacimiento.Size = New System.Drawing.Size(86, 20)
        Me.txtNacimiento.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Nacimiento"
        '
        'txtApellido_casado
        '
        Me.txtApellido_casado.Location = New System.Drawing.Point(119, 43)
        Me.txtApellido_casado.MaxLength = 40
        Me.txtApellido_casado.Name = "txtApellido_casado"
        Me.txtApellido_casado.Size = New System.Drawing.Size(327, 20)
        Me.txtApellido_casado.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Apellido de casado"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(119, 17)
        Me.txtNombre.MaxLength = 40
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(327, 20)
        Me.txtNombre.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nombre"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(484, 51)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(115, 28)
        Me.cmdCancelar.TabIndex = 16
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(484, 22)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(115, 28)
        Me.cmdAceptar.TabIndex = 15
        Me.cmdAceptar.Text = "&Grabar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'frmPersonalLegajosFamiliares2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(607, 491)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPersonalLegajosFamiliares2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Familiares"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtApellido_casado As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNacimiento As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNumero_documento As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_documento As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSexo As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNacionalidad As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtEstudio As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSalud As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkAdherente_SF As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdherente_OS As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtAlta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtParentesco As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents txtAnio_lectivo As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkActivo As System.Windows.Forms.CheckBox
    Friend WithEvents txtEdad As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_constancia_escolar As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtGrupo_familiar As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
