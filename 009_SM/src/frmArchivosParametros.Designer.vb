<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArchivosParametros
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageGeneral = New System.Windows.Forms.TabPage()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtMax_neto = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.chkGanancias_calcular = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtDependencia_afip = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtJefe_personal = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPageSICOSS = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtTipo_empleador = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtSCVO = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtARTPORCENTAJE = New System.Windows.Forms.TextBox()
        Me.txtARTFIJO = New System.Windows.Forms.TextBox()
        Me.txtARTFFE = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPageAigFam = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEdad_escolaridad_superior = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtEdad_escolaridad_inferior = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEdad_hijos_con_escolaridad = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEdad_hijos_sin_escolaridad = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkConstancia_finalizacion = New System.Windows.Forms.CheckBox()
        Me.txtAnio_lectivo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPageDefault_sicoss = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPageDEFAULT = New System.Windows.Forms.TabPage()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chkDEFAULT_SICOSS_Trabajador_convencionado = New System.Windows.Forms.CheckBox()
        Me.chkDEFAULT_SICOSS_scvo = New System.Windows.Forms.CheckBox()
        Me.txtDEFAULT_SICOSS_codigo_contratacion = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtDEFAULT_SICOSS_Codigo_actividad = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtDEFAULT_SICOSS_Codigo_siniestrado = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtDEFAULT_SICOSS_Codigo_condicion = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtDEFAULT_SICOSS_Localidad = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtDEFAULT_SICOSS_Codigo_os = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TabPageRecibos = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtMail_recibo_body = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtFormato_recibo = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabPageDejos = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarConceptoNoRemunerativo = New System.Windows.Forms.Button()
        Me.txtDejos_descripcion_concepto_no_remunerativo = New System.Windows.Forms.Label()
        Me.txtDejos_codigo_conepto_no_remunerativos = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabPageNacionSeguros = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txtCodigo_dependencia_nacion_seguros = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabPageFTP = New System.Windows.Forms.TabPage()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtFTP_Folder = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtFTP_Password = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtFTP_Usuario = New System.Windows.Forms.TextBox()
        Me.txtFTP_URL = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtMail_rendiciones_htc = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.cmdAplicar = New System.Windows.Forms.Button()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.txtNumero_municipio = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPageGeneral.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPageSICOSS.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPageAigFam.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPageDefault_sicoss.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPageDEFAULT.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageRecibos.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPageDejos.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPageNacionSeguros.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPageFTP.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageGeneral)
        Me.TabControl1.Controls.Add(Me.TabPageSICOSS)
        Me.TabControl1.Controls.Add(Me.TabPageAigFam)
        Me.TabControl1.Controls.Add(Me.TabPageDefault_sicoss)
        Me.TabControl1.Controls.Add(Me.TabPageRecibos)
        Me.TabControl1.Controls.Add(Me.TabPageDejos)
        Me.TabControl1.Controls.Add(Me.TabPageNacionSeguros)
        Me.TabControl1.Controls.Add(Me.TabPageFTP)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(17, 16)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(773, 431)
        Me.TabControl1.TabIndex = 0
        '
        'TabPageGeneral
        '
        Me.TabPageGeneral.Controls.Add(Me.GroupBox14)
        Me.TabPageGeneral.Controls.Add(Me.GroupBox13)
        Me.TabPageGeneral.Controls.Add(Me.GroupBox11)
        Me.TabPageGeneral.Controls.Add(Me.GroupBox4)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 25)
        Me.TabPageGeneral.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageGeneral.Size = New System.Drawing.Size(765, 402)
        Me.TabPageGeneral.TabIndex = 0
        Me.TabPageGeneral.Text = "General"
        Me.TabPageGeneral.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label35)
        Me.GroupBox13.Controls.Add(Me.txtMax_neto)
        Me.GroupBox13.Controls.Add(Me.Label34)
        Me.GroupBox13.Location = New System.Drawing.Point(15, 202)
        Me.GroupBox13.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox13.Size = New System.Drawing.Size(707, 122)
        Me.GroupBox13.TabIndex = 5
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Valor máximo para todo Neto"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(7, 85)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(429, 17)
        Me.Label35.TabIndex = 5
        Me.Label35.Text = "NOTA: Para establecer que no existe un máximo indicque 0 (cero)."
        '
        'txtMax_neto
        '
        Me.txtMax_neto.Location = New System.Drawing.Point(212, 33)
        Me.txtMax_neto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtMax_neto.Name = "txtMax_neto"
        Me.txtMax_neto.Size = New System.Drawing.Size(132, 22)
        Me.txtMax_neto.TabIndex = 3
        Me.txtMax_neto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(4, 42)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(144, 17)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "Máximo neto admitido"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.chkGanancias_calcular)
        Me.GroupBox11.Location = New System.Drawing.Point(9, 118)
        Me.GroupBox11.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox11.Size = New System.Drawing.Size(713, 73)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Ganancias"
        '
        'chkGanancias_calcular
        '
        Me.chkGanancias_calcular.AutoSize = True
        Me.chkGanancias_calcular.Location = New System.Drawing.Point(13, 27)
        Me.chkGanancias_calcular.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkGanancias_calcular.Name = "chkGanancias_calcular"
        Me.chkGanancias_calcular.Size = New System.Drawing.Size(381, 21)
        Me.chkGanancias_calcular.TabIndex = 0
        Me.chkGanancias_calcular.Text = "Generar el registro ganancias calculada en cada recibo"
        Me.chkGanancias_calcular.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtDependencia_afip)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.txtJefe_personal)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 7)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(715, 103)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'txtDependencia_afip
        '
        Me.txtDependencia_afip.Location = New System.Drawing.Point(219, 50)
        Me.txtDependencia_afip.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDependencia_afip.MaxLength = 50
        Me.txtDependencia_afip.Name = "txtDependencia_afip"
        Me.txtDependencia_afip.Size = New System.Drawing.Size(473, 22)
        Me.txtDependencia_afip.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 57)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(191, 17)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Dependencia de AFIP (f.649)"
        '
        'txtJefe_personal
        '
        Me.txtJefe_personal.Location = New System.Drawing.Point(219, 18)
        Me.txtJefe_personal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtJefe_personal.MaxLength = 40
        Me.txtJefe_personal.Name = "txtJefe_personal"
        Me.txtJefe_personal.Size = New System.Drawing.Size(473, 22)
        Me.txtJefe_personal.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 25)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(187, 17)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Nombre del jefe de personal"
        '
        'TabPageSICOSS
        '
        Me.TabPageSICOSS.Controls.Add(Me.GroupBox3)
        Me.TabPageSICOSS.Controls.Add(Me.GroupBox2)
        Me.TabPageSICOSS.Controls.Add(Me.GroupBox1)
        Me.TabPageSICOSS.Location = New System.Drawing.Point(4, 25)
        Me.TabPageSICOSS.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageSICOSS.Name = "TabPageSICOSS"
        Me.TabPageSICOSS.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageSICOSS.Size = New System.Drawing.Size(765, 402)
        Me.TabPageSICOSS.TabIndex = 1
        Me.TabPageSICOSS.Text = "SICOSS"
        Me.TabPageSICOSS.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtTipo_empleador)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(21, 230)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(728, 63)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "General"
        '
        'txtTipo_empleador
        '
        Me.txtTipo_empleador.Location = New System.Drawing.Point(291, 21)
        Me.txtTipo_empleador.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTipo_empleador.Name = "txtTipo_empleador"
        Me.txtTipo_empleador.Size = New System.Drawing.Size(132, 22)
        Me.txtTipo_empleador.TabIndex = 5
        Me.txtTipo_empleador.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 21)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 17)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Tipo de empleador"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSCVO)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(21, 158)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(720, 65)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "SCVO"
        '
        'txtSCVO
        '
        Me.txtSCVO.Location = New System.Drawing.Point(291, 22)
        Me.txtSCVO.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSCVO.Name = "txtSCVO"
        Me.txtSCVO.Size = New System.Drawing.Size(132, 22)
        Me.txtSCVO.TabIndex = 0
        Me.txtSCVO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 26)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(240, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Seguro Colectivo de Vida Obligatorio"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtARTPORCENTAJE)
        Me.GroupBox1.Controls.Add(Me.txtARTFIJO)
        Me.GroupBox1.Controls.Add(Me.txtARTFFE)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 20)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(720, 130)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "LRT"
        '
        'txtARTPORCENTAJE
        '
        Me.txtARTPORCENTAJE.Location = New System.Drawing.Point(291, 86)
        Me.txtARTPORCENTAJE.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtARTPORCENTAJE.Name = "txtARTPORCENTAJE"
        Me.txtARTPORCENTAJE.Size = New System.Drawing.Size(132, 22)
        Me.txtARTPORCENTAJE.TabIndex = 2
        Me.txtARTPORCENTAJE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtARTFIJO
        '
        Me.txtARTFIJO.Location = New System.Drawing.Point(291, 54)
        Me.txtARTFIJO.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtARTFIJO.Name = "txtARTFIJO"
        Me.txtARTFIJO.Size = New System.Drawing.Size(132, 22)
        Me.txtARTFIJO.TabIndex = 1
        Me.txtARTFIJO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtARTFFE
        '
        Me.txtARTFFE.Location = New System.Drawing.Point(291, 22)
        Me.txtARTFFE.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtARTFFE.Name = "txtARTFFE"
        Me.txtARTFFE.Size = New System.Drawing.Size(132, 22)
        Me.txtARTFFE.TabIndex = 0
        Me.txtARTFFE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 96)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(174, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Porcentaje s/masa salarial"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 63)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(167, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Monto Fijo por trabajador"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 31)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "FFE"
        '
        'TabPageAigFam
        '
        Me.TabPageAigFam.Controls.Add(Me.GroupBox7)
        Me.TabPageAigFam.Controls.Add(Me.GroupBox6)
        Me.TabPageAigFam.Controls.Add(Me.GroupBox5)
        Me.TabPageAigFam.Location = New System.Drawing.Point(4, 25)
        Me.TabPageAigFam.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageAigFam.Name = "TabPageAigFam"
        Me.TabPageAigFam.Size = New System.Drawing.Size(765, 402)
        Me.TabPageAigFam.TabIndex = 2
        Me.TabPageAigFam.Text = "Cálculo de Asignaciones familiares"
        Me.TabPageAigFam.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label13)
        Me.GroupBox7.Controls.Add(Me.txtEdad_escolaridad_superior)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Controls.Add(Me.txtEdad_escolaridad_inferior)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Location = New System.Drawing.Point(16, 198)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox7.Size = New System.Drawing.Size(728, 106)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(531, 57)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 17)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "AÑOS"
        '
        'txtEdad_escolaridad_superior
        '
        Me.txtEdad_escolaridad_superior.Location = New System.Drawing.Point(353, 53)
        Me.txtEdad_escolaridad_superior.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtEdad_escolaridad_superior.Name = "txtEdad_escolaridad_superior"
        Me.txtEdad_escolaridad_superior.Size = New System.Drawing.Size(132, 22)
        Me.txtEdad_escolaridad_superior.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(13, 57)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(248, 17)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Cobran escolaridad superior hasta los"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(531, 25)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 17)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "AÑOS"
        '
        'txtEdad_escolaridad_inferior
        '
        Me.txtEdad_escolaridad_inferior.AcceptsReturn = True
        Me.txtEdad_escolaridad_inferior.Location = New System.Drawing.Point(353, 21)
        Me.txtEdad_escolaridad_inferior.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtEdad_escolaridad_inferior.Name = "txtEdad_escolaridad_inferior"
        Me.txtEdad_escolaridad_inferior.Size = New System.Drawing.Size(132, 22)
        Me.txtEdad_escolaridad_inferior.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(13, 25)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(240, 17)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Cobran escolaridad inferior hasta los"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.txtEdad_hijos_con_escolaridad)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.txtEdad_hijos_sin_escolaridad)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Location = New System.Drawing.Point(16, 85)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Size = New System.Drawing.Size(728, 106)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(531, 57)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 17)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "AÑOS"
        '
        'txtEdad_hijos_con_escolaridad
        '
        Me.txtEdad_hijos_con_escolaridad.Location = New System.Drawing.Point(353, 53)
        Me.txtEdad_hijos_con_escolaridad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtEdad_hijos_con_escolaridad.Name = "txtEdad_hijos_con_escolaridad"
        Me.txtEdad_hijos_con_escolaridad.Size = New System.Drawing.Size(132, 22)
        Me.txtEdad_hijos_con_escolaridad.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 57)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(244, 17)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Cobra hijos con escolaridad hasta los"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(531, 25)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 17)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "AÑOS"
        '
        'txtEdad_hijos_sin_escolaridad
        '
        Me.txtEdad_hijos_sin_escolaridad.Location = New System.Drawing.Point(353, 21)
        Me.txtEdad_hijos_sin_escolaridad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtEdad_hijos_sin_escolaridad.Name = "txtEdad_hijos_sin_escolaridad"
        Me.txtEdad_hijos_sin_escolaridad.Size = New System.Drawing.Size(132, 22)
        Me.txtEdad_hijos_sin_escolaridad.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 25)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(247, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Cobran hijos sin escolaridad hasta los"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkConstancia_finalizacion)
        Me.GroupBox5.Controls.Add(Me.txtAnio_lectivo)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Size = New System.Drawing.Size(728, 60)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        '
        'chkConstancia_finalizacion
        '
        Me.chkConstancia_finalizacion.AutoSize = True
        Me.chkConstancia_finalizacion.Location = New System.Drawing.Point(312, 25)
        Me.chkConstancia_finalizacion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkConstancia_finalizacion.Name = "chkConstancia_finalizacion"
        Me.chkConstancia_finalizacion.Size = New System.Drawing.Size(305, 21)
        Me.chkConstancia_finalizacion.TabIndex = 1
        Me.chkConstancia_finalizacion.Text = "Exigir constancia de finalización de cursado"
        Me.chkConstancia_finalizacion.UseVisualStyleBackColor = True
        '
        'txtAnio_lectivo
        '
        Me.txtAnio_lectivo.Location = New System.Drawing.Point(140, 18)
        Me.txtAnio_lectivo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnio_lectivo.Name = "txtAnio_lectivo"
        Me.txtAnio_lectivo.Size = New System.Drawing.Size(132, 22)
        Me.txtAnio_lectivo.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 25)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 17)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Año lectivo"
        '
        'TabPageDefault_sicoss
        '
        Me.TabPageDefault_sicoss.Controls.Add(Me.TabControl2)
        Me.TabPageDefault_sicoss.Location = New System.Drawing.Point(4, 25)
        Me.TabPageDefault_sicoss.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageDefault_sicoss.Name = "TabPageDefault_sicoss"
        Me.TabPageDefault_sicoss.Size = New System.Drawing.Size(765, 402)
        Me.TabPageDefault_sicoss.TabIndex = 3
        Me.TabPageDefault_sicoss.Text = "Legajos"
        Me.TabPageDefault_sicoss.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPageDEFAULT)
        Me.TabControl2.Location = New System.Drawing.Point(4, 4)
        Me.TabControl2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(745, 374)
        Me.TabControl2.TabIndex = 0
        '
        'TabPageDEFAULT
        '
        Me.TabPageDEFAULT.Controls.Add(Me.Label17)
        Me.TabPageDEFAULT.Controls.Add(Me.PictureBox1)
        Me.TabPageDEFAULT.Controls.Add(Me.chkDEFAULT_SICOSS_Trabajador_convencionado)
        Me.TabPageDEFAULT.Controls.Add(Me.chkDEFAULT_SICOSS_scvo)
        Me.TabPageDEFAULT.Controls.Add(Me.txtDEFAULT_SICOSS_codigo_contratacion)
        Me.TabPageDEFAULT.Controls.Add(Me.Label31)
        Me.TabPageDEFAULT.Controls.Add(Me.txtDEFAULT_SICOSS_Codigo_actividad)
        Me.TabPageDEFAULT.Controls.Add(Me.Label30)
        Me.TabPageDEFAULT.Controls.Add(Me.txtDEFAULT_SICOSS_Codigo_siniestrado)
        Me.TabPageDEFAULT.Controls.Add(Me.Label29)
        Me.TabPageDEFAULT.Controls.Add(Me.txtDEFAULT_SICOSS_Codigo_condicion)
        Me.TabPageDEFAULT.Controls.Add(Me.Label28)
        Me.TabPageDEFAULT.Controls.Add(Me.txtDEFAULT_SICOSS_Localidad)
        Me.TabPageDEFAULT.Controls.Add(Me.Label32)
        Me.TabPageDEFAULT.Controls.Add(Me.txtDEFAULT_SICOSS_Codigo_os)
        Me.TabPageDEFAULT.Controls.Add(Me.Label33)
        Me.TabPageDEFAULT.Location = New System.Drawing.Point(4, 25)
        Me.TabPageDEFAULT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageDEFAULT.Name = "TabPageDEFAULT"
        Me.TabPageDEFAULT.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageDEFAULT.Size = New System.Drawing.Size(737, 345)
        Me.TabPageDEFAULT.TabIndex = 0
        Me.TabPageDEFAULT.Text = "SICOSS"
        Me.TabPageDEFAULT.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(59, 292)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(643, 23)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "Si tiene dudas acerca de qué códigos corresponden consulte la ayuda del aplicativ" & _
    "o SICOSS"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Foco
        Me.PictureBox1.Location = New System.Drawing.Point(16, 286)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(33, 30)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 23
        Me.PictureBox1.TabStop = False
        '
        'chkDEFAULT_SICOSS_Trabajador_convencionado
        '
        Me.chkDEFAULT_SICOSS_Trabajador_convencionado.AutoSize = True
        Me.chkDEFAULT_SICOSS_Trabajador_convencionado.Location = New System.Drawing.Point(20, 217)
        Me.chkDEFAULT_SICOSS_Trabajador_convencionado.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkDEFAULT_SICOSS_Trabajador_convencionado.Name = "chkDEFAULT_SICOSS_Trabajador_convencionado"
        Me.chkDEFAULT_SICOSS_Trabajador_convencionado.Size = New System.Drawing.Size(200, 21)
        Me.chkDEFAULT_SICOSS_Trabajador_convencionado.TabIndex = 6
        Me.chkDEFAULT_SICOSS_Trabajador_convencionado.Text = "Trabajador convencionado"
        Me.chkDEFAULT_SICOSS_Trabajador_convencionado.UseVisualStyleBackColor = True
        '
        'chkDEFAULT_SICOSS_scvo
        '
        Me.chkDEFAULT_SICOSS_scvo.AutoSize = True
        Me.chkDEFAULT_SICOSS_scvo.Location = New System.Drawing.Point(20, 245)
        Me.chkDEFAULT_SICOSS_scvo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkDEFAULT_SICOSS_scvo.Name = "chkDEFAULT_SICOSS_scvo"
        Me.chkDEFAULT_SICOSS_scvo.Size = New System.Drawing.Size(308, 21)
        Me.chkDEFAULT_SICOSS_scvo.TabIndex = 7
        Me.chkDEFAULT_SICOSS_scvo.Text = "Con cobertura de seguro de vida obligatorio"
        Me.chkDEFAULT_SICOSS_scvo.UseVisualStyleBackColor = True
        '
        'txtDEFAULT_SICOSS_codigo_contratacion
        '
        Me.txtDEFAULT_SICOSS_codigo_contratacion.Location = New System.Drawing.Point(243, 117)
        Me.txtDEFAULT_SICOSS_codigo_contratacion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDEFAULT_SICOSS_codigo_contratacion.Name = "txtDEFAULT_SICOSS_codigo_contratacion"
        Me.txtDEFAULT_SICOSS_codigo_contratacion.Size = New System.Drawing.Size(132, 22)
        Me.txtDEFAULT_SICOSS_codigo_contratacion.TabIndex = 3
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(16, 121)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(208, 17)
        Me.Label31.TabIndex = 22
        Me.Label31.Text = "Cod. modalidad de contratación"
        '
        'txtDEFAULT_SICOSS_Codigo_actividad
        '
        Me.txtDEFAULT_SICOSS_Codigo_actividad.Location = New System.Drawing.Point(243, 85)
        Me.txtDEFAULT_SICOSS_Codigo_actividad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDEFAULT_SICOSS_Codigo_actividad.Name = "txtDEFAULT_SICOSS_Codigo_actividad"
        Me.txtDEFAULT_SICOSS_Codigo_actividad.Size = New System.Drawing.Size(132, 22)
        Me.txtDEFAULT_SICOSS_Codigo_actividad.TabIndex = 2
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(16, 89)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(97, 17)
        Me.Label30.TabIndex = 20
        Me.Label30.Text = "Cod. actividad"
        '
        'txtDEFAULT_SICOSS_Codigo_siniestrado
        '
        Me.txtDEFAULT_SICOSS_Codigo_siniestrado.Location = New System.Drawing.Point(243, 53)
        Me.txtDEFAULT_SICOSS_Codigo_siniestrado.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDEFAULT_SICOSS_Codigo_siniestrado.Name = "txtDEFAULT_SICOSS_Codigo_siniestrado"
        Me.txtDEFAULT_SICOSS_Codigo_siniestrado.Size = New System.Drawing.Size(132, 22)
        Me.txtDEFAULT_SICOSS_Codigo_siniestrado.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(16, 57)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(110, 17)
        Me.Label29.TabIndex = 17
        Me.Label29.Text = "Cod. siniestrado"
        '
        'txtDEFAULT_SICOSS_Codigo_condicion
        '
        Me.txtDEFAULT_SICOSS_Codigo_condicion.Location = New System.Drawing.Point(243, 21)
        Me.txtDEFAULT_SICOSS_Codigo_condicion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDEFAULT_SICOSS_Codigo_condicion.Name = "txtDEFAULT_SICOSS_Codigo_condicion"
        Me.txtDEFAULT_SICOSS_Codigo_condicion.Size = New System.Drawing.Size(132, 22)
        Me.txtDEFAULT_SICOSS_Codigo_condicion.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(16, 25)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(62, 17)
        Me.Label28.TabIndex = 15
        Me.Label28.Text = "Codición"
        '
        'txtDEFAULT_SICOSS_Localidad
        '
        Me.txtDEFAULT_SICOSS_Localidad.Location = New System.Drawing.Point(243, 149)
        Me.txtDEFAULT_SICOSS_Localidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDEFAULT_SICOSS_Localidad.MaxLength = 50
        Me.txtDEFAULT_SICOSS_Localidad.Name = "txtDEFAULT_SICOSS_Localidad"
        Me.txtDEFAULT_SICOSS_Localidad.Size = New System.Drawing.Size(457, 22)
        Me.txtDEFAULT_SICOSS_Localidad.TabIndex = 4
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(16, 153)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(69, 17)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "Localidad"
        '
        'txtDEFAULT_SICOSS_Codigo_os
        '
        Me.txtDEFAULT_SICOSS_Codigo_os.Location = New System.Drawing.Point(243, 181)
        Me.txtDEFAULT_SICOSS_Codigo_os.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDEFAULT_SICOSS_Codigo_os.MaxLength = 6
        Me.txtDEFAULT_SICOSS_Codigo_os.Name = "txtDEFAULT_SICOSS_Codigo_os"
        Me.txtDEFAULT_SICOSS_Codigo_os.Size = New System.Drawing.Size(132, 22)
        Me.txtDEFAULT_SICOSS_Codigo_os.TabIndex = 5
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(16, 185)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(130, 17)
        Me.Label33.TabIndex = 12
        Me.Label33.Text = "Código Obra Social"
        '
        'TabPageRecibos
        '
        Me.TabPageRecibos.Controls.Add(Me.GroupBox12)
        Me.TabPageRecibos.Controls.Add(Me.GroupBox8)
        Me.TabPageRecibos.Location = New System.Drawing.Point(4, 25)
        Me.TabPageRecibos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageRecibos.Name = "TabPageRecibos"
        Me.TabPageRecibos.Size = New System.Drawing.Size(765, 402)
        Me.TabPageRecibos.TabIndex = 4
        Me.TabPageRecibos.Text = "Recibos"
        Me.TabPageRecibos.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label27)
        Me.GroupBox12.Controls.Add(Me.txtMail_recibo_body)
        Me.GroupBox12.Location = New System.Drawing.Point(19, 85)
        Me.GroupBox12.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox12.Size = New System.Drawing.Size(728, 289)
        Me.GroupBox12.TabIndex = 4
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Mail recibos"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(17, 23)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(134, 17)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "Cuerpo del mensaje"
        '
        'txtMail_recibo_body
        '
        Me.txtMail_recibo_body.Location = New System.Drawing.Point(21, 59)
        Me.txtMail_recibo_body.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtMail_recibo_body.Multiline = True
        Me.txtMail_recibo_body.Name = "txtMail_recibo_body"
        Me.txtMail_recibo_body.Size = New System.Drawing.Size(697, 222)
        Me.txtMail_recibo_body.TabIndex = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtFormato_recibo)
        Me.GroupBox8.Controls.Add(Me.Label18)
        Me.GroupBox8.Location = New System.Drawing.Point(19, 14)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox8.Size = New System.Drawing.Size(728, 63)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        '
        'txtFormato_recibo
        '
        Me.txtFormato_recibo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtFormato_recibo.FormattingEnabled = True
        Me.txtFormato_recibo.Location = New System.Drawing.Point(85, 21)
        Me.txtFormato_recibo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFormato_recibo.Name = "txtFormato_recibo"
        Me.txtFormato_recibo.Size = New System.Drawing.Size(633, 24)
        Me.txtFormato_recibo.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(17, 25)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 17)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Formato"
        '
        'TabPageDejos
        '
        Me.TabPageDejos.Controls.Add(Me.GroupBox9)
        Me.TabPageDejos.Location = New System.Drawing.Point(4, 25)
        Me.TabPageDejos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageDejos.Name = "TabPageDejos"
        Me.TabPageDejos.Size = New System.Drawing.Size(765, 402)
        Me.TabPageDejos.TabIndex = 5
        Me.TabPageDejos.Text = "Dejos"
        Me.TabPageDejos.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.cmdBuscarConceptoNoRemunerativo)
        Me.GroupBox9.Controls.Add(Me.txtDejos_descripcion_concepto_no_remunerativo)
        Me.GroupBox9.Controls.Add(Me.txtDejos_codigo_conepto_no_remunerativos)
        Me.GroupBox9.Controls.Add(Me.Label19)
        Me.GroupBox9.Location = New System.Drawing.Point(16, 25)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox9.Size = New System.Drawing.Size(724, 52)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Acumular los conceptos no remunerativos en el siguiente concepto"
        '
        'cmdBuscarConceptoNoRemunerativo
        '
        Me.cmdBuscarConceptoNoRemunerativo.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarConceptoNoRemunerativo.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarConceptoNoRemunerativo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarConceptoNoRemunerativo.FlatAppearance.BorderSize = 0
        Me.cmdBuscarConceptoNoRemunerativo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarConceptoNoRemunerativo.ImageKey = "CP 09.ico"
        Me.cmdBuscarConceptoNoRemunerativo.Location = New System.Drawing.Point(208, 20)
        Me.cmdBuscarConceptoNoRemunerativo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdBuscarConceptoNoRemunerativo.Name = "cmdBuscarConceptoNoRemunerativo"
        Me.cmdBuscarConceptoNoRemunerativo.Size = New System.Drawing.Size(27, 22)
        Me.cmdBuscarConceptoNoRemunerativo.TabIndex = 58
        Me.cmdBuscarConceptoNoRemunerativo.TabStop = False
        Me.cmdBuscarConceptoNoRemunerativo.UseVisualStyleBackColor = False
        '
        'txtDejos_descripcion_concepto_no_remunerativo
        '
        Me.txtDejos_descripcion_concepto_no_remunerativo.Location = New System.Drawing.Point(249, 18)
        Me.txtDejos_descripcion_concepto_no_remunerativo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtDejos_descripcion_concepto_no_remunerativo.Name = "txtDejos_descripcion_concepto_no_remunerativo"
        Me.txtDejos_descripcion_concepto_no_remunerativo.Size = New System.Drawing.Size(421, 25)
        Me.txtDejos_descripcion_concepto_no_remunerativo.TabIndex = 6
        '
        'txtDejos_codigo_conepto_no_remunerativos
        '
        Me.txtDejos_codigo_conepto_no_remunerativos.Location = New System.Drawing.Point(107, 18)
        Me.txtDejos_codigo_conepto_no_remunerativos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDejos_codigo_conepto_no_remunerativos.Name = "txtDejos_codigo_conepto_no_remunerativos"
        Me.txtDejos_codigo_conepto_no_remunerativos.Size = New System.Drawing.Size(92, 22)
        Me.txtDejos_codigo_conepto_no_remunerativos.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 18)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(52, 17)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Código"
        '
        'TabPageNacionSeguros
        '
        Me.TabPageNacionSeguros.Controls.Add(Me.GroupBox10)
        Me.TabPageNacionSeguros.Location = New System.Drawing.Point(4, 25)
        Me.TabPageNacionSeguros.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageNacionSeguros.Name = "TabPageNacionSeguros"
        Me.TabPageNacionSeguros.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageNacionSeguros.Size = New System.Drawing.Size(765, 402)
        Me.TabPageNacionSeguros.TabIndex = 6
        Me.TabPageNacionSeguros.Text = "Nación Seguros"
        Me.TabPageNacionSeguros.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtCodigo_dependencia_nacion_seguros)
        Me.GroupBox10.Controls.Add(Me.Label20)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox10.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox10.Size = New System.Drawing.Size(728, 60)
        Me.GroupBox10.TabIndex = 1
        Me.GroupBox10.TabStop = False
        '
        'txtCodigo_dependencia_nacion_seguros
        '
        Me.txtCodigo_dependencia_nacion_seguros.Location = New System.Drawing.Point(279, 18)
        Me.txtCodigo_dependencia_nacion_seguros.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCodigo_dependencia_nacion_seguros.MaxLength = 4
        Me.txtCodigo_dependencia_nacion_seguros.Name = "txtCodigo_dependencia_nacion_seguros"
        Me.txtCodigo_dependencia_nacion_seguros.Size = New System.Drawing.Size(99, 22)
        Me.txtCodigo_dependencia_nacion_seguros.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(9, 22)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(232, 17)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Nº de entidad para Nación Seguros"
        '
        'TabPageFTP
        '
        Me.TabPageFTP.Controls.Add(Me.Label25)
        Me.TabPageFTP.Controls.Add(Me.txtFTP_Folder)
        Me.TabPageFTP.Controls.Add(Me.Label24)
        Me.TabPageFTP.Controls.Add(Me.Label23)
        Me.TabPageFTP.Controls.Add(Me.txtFTP_Password)
        Me.TabPageFTP.Controls.Add(Me.Label22)
        Me.TabPageFTP.Controls.Add(Me.txtFTP_Usuario)
        Me.TabPageFTP.Controls.Add(Me.txtFTP_URL)
        Me.TabPageFTP.Controls.Add(Me.Label21)
        Me.TabPageFTP.Location = New System.Drawing.Point(4, 25)
        Me.TabPageFTP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageFTP.Name = "TabPageFTP"
        Me.TabPageFTP.Size = New System.Drawing.Size(765, 402)
        Me.TabPageFTP.TabIndex = 7
        Me.TabPageFTP.Text = "FTP"
        Me.TabPageFTP.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Navy
        Me.Label25.Location = New System.Drawing.Point(13, 134)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(262, 17)
        Me.Label25.TabIndex = 23
        Me.Label25.Text = "Indique la ruta asignada a la empresa...."
        '
        'txtFTP_Folder
        '
        Me.txtFTP_Folder.Location = New System.Drawing.Point(143, 169)
        Me.txtFTP_Folder.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFTP_Folder.MaxLength = 255
        Me.txtFTP_Folder.Name = "txtFTP_Folder"
        Me.txtFTP_Folder.Size = New System.Drawing.Size(591, 22)
        Me.txtFTP_Folder.TabIndex = 3
        Me.txtFTP_Folder.Text = "/"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(9, 172)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(58, 17)
        Me.Label24.TabIndex = 22
        Me.Label24.Text = "Carpeta"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(9, 91)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(69, 17)
        Me.Label23.TabIndex = 20
        Me.Label23.Text = "Password"
        '
        'txtFTP_Password
        '
        Me.txtFTP_Password.Location = New System.Drawing.Point(143, 87)
        Me.txtFTP_Password.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFTP_Password.MaxLength = 30
        Me.txtFTP_Password.Name = "txtFTP_Password"
        Me.txtFTP_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFTP_Password.Size = New System.Drawing.Size(288, 22)
        Me.txtFTP_Password.TabIndex = 2
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(9, 59)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(57, 17)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "Usuario"
        '
        'txtFTP_Usuario
        '
        Me.txtFTP_Usuario.Location = New System.Drawing.Point(143, 55)
        Me.txtFTP_Usuario.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFTP_Usuario.MaxLength = 50
        Me.txtFTP_Usuario.Name = "txtFTP_Usuario"
        Me.txtFTP_Usuario.Size = New System.Drawing.Size(288, 22)
        Me.txtFTP_Usuario.TabIndex = 1
        '
        'txtFTP_URL
        '
        Me.txtFTP_URL.Location = New System.Drawing.Point(143, 23)
        Me.txtFTP_URL.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFTP_URL.MaxLength = 255
        Me.txtFTP_URL.Name = "txtFTP_URL"
        Me.txtFTP_URL.Size = New System.Drawing.Size(591, 22)
        Me.txtFTP_URL.TabIndex = 0
        Me.txtFTP_URL.Text = "ftp://"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(9, 27)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(36, 17)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "URL"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtMail_rendiciones_htc)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(765, 402)
        Me.TabPage1.TabIndex = 8
        Me.TabPage1.Text = "HTC"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtMail_rendiciones_htc
        '
        Me.txtMail_rendiciones_htc.Location = New System.Drawing.Point(153, 14)
        Me.txtMail_rendiciones_htc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtMail_rendiciones_htc.MaxLength = 40
        Me.txtMail_rendiciones_htc.Name = "txtMail_rendiciones_htc"
        Me.txtMail_rendiciones_htc.Size = New System.Drawing.Size(584, 22)
        Me.txtMail_rendiciones_htc.TabIndex = 1
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(11, 16)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(135, 17)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Mail para rediciones"
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(799, 85)
        Me.cmdSalir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(159, 34)
        Me.cmdSalir.TabIndex = 2
        Me.cmdSalir.Tag = ""
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'cmdAplicar
        '
        Me.cmdAplicar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAplicar.Location = New System.Drawing.Point(799, 43)
        Me.cmdAplicar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAplicar.Name = "cmdAplicar"
        Me.cmdAplicar.Size = New System.Drawing.Size(159, 34)
        Me.cmdAplicar.TabIndex = 1
        Me.cmdAplicar.Text = "&Aplicar"
        Me.cmdAplicar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAplicar.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.txtNumero_municipio)
        Me.GroupBox14.Controls.Add(Me.Label36)
        Me.GroupBox14.Location = New System.Drawing.Point(15, 327)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(707, 64)
        Me.GroupBox14.TabIndex = 6
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Numero de municipio"
        '
        'txtNumero_municipio
        '
        Me.txtNumero_municipio.Location = New System.Drawing.Point(226, 26)
        Me.txtNumero_municipio.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNumero_municipio.Name = "txtNumero_municipio"
        Me.txtNumero_municipio.Size = New System.Drawing.Size(132, 22)
        Me.txtNumero_municipio.TabIndex = 5
        Me.txtNumero_municipio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(18, 31)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(141, 17)
        Me.Label36.TabIndex = 6
        Me.Label36.Text = "Número de municipio"
        '
        'frmArchivosParametros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(961, 462)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.cmdAplicar)
        Me.Controls.Add(Me.TabControl1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmArchivosParametros"
        Me.Text = "Parámetros"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageGeneral.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPageSICOSS.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPageAigFam.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPageDefault_sicoss.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPageDEFAULT.ResumeLayout(False)
        Me.TabPageDEFAULT.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageRecibos.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPageDejos.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPageNacionSeguros.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPageFTP.ResumeLayout(False)
        Me.TabPageFTP.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageGeneral As System.Windows.Forms.TabPage
    Friend WithEvents TabPageSICOSS As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtARTPORCENTAJE As System.Windows.Forms.TextBox
    Friend WithEvents txtARTFIJO As System.Windows.Forms.TextBox
    Friend WithEvents txtARTFFE As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSCVO As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents cmdAplicar As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDependencia_afip As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtJefe_personal As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabPageAigFam As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEdad_escolaridad_superior As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtEdad_escolaridad_inferior As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEdad_hijos_con_escolaridad As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEdad_hijos_sin_escolaridad As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAnio_lectivo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TabPageDefault_sicoss As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageDEFAULT As System.Windows.Forms.TabPage
    Friend WithEvents txtDEFAULT_SICOSS_Codigo_os As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtDEFAULT_SICOSS_Localidad As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtDEFAULT_SICOSS_Codigo_condicion As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtDEFAULT_SICOSS_Codigo_siniestrado As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtDEFAULT_SICOSS_Codigo_actividad As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtDEFAULT_SICOSS_codigo_contratacion As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents chkDEFAULT_SICOSS_scvo As System.Windows.Forms.CheckBox
    Friend WithEvents chkDEFAULT_SICOSS_Trabajador_convencionado As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chkConstancia_finalizacion As System.Windows.Forms.CheckBox
    Friend WithEvents TabPageRecibos As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFormato_recibo As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TabPageDejos As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBuscarConceptoNoRemunerativo As System.Windows.Forms.Button
    Friend WithEvents txtDejos_descripcion_concepto_no_remunerativo As System.Windows.Forms.Label
    Friend WithEvents txtDejos_codigo_conepto_no_remunerativos As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TabPageNacionSeguros As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodigo_dependencia_nacion_seguros As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TabPageFTP As System.Windows.Forms.TabPage
    Friend WithEvents txtFTP_URL As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtFTP_Folder As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtFTP_Password As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtFTP_Usuario As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents chkGanancias_calcular As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txtMail_rendiciones_htc As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtTipo_empleador As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtMail_recibo_body As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMax_neto As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNumero_municipio As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
End Class
