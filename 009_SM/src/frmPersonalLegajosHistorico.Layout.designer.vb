Partial Class frmPersonalLegajosHistorico
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdAnularBaja = New System.Windows.Forms.Button()
        Me.cmdReingreso = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.cmdBuscar = New System.Windows.Forms.Button()
        Me.cmdBorrar = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabGeneral = New System.Windows.Forms.TabPage()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.txtMotivo_baja = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTitulo = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtProvincia = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtNacionalidad = New System.Windows.Forms.TextBox()
        Me.txtCP = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtLocalidad = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDomicilio = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEstado_civil = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSexo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNacimiento = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNumero_documento = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTipo_documento = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtSituacion = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtFecha_situacion = New System.Windows.Forms.MaskedTextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtResolucion_situacion = New System.Windows.Forms.TextBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarCategoria = New System.Windows.Forms.Button()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtFecha_categoria = New System.Windows.Forms.MaskedTextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtResolucion_categoria = New System.Windows.Forms.TextBox()
        Me.txtDescripcion_categoria = New System.Windows.Forms.Label()
        Me.txtCodigo_categoria = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtFuncion = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtParticion = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtTipo_cuil = New System.Windows.Forms.ComboBox()
        Me.txtAntiguedad_acumulada = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtCondicion = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtEgreso = New System.Windows.Forms.MaskedTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtIngreso = New System.Windows.Forms.MaskedTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtCuil = New System.Windows.Forms.MaskedTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.lbxGrupos = New System.Windows.Forms.CheckedListBox()
        Me.TabDejos = New System.Windows.Forms.TabPage()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarLugarPagoDejos = New System.Windows.Forms.Button()
        Me.cmdBuscarFuncionDejos = New System.Windows.Forms.Button()
        Me.txtDejos_regjub = New System.Windows.Forms.ComboBox()
        Me.txtDEJOS_Codigo_funcion2 = New System.Windows.Forms.Label()
        Me.txtDejos_lugar_pago2 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtDejos_lugar_pago1 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtDEJOS_Codigo_funcion1 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TabSICOSS = New System.Windows.Forms.TabPage()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtSICOSS_Omitir_931_observaciones = New System.Windows.Forms.TextBox()
        Me.chkSICOSS_Omitir_931 = New System.Windows.Forms.CheckBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.chkSICOSS_scvo = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtSICOSS_Codigo_situacion = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtSICOSS_Trabajador_convencionado = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtAdherentes_OS = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtSICOSS_Corresponde_reduccion = New System.Windows.Forms.CheckBox()
        Me.txtSICOSS_Codigo_os = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtSICOSS_Localidad = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtSICOSS_codigo_contratacion = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtSICOSS_Codigo_actividad = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtSICOSS_Codigo_siniestrado = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtSICOSS_Codigo_condicion = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtSICOSS_Forma_pago = New System.Windows.Forms.ComboBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtSICOSS_porc_aporte_adicional_ss = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.txtSICOSS_porc_td = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TabCR = New System.Windows.Forms.TabPage()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtCr_cbu = New System.Windows.Forms.MaskedTextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarLista_cr = New System.Windows.Forms.Button()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtDescripcion_lista_cr = New System.Windows.Forms.Label()
        Me.txtCodigo_lista_cr = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtCr_cuenta = New System.Windows.Forms.MaskedTextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtCaja_tipo = New System.Windows.Forms.TextBox()
        Me.label456 = New System.Windows.Forms.Label()
        Me.txtCr_sucursal = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.txtLeyenda_recibos = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtCorte_control = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.txtComentarios_vigencia = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtVigencia = New System.Windows.Forms.MaskedTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLegajo = New System.Windows.Forms.TextBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FamiliaresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrestamosMacroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TabDejos.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.TabSICOSS.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabCR.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.cmdAnularBaja)
        Me.Panel1.Controls.Add(Me.cmdReingreso)
        Me.Panel1.Controls.Add(Me.cmdSalir)
        Me.Panel1.Controls.Add(Me.cmdBuscar)
        Me.Panel1.Controls.Add(Me.cmdBorrar)
        Me.Panel1.Location = New System.Drawing.Point(8, 516)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(638, 41)
        Me.Panel1.TabIndex = 7
        '
        'cmdAnularBaja
        '
        Me.cmdAnularBaja.Location = New System.Drawing.Point(110, 6)
        Me.cmdAnularBaja.Name = "cmdAnularBaja"
        Me.cmdAnularBaja.Size = New System.Drawing.Size(95, 28)
        Me.cmdAnularBaja.TabIndex = 6
        Me.cmdAnularBaja.Text = "&Anula baja"
        Me.cmdAnularBaja.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAnularBaja.UseVisualStyleBackColor = True
        '
        'cmdReingreso
        '
        Me.cmdReingreso.Location = New System.Drawing.Point(9, 6)
        Me.cmdReingreso.Name = "cmdReingreso"
        Me.cmdReingreso.Size = New System.Drawing.Size(95, 28)
        Me.cmdReingreso.TabIndex = 5
        Me.cmdReingreso.Text = "&Reingreso"
        Me.cmdReingreso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdReingreso.UseVisualStyleBackColor = True
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(541, 3)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(90, 28)
        Me.cmdSalir.TabIndex = 4
        Me.cmdSalir.Text = "&Salir              "
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Location = New System.Drawing.Point(385, 4)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(90, 28)
        Me.cmdBuscar.TabIndex = 3
        Me.cmdBuscar.Text = "&Buscar            "
        Me.cmdBuscar.UseVisualStyleBackColor = True
        '
        'cmdBorrar
        '
        Me.cmdBorrar.Location = New System.Drawing.Point(289, 4)
        Me.cmdBorrar.Name = "cmdBorrar"
        Me.cmdBorrar.Size = New System.Drawing.Size(90, 28)
        Me.cmdBorrar.TabIndex = 2
        Me.cmdBorrar.Text = "&Borrar               "
        Me.cmdBorrar.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabGeneral)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabDejos)
        Me.TabControl1.Controls.Add(Me.TabSICOSS)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabCR)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(8, 82)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(638, 427)
        Me.TabControl1.TabIndex = 3
        Me.TabControl1.TabStop = False
        '
        'TabGeneral
        '
        Me.TabGeneral.Controls.Add(Me.GroupBox20)
        Me.TabGeneral.Controls.Add(Me.GroupBox12)
        Me.TabGeneral.Controls.Add(Me.GroupBox2)
        Me.TabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGeneral.Size = New System.Drawing.Size(630, 401)
        Me.TabGeneral.TabIndex = 0
        Me.TabGeneral.Text = "Datos personales"
        Me.TabGeneral.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.txtMotivo_baja)
        Me.GroupBox20.Controls.Add(Me.Label42)
        Me.GroupBox20.Location = New System.Drawing.Point(7, 294)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(617, 51)
        Me.GroupBox20.TabIndex = 1
        Me.GroupBox20.TabStop = False
        '
        'txtMotivo_baja
        '
        Me.txtMotivo_baja.Location = New System.Drawing.Point(133, 19)
        Me.txtMotivo_baja.MaxLength = 255
        Me.txtMotivo_baja.Name = "txtMotivo_baja"
        Me.txtMotivo_baja.Size = New System.Drawing.Size(453, 20)
        Me.txtMotivo_baja.TabIndex = 15
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(11, 22)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(88, 13)
        Me.Label42.TabIndex = 16
        Me.Label42.Text = "Motivo informado"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.txtObservaciones)
        Me.GroupBox12.Location = New System.Drawing.Point(7, 351)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(617, 44)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Observaciones"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Location = New System.Drawing.Point(7, 15)
        Me.txtObservaciones.MaxLength = 255
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(579, 20)
        Me.txtObservaciones.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtTitulo)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtProvincia)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.txtNacionalidad)
        Me.GroupBox2.Controls.Add(Me.txtCP)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txtLocalidad)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtDomicilio)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtEstado_civil)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtSexo)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtNacimiento)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtNumero_documento)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtTipo_documento)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(617, 283)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Datos Personales"
        '
        'txtTitulo
        '
        Me.txtTitulo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTitulo.FormattingEnabled = True
        Me.txtTitulo.Items.AddRange(New Object() {"", "BASICO", "SECUNDARIO", "TERCIARIO", "UNIVERSITARIO", "UNIVERSITARIO 1-2", "UNIVERSITARIO 3-4", "UNIVERSITARIO 5-6"})
        Me.txtTitulo.Location = New System.Drawing.Point(133, 251)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(453, 21)
        Me.txtTitulo.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 254)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Título"
        '
        'txtProvincia
        '
        Me.txtProvincia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtProvincia.FormattingEnabled = True
        Me.txtProvincia.Location = New System.Drawing.Point(248, 224)
        Me.txtProvincia.Name = "txtProvincia"
        Me.txtProvincia.Size = New System.Drawing.Size(338, 21)
        Me.txtProvincia.TabIndex = 9
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(189, 227)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(51, 13)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "Provincia"
        '
        'txtNacionalidad
        '
        Me.txtNacionalidad.Location = New System.Drawing.Point(133, 147)
        Me.txtNacionalidad.MaxLength = 40
        Me.txtNacionalidad.Name = "txtNacionalidad"
        Me.txtNacionalidad.Size = New System.Drawing.Size(453, 20)
        Me.txtNacionalidad.TabIndex = 5
        '
        'txtCP
        '
        Me.txtCP.Location = New System.Drawing.Point(133, 223)
        Me.txtCP.MaxLength = 4
        Me.txtCP.Name = "txtCP"
        Me.txtCP.Size = New System.Drawing.Size(50, 20)
        Me.txtCP.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 226)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Código Postal"
        '
        'txtLocalidad
        '
        Me.txtLocalidad.Location = New System.Drawing.Point(133, 197)
        Me.txtLocalidad.MaxLength = 40
        Me.txtLocalidad.Name = "txtLocalidad"
        Me.txtLocalidad.Size = New System.Drawing.Size(453, 20)
        Me.txtLocalidad.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(11, 200)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Localidad"
        '
        'txtDomicilio
        '
        Me.txtDomicilio.Location = New System.Drawing.Point(133, 171)
        Me.txtDomicilio.MaxLength = 60
        Me.txtDomicilio.Name = "txtDomicilio"
        Me.txtDomicilio.Size = New System.Drawing.Size(453, 20)
        Me.txtDomicilio.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 174)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Domicilio"
        '
        'txtEstado_civil
        '
        Me.txtEstado_civil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtEstado_civil.FormattingEnabled = True
        Me.txtEstado_civil.Items.AddRange(New Object() {"", "SOLTERO", "CASADO", "VIUDO", "DIVORCIADO"})
        Me.txtEstado_civil.Location = New System.Drawing.Point(133, 120)
        Me.txtEstado_civil.Name = "txtEstado_civil"
        Me.txtEstado_civil.Size = New System.Drawing.Size(453, 21)
        Me.txtEstado_civil.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 124)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Estado civil"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Nacionalidad"
        '
        'txtSexo
        '
        Me.txtSexo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSexo.FormattingEnabled = True
        Me.txtSexo.Items.AddRange(New Object() {"MASCULINO", "FEMENINO"})
        Me.txtSexo.Location = New System.Drawing.Point(133, 93)
        Me.txtSexo.Name = "txtSexo"
        Me.txtSexo.Size = New System.Drawing.Size(453, 21)
        Me.txtSexo.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Sexo"
        '
        'txtNacimiento
        '
        Me.txtNacimiento.Location = New System.Drawing.Point(133, 67)
        Me.txtNacimiento.Mask = "00/00/0000"
        Me.txtNacimiento.Name = "txtNacimiento"
        Me.txtNacimiento.Size = New System.Drawing.Size(86, 20)
        Me.txtNacimiento.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Nacimiento"
        '
        'txtNumero_documento
        '
        Me.txtNumero_documento.Location = New System.Drawing.Point(133, 41)
        Me.txtNumero_documento.MaxLength = 8
        Me.txtNumero_documento.Name = "txtNumero_documento"
        Me.txtNumero_documento.Size = New System.Drawing.Size(119, 20)
        Me.txtNumero_documento.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Número doc."
        '
        'txtTipo_documento
        '
        Me.txtTipo_documento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_documento.FormattingEnabled = True
        Me.txtTipo_documento.Items.AddRange(New Object() {"DNI", "CI", "LC", "LE", "PASAPORTE", "NN"})
        Me.txtTipo_documento.Location = New System.Drawing.Point(133, 14)
        Me.txtTipo_documento.Name = "txtTipo_documento"
        Me.txtTipo_documento.Size = New System.Drawing.Size(453, 21)
        Me.txtTipo_documento.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Tipo documento"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox19)
        Me.TabPage2.Controls.Add(Me.GroupBox18)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(630, 401)
        Me.TabPage2.TabIndex = 7
        Me.TabPage2.Text = "Datos laborales"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label18)
        Me.GroupBox19.Controls.Add(Me.txtSituacion)
        Me.GroupBox19.Controls.Add(Me.Label43)
        Me.GroupBox19.Controls.Add(Me.txtFecha_situacion)
        Me.GroupBox19.Controls.Add(Me.Label44)
        Me.GroupBox19.Controls.Add(Me.txtResolucion_situacion)
        Me.GroupBox19.Location = New System.Drawing.Point(10, 201)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(606, 100)
        Me.GroupBox19.TabIndex = 1
        Me.GroupBox19.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 13)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "Situación de revista"
        '
        'txtSituacion
        '
        Me.txtSituacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSituacion.FormattingEnabled = True
        Me.txtSituacion.Items.AddRange(New Object() {"", "TEMPORARIO", "PERMANENTE", "CONCEJAL", "INTENDENTE", "ELECTIVO", "OTRO"})
        Me.txtSituacion.Location = New System.Drawing.Point(151, 16)
        Me.txtSituacion.Name = "txtSituacion"
        Me.txtSituacion.Size = New System.Drawing.Size(417, 21)
        Me.txtSituacion.TabIndex = 0
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(12, 46)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(97, 13)
        Me.Label43.TabIndex = 25
        Me.Label43.Text = "Fecha de situación"
        '
        'txtFecha_situacion
        '
        Me.txtFecha_situacion.Location = New System.Drawing.Point(151, 43)
        Me.txtFecha_situacion.Mask = "00/00/0000"
        Me.txtFecha_situacion.Name = "txtFecha_situacion"
        Me.txtFecha_situacion.Size = New System.Drawing.Size(86, 20)
        Me.txtFecha_situacion.TabIndex = 1
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(12, 75)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(120, 13)
        Me.Label44.TabIndex = 26
        Me.Label44.Text = "Resolución de situación"
        '
        'txtResolucion_situacion
        '
        Me.txtResolucion_situacion.Location = New System.Drawing.Point(151, 69)
        Me.txtResolucion_situacion.MaxLength = 15
        Me.txtResolucion_situacion.Name = "txtResolucion_situacion"
        Me.txtResolucion_situacion.Size = New System.Drawing.Size(163, 20)
        Me.txtResolucion_situacion.TabIndex = 2
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.cmdBuscarCategoria)
        Me.GroupBox18.Controls.Add(Me.Label53)
        Me.GroupBox18.Controls.Add(Me.txtFecha_categoria)
        Me.GroupBox18.Controls.Add(Me.Label52)
        Me.GroupBox18.Controls.Add(Me.Label51)
        Me.GroupBox18.Controls.Add(Me.txtResolucion_categoria)
        Me.GroupBox18.Controls.Add(Me.txtDescripcion_categoria)
        Me.GroupBox18.Controls.Add(Me.txtCodigo_categoria)
        Me.GroupBox18.Location = New System.Drawing.Point(10, 298)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(606, 100)
        Me.GroupBox18.TabIndex = 2
        Me.GroupBox18.TabStop = False
        '
        'cmdBuscarCategoria
        '
        Me.cmdBuscarCategoria.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCategoria.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarCategoria.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCategoria.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCategoria.ImageKey = "CP 09.ico"
        Me.cmdBuscarCategoria.Location = New System.Drawing.Point(233, 15)
        Me.cmdBuscarCategoria.Name = "cmdBuscarCategoria"
        Me.cmdBuscarCategoria.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCategoria.TabIndex = 72
        Me.cmdBuscarCategoria.TabStop = False
        Me.cmdBuscarCategoria.UseVisualStyleBackColor = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 16)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(54, 13)
        Me.Label53.TabIndex = 60
        Me.Label53.Text = "Categoría"
        '
        'txtFecha_categoria
        '
        Me.txtFecha_categoria.Location = New System.Drawing.Point(145, 39)
        Me.txtFecha_categoria.Mask = "00/00/0000"
        Me.txtFecha_categoria.Name = "txtFecha_categoria"
        Me.txtFecha_categoria.Size = New System.Drawing.Size(82, 20)
        Me.txtFecha_categoria.TabIndex = 1
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 68)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(60, 13)
        Me.Label52.TabIndex = 63
        Me.Label52.Text = "Resolución"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(6, 42)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(86, 13)
        Me.Label51.TabIndex = 64
        Me.Label51.Text = "Fecha categoría"
        '
        'txtResolucion_categoria
        '
        Me.txtResolucion_categoria.Location = New System.Drawing.Point(145, 65)
        Me.txtResolucion_categoria.MaxLength = 15
        Me.txtResolucion_categoria.Name = "txtResolucion_categoria"
        Me.txtResolucion_categoria.Size = New System.Drawing.Size(116, 20)
        Me.txtResolucion_categoria.TabIndex = 2
        '
        'txtDescripcion_categoria
        '
        Me.txtDescripcion_categoria.Location = New System.Drawing.Point(269, 13)
        Me.txtDescripcion_categoria.Name = "txtDescripcion_categoria"
        Me.txtDescripcion_categoria.Size = New System.Drawing.Size(293, 20)
        Me.txtDescripcion_categoria.TabIndex = 61
        '
        'txtCodigo_categoria
        '
        Me.txtCodigo_categoria.Location = New System.Drawing.Point(145, 13)
        Me.txtCodigo_categoria.MaxLength = 8
        Me.txtCodigo_categoria.Name = "txtCodigo_categoria"
        Me.txtCodigo_categoria.Size = New System.Drawing.Size(82, 20)
        Me.txtCodigo_categoria.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtFuncion)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.txtParticion)
        Me.GroupBox3.Controls.Add(Me.Label45)
        Me.GroupBox3.Controls.Add(Me.txtArea)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.txtTipo_cuil)
        Me.GroupBox3.Controls.Add(Me.txtAntiguedad_acumulada)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.txtCondicion)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.txtEgreso)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.txtIngreso)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.txtCuil)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(606, 185)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Datos laborales"
        '
        'txtFuncion
        '
        Me.txtFuncion.FormattingEnabled = True
        Me.txtFuncion.Location = New System.Drawing.Point(151, 96)
        Me.txtFuncion.Name = "txtFuncion"
        Me.txtFuncion.Size = New System.Drawing.Size(417, 21)
        Me.txtFuncion.TabIndex = 6
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(11, 158)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(48, 13)
        Me.Label40.TabIndex = 56
        Me.Label40.Text = "Particion"
        '
        'txtParticion
        '
        Me.txtParticion.FormattingEnabled = True
        Me.txtParticion.Location = New System.Drawing.Point(150, 150)
        Me.txtParticion.Name = "txtParticion"
        Me.txtParticion.Size = New System.Drawing.Size(417, 21)
        Me.txtParticion.TabIndex = 8
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(11, 131)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 13)
        Me.Label45.TabIndex = 55
        Me.Label45.Text = "Area"
        '
        'txtArea
        '
        Me.txtArea.FormattingEnabled = True
        Me.txtArea.Location = New System.Drawing.Point(150, 123)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(417, 21)
        Me.txtArea.TabIndex = 7
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(11, 100)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(45, 13)
        Me.Label38.TabIndex = 42
        Me.Label38.Text = "Función"
        '
        'txtTipo_cuil
        '
        Me.txtTipo_cuil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_cuil.FormattingEnabled = True
        Me.txtTipo_cuil.Items.AddRange(New Object() {"", "1 - CUIL", "2 - CUIT"})
        Me.txtTipo_cuil.Location = New System.Drawing.Point(238, 18)
        Me.txtTipo_cuil.Name = "txtTipo_cuil"
        Me.txtTipo_cuil.Size = New System.Drawing.Size(329, 21)
        Me.txtTipo_cuil.TabIndex = 1
        Me.txtTipo_cuil.TabStop = False
        '
        'txtAntiguedad_acumulada
        '
        Me.txtAntiguedad_acumulada.Location = New System.Drawing.Point(501, 73)
        Me.txtAntiguedad_acumulada.MaxLength = 15
        Me.txtAntiguedad_acumulada.Name = "txtAntiguedad_acumulada"
        Me.txtAntiguedad_acumulada.Size = New System.Drawing.Size(66, 20)
        Me.txtAntiguedad_acumulada.TabIndex = 5
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(378, 76)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(117, 13)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "Antiguedad reconocida"
        '
        'txtCondicion
        '
        Me.txtCondicion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCondicion.FormattingEnabled = True
        Me.txtCondicion.Items.AddRange(New Object() {"", "MENSUALIZADO", "JORNALIZADO", "DESTAJO"})
        Me.txtCondicion.Location = New System.Drawing.Point(150, 70)
        Me.txtCondicion.Name = "txtCondicion"
        Me.txtCondicion.Size = New System.Drawing.Size(222, 21)
        Me.txtCondicion.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(11, 73)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(54, 13)
        Me.Label20.TabIndex = 17
        Me.Label20.Text = "Condición"
        '
        'txtEgreso
        '
        Me.txtEgreso.Location = New System.Drawing.Point(481, 44)
        Me.txtEgreso.Mask = "00/00/0000"
        Me.txtEgreso.Name = "txtEgreso"
        Me.txtEgreso.Size = New System.Drawing.Size(86, 20)
        Me.txtEgreso.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(435, 47)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Egreso"
        '
        'txtIngreso
        '
        Me.txtIngreso.Location = New System.Drawing.Point(150, 44)
        Me.txtIngreso.Mask = "00/00/0000"
        Me.txtIngreso.Name = "txtIngreso"
        Me.txtIngreso.Size = New System.Drawing.Size(86, 20)
        Me.txtIngreso.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 49)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(42, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Ingreso"
        '
        'txtCuil
        '
        Me.txtCuil.Location = New System.Drawing.Point(150, 18)
        Me.txtCuil.Mask = "00-00000000-0"
        Me.txtCuil.Name = "txtCuil"
        Me.txtCuil.Size = New System.Drawing.Size(86, 20)
        Me.txtCuil.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(11, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "CUIL"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox14)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(630, 401)
        Me.TabPage5.TabIndex = 10
        Me.TabPage5.Text = "Grupos"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.lbxGrupos)
        Me.GroupBox14.Location = New System.Drawing.Point(5, 14)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(610, 279)
        Me.GroupBox14.TabIndex = 0
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Grupo de liquidación"
        '
        'lbxGrupos
        '
        Me.lbxGrupos.CheckOnClick = True
        Me.lbxGrupos.FormattingEnabled = True
        Me.lbxGrupos.Location = New System.Drawing.Point(13, 19)
        Me.lbxGrupos.Name = "lbxGrupos"
        Me.lbxGrupos.Size = New System.Drawing.Size(569, 244)
        Me.lbxGrupos.TabIndex = 0
        '
        'TabDejos
        '
        Me.TabDejos.Controls.Add(Me.GroupBox15)
        Me.TabDejos.Controls.Add(Me.Label41)
        Me.TabDejos.Location = New System.Drawing.Point(4, 22)
        Me.TabDejos.Name = "TabDejos"
        Me.TabDejos.Size = New System.Drawing.Size(630, 401)
        Me.TabDejos.TabIndex = 2
        Me.TabDejos.Text = "DEJOS"
        Me.TabDejos.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.cmdBuscarLugarPagoDejos)
        Me.GroupBox15.Controls.Add(Me.cmdBuscarFuncionDejos)
        Me.GroupBox15.Controls.Add(Me.txtDejos_regjub)
        Me.GroupBox15.Controls.Add(Me.txtDEJOS_Codigo_funcion2)
        Me.GroupBox15.Controls.Add(Me.txtDejos_lugar_pago2)
        Me.GroupBox15.Controls.Add(Me.Label48)
        Me.GroupBox15.Controls.Add(Me.txtDejos_lugar_pago1)
        Me.GroupBox15.Controls.Add(Me.Label46)
        Me.GroupBox15.Controls.Add(Me.txtDEJOS_Codigo_funcion1)
        Me.GroupBox15.Controls.Add(Me.Label47)
        Me.GroupBox15.Location = New System.Drawing.Point(15, 18)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(597, 113)
        Me.GroupBox15.TabIndex = 0
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Dejos"
        '
        'cmdBuscarLugarPagoDejos
        '
        Me.cmdBuscarLugarPagoDejos.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarLugarPagoDejos.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarLugarPagoDejos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarLugarPagoDejos.FlatAppearance.BorderSize = 0
        Me.cmdBuscarLugarPagoDejos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarLugarPagoDejos.ImageKey = "CP 09.ico"
        Me.cmdBuscarLugarPagoDejos.Location = New System.Drawing.Point(207, 74)
        Me.cmdBuscarLugarPagoDejos.Name = "cmdBuscarLugarPagoDejos"
        Me.cmdBuscarLugarPagoDejos.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarLugarPagoDejos.TabIndex = 74
        Me.cmdBuscarLugarPagoDejos.TabStop = False
        Me.cmdBuscarLugarPagoDejos.UseVisualStyleBackColor = False
        '
        'cmdBuscarFuncionDejos
        '
        Me.cmdBuscarFuncionDejos.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarFuncionDejos.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarFuncionDejos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarFuncionDejos.FlatAppearance.BorderSize = 0
        Me.cmdBuscarFuncionDejos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarFuncionDejos.ImageKey = "CP 09.ico"
        Me.cmdBuscarFuncionDejos.Location = New System.Drawing.Point(205, 45)
        Me.cmdBuscarFuncionDejos.Name = "cmdBuscarFuncionDejos"
        Me.cmdBuscarFuncionDejos.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarFuncionDejos.TabIndex = 73
        Me.cmdBuscarFuncionDejos.TabStop = False
        Me.cmdBuscarFuncionDejos.UseVisualStyleBackColor = False
        '
        'txtDejos_regjub
        '
        Me.txtDejos_regjub.FormattingEnabled = True
        Me.txtDejos_regjub.Items.AddRange(New Object() {"1 - Todos los agentes excepto el Intendente", "6 - Únicamente el Intendente"})
        Me.txtDejos_regjub.Location = New System.Drawing.Point(138, 20)
        Me.txtDejos_regjub.Name = "txtDejos_regjub"
        Me.txtDejos_regjub.Size = New System.Drawing.Size(443, 21)
        Me.txtDejos_regjub.TabIndex = 0
        '
        'txtDEJOS_Codigo_funcion2
        '
        Me.txtDEJOS_Codigo_funcion2.Location = New System.Drawing.Point(255, 45)
        Me.txtDEJOS_Codigo_funcion2.Name = "txtDEJOS_Codigo_funcion2"
        Me.txtDEJOS_Codigo_funcion2.Size = New System.Drawing.Size(326, 20)
        Me.txtDEJOS_Codigo_funcion2.TabIndex = 68
        '
        'txtDejos_lugar_pago2
        '
        Me.txtDejos_lugar_pago2.Location = New System.Drawing.Point(252, 71)
        Me.txtDejos_lugar_pago2.Name = "txtDejos_lugar_pago2"
        Me.txtDejos_lugar_pago2.Size = New System.Drawing.Size(329, 20)
        Me.txtDejos_lugar_pago2.TabIndex = 67
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(11, 26)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(109, 13)
        Me.Label48.TabIndex = 6
        Me.Label48.Text = "Régimen de jubiación"
        '
        'txtDejos_lugar_pago1
        '
        Me.txtDejos_lugar_pago1.Location = New System.Drawing.Point(138, 71)
        Me.txtDejos_lugar_pago1.MaxLength = 2
        Me.txtDejos_lugar_pago1.Name = "txtDejos_lugar_pago1"
        Me.txtDejos_lugar_pago1.Size = New System.Drawing.Size(63, 20)
        Me.txtDejos_lugar_pago1.TabIndex = 2
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(11, 74)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(66, 13)
        Me.Label46.TabIndex = 65
        Me.Label46.Text = "Código lugar"
        '
        'txtDEJOS_Codigo_funcion1
        '
        Me.txtDEJOS_Codigo_funcion1.Location = New System.Drawing.Point(138, 45)
        Me.txtDEJOS_Codigo_funcion1.MaxLength = 2
        Me.txtDEJOS_Codigo_funcion1.Name = "txtDEJOS_Codigo_funcion1"
        Me.txtDEJOS_Codigo_funcion1.Size = New System.Drawing.Size(63, 20)
        Me.txtDEJOS_Codigo_funcion1.TabIndex = 1
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(11, 48)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(78, 13)
        Me.Label47.TabIndex = 63
        Me.Label47.Text = "Código funcion"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Navy
        Me.Label41.Location = New System.Drawing.Point(12, 149)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(443, 13)
        Me.Label41.TabIndex = 1
        Me.Label41.Text = "Consulte cuidadosamente las tablas del aplicativo DEJOS antes de completar estos " & _
    "campos."
        '
        'TabSICOSS
        '
        Me.TabSICOSS.Controls.Add(Me.GroupBox21)
        Me.TabSICOSS.Controls.Add(Me.GroupBox17)
        Me.TabSICOSS.Controls.Add(Me.GroupBox7)
        Me.TabSICOSS.Location = New System.Drawing.Point(4, 22)
        Me.TabSICOSS.Name = "TabSICOSS"
        Me.TabSICOSS.Size = New System.Drawing.Size(630, 401)
        Me.TabSICOSS.TabIndex = 5
        Me.TabSICOSS.Text = "SICOSS (1)"
        Me.TabSICOSS.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label54)
        Me.GroupBox21.Controls.Add(Me.txtSICOSS_Omitir_931_observaciones)
        Me.GroupBox21.Controls.Add(Me.chkSICOSS_Omitir_931)
        Me.GroupBox21.Location = New System.Drawing.Point(7, 3)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(613, 72)
        Me.GroupBox21.TabIndex = 0
        Me.GroupBox21.TabStop = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(11, 39)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(78, 13)
        Me.Label54.TabIndex = 19
        Me.Label54.Text = "Observaciones"
        '
        'txtSICOSS_Omitir_931_observaciones
        '
        Me.txtSICOSS_Omitir_931_observaciones.Enabled = False
        Me.txtSICOSS_Omitir_931_observaciones.Location = New System.Drawing.Point(95, 39)
        Me.txtSICOSS_Omitir_931_observaciones.MaxLength = 128
        Me.txtSICOSS_Omitir_931_observaciones.Name = "txtSICOSS_Omitir_931_observaciones"
        Me.txtSICOSS_Omitir_931_observaciones.Size = New System.Drawing.Size(503, 20)
        Me.txtSICOSS_Omitir_931_observaciones.TabIndex = 18
        '
        'chkSICOSS_Omitir_931
        '
        Me.chkSICOSS_Omitir_931.AutoSize = True
        Me.chkSICOSS_Omitir_931.Location = New System.Drawing.Point(10, 16)
        Me.chkSICOSS_Omitir_931.Name = "chkSICOSS_Omitir_931"
        Me.chkSICOSS_Omitir_931.Size = New System.Drawing.Size(125, 17)
        Me.chkSICOSS_Omitir_931.TabIndex = 0
        Me.chkSICOSS_Omitir_931.Text = "Omitir exportar al 931"
        Me.chkSICOSS_Omitir_931.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.chkSICOSS_scvo)
        Me.GroupBox17.Location = New System.Drawing.Point(5, 345)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(613, 54)
        Me.GroupBox17.TabIndex = 2
        Me.GroupBox17.TabStop = False
        '
        'chkSICOSS_scvo
        '
        Me.chkSICOSS_scvo.AutoSize = True
        Me.chkSICOSS_scvo.Location = New System.Drawing.Point(10, 22)
        Me.chkSICOSS_scvo.Name = "chkSICOSS_scvo"
        Me.chkSICOSS_scvo.Size = New System.Drawing.Size(232, 17)
        Me.chkSICOSS_scvo.TabIndex = 0
        Me.chkSICOSS_scvo.Text = "Con cobertura de seguro de vida obligatorio"
        Me.chkSICOSS_scvo.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtSICOSS_Codigo_situacion)
        Me.GroupBox7.Controls.Add(Me.Label50)
        Me.GroupBox7.Controls.Add(Me.txtSICOSS_Trabajador_convencionado)
        Me.GroupBox7.Controls.Add(Me.Label36)
        Me.GroupBox7.Controls.Add(Me.Label35)
        Me.GroupBox7.Controls.Add(Me.txtAdherentes_OS)
        Me.GroupBox7.Controls.Add(Me.Label34)
        Me.GroupBox7.Controls.Add(Me.txtSICOSS_Corresponde_reduccion)
        Me.GroupBox7.Controls.Add(Me.txtSICOSS_Codigo_os)
        Me.GroupBox7.Controls.Add(Me.Label33)
        Me.GroupBox7.Controls.Add(Me.txtSICOSS_Localidad)
        Me.GroupBox7.Controls.Add(Me.Label32)
        Me.GroupBox7.Controls.Add(Me.txtSICOSS_codigo_contratacion)
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Controls.Add(Me.txtSICOSS_Codigo_actividad)
        Me.GroupBox7.Controls.Add(Me.Label30)
        Me.GroupBox7.Controls.Add(Me.txtSICOSS_Codigo_siniestrado)
        Me.GroupBox7.Controls.Add(Me.Label29)
        Me.GroupBox7.Controls.Add(Me.txtSICOSS_Codigo_condicion)
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Location = New System.Drawing.Point(5, 80)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(613, 265)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "General"
        '
        'txtSICOSS_Codigo_situacion
        '
        Me.txtSICOSS_Codigo_situacion.Enabled = False
        Me.txtSICOSS_Codigo_situacion.Location = New System.Drawing.Point(177, 16)
        Me.txtSICOSS_Codigo_situacion.Name = "txtSICOSS_Codigo_situacion"
        Me.txtSICOSS_Codigo_situacion.Size = New System.Drawing.Size(100, 20)
        Me.txtSICOSS_Codigo_situacion.TabIndex = 0
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(7, 19)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(51, 13)
        Me.Label50.TabIndex = 17
        Me.Label50.Text = "Situación"
        '
        'txtSICOSS_Trabajador_convencionado
        '
        Me.txtSICOSS_Trabajador_convencionado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSICOSS_Trabajador_convencionado.FormattingEnabled = True
        Me.txtSICOSS_Trabajador_convencionado.Items.AddRange(New Object() {"1 - NO", "2 - SI"})
        Me.txtSICOSS_Trabajador_convencionado.Location = New System.Drawing.Point(177, 222)
        Me.txtSICOSS_Trabajador_convencionado.Name = "txtSICOSS_Trabajador_convencionado"
        Me.txtSICOSS_Trabajador_convencionado.Size = New System.Drawing.Size(235, 21)
        Me.txtSICOSS_Trabajador_convencionado.TabIndex = 8
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(7, 222)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(135, 13)
        Me.Label36.TabIndex = 16
        Me.Label36.Text = "Trabajador convencionado"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(289, 200)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(129, 13)
        Me.Label35.TabIndex = 15
        Me.Label35.Text = "Se actualiza por familiares"
        '
        'txtAdherentes_OS
        '
        Me.txtAdherentes_OS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtAdherentes_OS.Location = New System.Drawing.Point(177, 196)
        Me.txtAdherentes_OS.Name = "txtAdherentes_OS"
        Me.txtAdherentes_OS.Size = New System.Drawing.Size(100, 20)
        Me.txtAdherentes_OS.TabIndex = 7
        Me.txtAdherentes_OS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(7, 196)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(79, 13)
        Me.Label34.TabIndex = 13
        Me.Label34.Text = "Adherentes OS"
        '
        'txtSICOSS_Corresponde_reduccion
        '
        Me.txtSICOSS_Corresponde_reduccion.AutoSize = True
        Me.txtSICOSS_Corresponde_reduccion.Location = New System.Drawing.Point(424, 19)
        Me.txtSICOSS_Corresponde_reduccion.Name = "txtSICOSS_Corresponde_reduccion"
        Me.txtSICOSS_Corresponde_reduccion.Size = New System.Drawing.Size(136, 17)
        Me.txtSICOSS_Corresponde_reduccion.TabIndex = 8
        Me.txtSICOSS_Corresponde_reduccion.Text = "Corresponde reducción"
        Me.txtSICOSS_Corresponde_reduccion.UseVisualStyleBackColor = True
        '
        'txtSICOSS_Codigo_os
        '
        Me.txtSICOSS_Codigo_os.Location = New System.Drawing.Point(177, 170)
        Me.txtSICOSS_Codigo_os.MaxLength = 6
        Me.txtSICOSS_Codigo_os.Name = "txtSICOSS_Codigo_os"
        Me.txtSICOSS_Codigo_os.Size = New System.Drawing.Size(100, 20)
        Me.txtSICOSS_Codigo_os.TabIndex = 6
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(7, 173)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(98, 13)
        Me.Label33.TabIndex = 10
        Me.Label33.Text = "Código Obra Social"
        '
        'txtSICOSS_Localidad
        '
        Me.txtSICOSS_Localidad.Location = New System.Drawing.Point(177, 145)
        Me.txtSICOSS_Localidad.MaxLength = 50
        Me.txtSICOSS_Localidad.Name = "txtSICOSS_Localidad"
        Me.txtSICOSS_Localidad.Size = New System.Drawing.Size(383, 20)
        Me.txtSICOSS_Localidad.TabIndex = 5
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(7, 148)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 13)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "Localidad"
        '
        'txtSICOSS_codigo_contratacion
        '
        Me.txtSICOSS_codigo_contratacion.Location = New System.Drawing.Point(177, 119)
        Me.txtSICOSS_codigo_contratacion.Name = "txtSICOSS_codigo_contratacion"
        Me.txtSICOSS_codigo_contratacion.Size = New System.Drawing.Size(100, 20)
        Me.txtSICOSS_codigo_contratacion.TabIndex = 4
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(7, 122)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(157, 13)
        Me.Label31.TabIndex = 6
        Me.Label31.Text = "Cod. modalidad de contratación"
        '
        'txtSICOSS_Codigo_actividad
        '
        Me.txtSICOSS_Codigo_actividad.Location = New System.Drawing.Point(177, 93)
        Me.txtSICOSS_Codigo_actividad.Name = "txtSICOSS_Codigo_actividad"
        Me.txtSICOSS_Codigo_actividad.Size = New System.Drawing.Size(100, 20)
        Me.txtSICOSS_Codigo_actividad.TabIndex = 3
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(7, 96)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(75, 13)
        Me.Label30.TabIndex = 4
        Me.Label30.Text = "Cod. actividad"
        '
        'txtSICOSS_Codigo_siniestrado
        '
        Me.txtSICOSS_Codigo_siniestrado.Location = New System.Drawing.Point(177, 67)
        Me.txtSICOSS_Codigo_siniestrado.Name = "txtSICOSS_Codigo_siniestrado"
        Me.txtSICOSS_Codigo_siniestrado.Size = New System.Drawing.Size(100, 20)
        Me.txtSICOSS_Codigo_siniestrado.TabIndex = 2
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(7, 70)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(82, 13)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "Cod. siniestrado"
        '
        'txtSICOSS_Codigo_condicion
        '
        Me.txtSICOSS_Codigo_condicion.Location = New System.Drawing.Point(177, 41)
        Me.txtSICOSS_Codigo_condicion.Name = "txtSICOSS_Codigo_condicion"
        Me.txtSICOSS_Codigo_condicion.Size = New System.Drawing.Size(100, 20)
        Me.txtSICOSS_Codigo_condicion.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(7, 44)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(48, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Codición"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label74)
        Me.TabPage4.Controls.Add(Me.txtSICOSS_Forma_pago)
        Me.TabPage4.Controls.Add(Me.Label73)
        Me.TabPage4.Controls.Add(Me.GroupBox8)
        Me.TabPage4.Controls.Add(Me.GroupBox9)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(630, 401)
        Me.TabPage4.TabIndex = 9
        Me.TabPage4.Text = "SICOSS (2)"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.ForeColor = System.Drawing.Color.Navy
        Me.Label74.Location = New System.Drawing.Point(6, 184)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(96, 13)
        Me.Label74.TabIndex = 10196
        Me.Label74.Text = "FORMA DE PAGO"
        '
        'txtSICOSS_Forma_pago
        '
        Me.txtSICOSS_Forma_pago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSICOSS_Forma_pago.FormattingEnabled = True
        Me.txtSICOSS_Forma_pago.Location = New System.Drawing.Point(170, 184)
        Me.txtSICOSS_Forma_pago.Name = "txtSICOSS_Forma_pago"
        Me.txtSICOSS_Forma_pago.Size = New System.Drawing.Size(293, 21)
        Me.txtSICOSS_Forma_pago.TabIndex = 10195
        '
        'Label73
        '
        Me.Label73.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label73.BackColor = System.Drawing.SystemColors.Control
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label73.ForeColor = System.Drawing.Color.Black
        Me.Label73.Location = New System.Drawing.Point(6, 148)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(601, 23)
        Me.Label73.TabIndex = 10194
        Me.Label73.Text = "Forma de pago"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtSICOSS_porc_aporte_adicional_ss)
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Location = New System.Drawing.Point(5, 17)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(602, 51)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Seguridad social"
        '
        'txtSICOSS_porc_aporte_adicional_ss
        '
        Me.txtSICOSS_porc_aporte_adicional_ss.Location = New System.Drawing.Point(188, 15)
        Me.txtSICOSS_porc_aporte_adicional_ss.Name = "txtSICOSS_porc_aporte_adicional_ss"
        Me.txtSICOSS_porc_aporte_adicional_ss.Size = New System.Drawing.Size(100, 20)
        Me.txtSICOSS_porc_aporte_adicional_ss.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(18, 21)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(103, 13)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "Porcentaje adicional"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txtSICOSS_porc_td)
        Me.GroupBox9.Controls.Add(Me.Label37)
        Me.GroupBox9.Location = New System.Drawing.Point(5, 74)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(602, 51)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Contribuciones"
        '
        'txtSICOSS_porc_td
        '
        Me.txtSICOSS_porc_td.Location = New System.Drawing.Point(188, 21)
        Me.txtSICOSS_porc_td.Name = "txtSICOSS_porc_td"
        Me.txtSICOSS_porc_td.Size = New System.Drawing.Size(100, 20)
        Me.txtSICOSS_porc_td.TabIndex = 0
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(11, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(161, 13)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "Contribución tarea diferencial (%)"
        '
        'TabCR
        '
        Me.TabCR.Controls.Add(Me.GroupBox16)
        Me.TabCR.Controls.Add(Me.GroupBox13)
        Me.TabCR.Controls.Add(Me.GroupBox5)
        Me.TabCR.Location = New System.Drawing.Point(4, 22)
        Me.TabCR.Name = "TabCR"
        Me.TabCR.Size = New System.Drawing.Size(630, 401)
        Me.TabCR.TabIndex = 4
        Me.TabCR.Text = "Caja de ahorro"
        Me.TabCR.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label39)
        Me.GroupBox16.Controls.Add(Me.txtCr_cbu)
        Me.GroupBox16.Controls.Add(Me.Label27)
        Me.GroupBox16.Location = New System.Drawing.Point(15, 151)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(601, 55)
        Me.GroupBox16.TabIndex = 9
        Me.GroupBox16.TabStop = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(287, 25)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(55, 13)
        Me.Label39.TabIndex = 8
        Me.Label39.Text = "(Opcional)"
        '
        'txtCr_cbu
        '
        Me.txtCr_cbu.Location = New System.Drawing.Point(110, 19)
        Me.txtCr_cbu.Mask = "000-0000-0-0000000000000-0"
        Me.txtCr_cbu.Name = "txtCr_cbu"
        Me.txtCr_cbu.Size = New System.Drawing.Size(159, 20)
        Me.txtCr_cbu.TabIndex = 0
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(13, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(59, 13)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "Nº de CBU"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.cmdBuscarLista_cr)
        Me.GroupBox13.Controls.Add(Me.Label49)
        Me.GroupBox13.Controls.Add(Me.txtDescripcion_lista_cr)
        Me.GroupBox13.Controls.Add(Me.txtCodigo_lista_cr)
        Me.GroupBox13.Location = New System.Drawing.Point(15, 97)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(601, 48)
        Me.GroupBox13.TabIndex = 8
        Me.GroupBox13.TabStop = False
        '
        'cmdBuscarLista_cr
        '
        Me.cmdBuscarLista_cr.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarLista_cr.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarLista_cr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarLista_cr.FlatAppearance.BorderSize = 0
        Me.cmdBuscarLista_cr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarLista_cr.ImageKey = "CP 09.ico"
        Me.cmdBuscarLista_cr.Location = New System.Drawing.Point(218, 15)
        Me.cmdBuscarLista_cr.Name = "cmdBuscarLista_cr"
        Me.cmdBuscarLista_cr.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarLista_cr.TabIndex = 73
        Me.cmdBuscarLista_cr.TabStop = False
        Me.cmdBuscarLista_cr.UseVisualStyleBackColor = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(10, 19)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(116, 13)
        Me.Label49.TabIndex = 57
        Me.Label49.Text = "Lista de acred. sueldos"
        '
        'txtDescripcion_lista_cr
        '
        Me.txtDescripcion_lista_cr.Location = New System.Drawing.Point(259, 15)
        Me.txtDescripcion_lista_cr.Name = "txtDescripcion_lista_cr"
        Me.txtDescripcion_lista_cr.Size = New System.Drawing.Size(299, 20)
        Me.txtDescripcion_lista_cr.TabIndex = 58
        '
        'txtCodigo_lista_cr
        '
        Me.txtCodigo_lista_cr.Location = New System.Drawing.Point(130, 16)
        Me.txtCodigo_lista_cr.MaxLength = 8
        Me.txtCodigo_lista_cr.Name = "txtCodigo_lista_cr"
        Me.txtCodigo_lista_cr.Size = New System.Drawing.Size(82, 20)
        Me.txtCodigo_lista_cr.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtCr_cuenta)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.txtCaja_tipo)
        Me.GroupBox5.Controls.Add(Me.label456)
        Me.GroupBox5.Controls.Add(Me.txtCr_sucursal)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Location = New System.Drawing.Point(15, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(601, 75)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        '
        'txtCr_cuenta
        '
        Me.txtCr_cuenta.Location = New System.Drawing.Point(104, 43)
        Me.txtCr_cuenta.Mask = "0-000-0000000000-0"
        Me.txtCr_cuenta.Name = "txtCr_cuenta"
        Me.txtCr_cuenta.Size = New System.Drawing.Size(123, 20)
        Me.txtCr_cuenta.TabIndex = 1
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(7, 43)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(70, 13)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Nº de cuenta"
        '
        'txtCaja_tipo
        '
        Me.txtCaja_tipo.Enabled = False
        Me.txtCaja_tipo.Location = New System.Drawing.Point(380, 17)
        Me.txtCaja_tipo.MaxLength = 1
        Me.txtCaja_tipo.Name = "txtCaja_tipo"
        Me.txtCaja_tipo.Size = New System.Drawing.Size(216, 20)
        Me.txtCaja_tipo.TabIndex = 2
        Me.txtCaja_tipo.Text = "4 - Caja de ahorro"
        '
        'label456
        '
        Me.label456.AutoSize = True
        Me.label456.Location = New System.Drawing.Point(282, 24)
        Me.label456.Name = "label456"
        Me.label456.Size = New System.Drawing.Size(28, 13)
        Me.label456.TabIndex = 2
        Me.label456.Text = "Tipo"
        '
        'txtCr_sucursal
        '
        Me.txtCr_sucursal.Location = New System.Drawing.Point(104, 16)
        Me.txtCr_sucursal.MaxLength = 3
        Me.txtCr_sucursal.Name = "txtCr_sucursal"
        Me.txtCr_sucursal.Size = New System.Drawing.Size(63, 20)
        Me.txtCr_sucursal.TabIndex = 0
        Me.txtCr_sucursal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(7, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Sucursal"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox10)
        Me.TabPage1.Controls.Add(Me.GroupBox22)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox11)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(630, 401)
        Me.TabPage1.TabIndex = 6
        Me.TabPage1.Text = "Varios"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtEmail)
        Me.GroupBox10.Location = New System.Drawing.Point(7, 245)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(609, 55)
        Me.GroupBox10.TabIndex = 6
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "E-mail"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(6, 19)
        Me.txtEmail.MaxLength = 80
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(567, 20)
        Me.txtEmail.TabIndex = 0
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.txtLeyenda_recibos)
        Me.GroupBox22.Location = New System.Drawing.Point(7, 184)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(612, 55)
        Me.GroupBox22.TabIndex = 5
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Leyenda a imprimir en recibos"
        '
        'txtLeyenda_recibos
        '
        Me.txtLeyenda_recibos.Location = New System.Drawing.Point(6, 19)
        Me.txtLeyenda_recibos.MaxLength = 80
        Me.txtLeyenda_recibos.Name = "txtLeyenda_recibos"
        Me.txtLeyenda_recibos.Size = New System.Drawing.Size(567, 20)
        Me.txtLeyenda_recibos.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtCorte_control)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 128)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(609, 50)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        '
        'txtCorte_control
        '
        Me.txtCorte_control.Location = New System.Drawing.Point(142, 16)
        Me.txtCorte_control.MaxLength = 6
        Me.txtCorte_control.Name = "txtCorte_control"
        Me.txtCorte_control.Size = New System.Drawing.Size(82, 20)
        Me.txtCorte_control.TabIndex = 0
        Me.txtCorte_control.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(18, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(82, 13)
        Me.Label23.TabIndex = 50
        Me.Label23.Text = "Corte de control"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.txtComentarios_vigencia)
        Me.GroupBox11.Location = New System.Drawing.Point(7, 67)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(612, 55)
        Me.GroupBox11.TabIndex = 1
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Comentarios de la vigenca"
        '
        'txtComentarios_vigencia
        '
        Me.txtComentarios_vigencia.Location = New System.Drawing.Point(6, 19)
        Me.txtComentarios_vigencia.MaxLength = 255
        Me.txtComentarios_vigencia.Name = "txtComentarios_vigencia"
        Me.txtComentarios_vigencia.Size = New System.Drawing.Size(567, 20)
        Me.txtComentarios_vigencia.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.txtVigencia)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Location = New System.Drawing.Point(7, 13)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(612, 48)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(189, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(285, 13)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Indique hata qué mes los datos consignados serán válidos."
        '
        'txtVigencia
        '
        Me.txtVigencia.Location = New System.Drawing.Point(93, 13)
        Me.txtVigencia.Mask = "0000/00"
        Me.txtVigencia.Name = "txtVigencia"
        Me.txtVigencia.Size = New System.Drawing.Size(62, 20)
        Me.txtVigencia.TabIndex = 0
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(18, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Vigencia"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nº de Legajo"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(171, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Apellido y nombre"
        '
        'txtLegajo
        '
        Me.txtLegajo.Enabled = False
        Me.txtLegajo.Location = New System.Drawing.Point(84, 15)
        Me.txtLegajo.Name = "txtLegajo"
        Me.txtLegajo.Size = New System.Drawing.Size(77, 20)
        Me.txtLegajo.TabIndex = 0
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(275, 18)
        Me.txtNombre.MaxLength = 40
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(357, 20)
        Me.txtNombre.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtNombre)
        Me.GroupBox1.Controls.Add(Me.txtLegajo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 29)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(638, 47)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AllowMerge = False
        Me.MenuStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FamiliaresToolStripMenuItem, Me.PrestamosMacroToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(656, 24)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FamiliaresToolStripMenuItem
        '
        Me.FamiliaresToolStripMenuItem.Name = "FamiliaresToolStripMenuItem"
        Me.FamiliaresToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.FamiliaresToolStripMenuItem.Text = "&Familiares"
        '
        'PrestamosMacroToolStripMenuItem
        '
        Me.PrestamosMacroToolStripMenuItem.Name = "PrestamosMacroToolStripMenuItem"
        Me.PrestamosMacroToolStripMenuItem.Size = New System.Drawing.Size(111, 20)
        Me.PrestamosMacroToolStripMenuItem.Text = "&Prestamos Macro"
        '
        'frmPersonalLegajosHistorico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(656, 566)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmPersonalLegajosHistorico"
        Me.Text = "Histórico de Legajos"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabGeneral.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.TabDejos.ResumeLayout(False)
        Me.TabDejos.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.TabSICOSS.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabCR.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
