<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHerramientasAsistentesAdicionalesEspeciales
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
        txtImporte_adicional = New TextBox()
        Label1 = New Label()
        cmdCancelar = New Button()
        cmdGrabar = New Button()
        Label6 = New Label()
        cmdBuscarLegajo = New Button()
        txtNombre = New Label()
        txtLegajo = New TextBox()
        Label7 = New Label()
        Panel1 = New Panel()
        Label9 = New Label()
        Label11 = New Label()
        txtCodigo = New TextBox()
        Label12 = New Label()
        txtDescripcion_concepto = New TextBox()
        cmdBuscarConcepto = New Button()
        txtDescripcion = New Label()
        Label4 = New Label()
        Label14 = New Label()
        Label26 = New Label()
        Panel2 = New Panel()
        Label27 = New Label()
        Label15 = New Label()
        chkSAC = New CheckBox()
        Panel1.SuspendLayout()
        SuspendLayout()
        ' 
        ' txtImporte_adicional
        ' 
        txtImporte_adicional.Location = New Point(149, 199)
        txtImporte_adicional.Name = "txtImporte_adicional"
        txtImporte_adicional.Size = New Size(97, 20)
        txtImporte_adicional.TabIndex = 180
        txtImporte_adicional.TextAlign = HorizontalAlignment.Right
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(13, 203)
        Label1.Name = "Label1"
        Label1.Size = New Size(116, 13)
        Label1.TabIndex = 58
        Label1.Text = "IMPORTE ADICIONAL"
        ' 
        ' cmdCancelar
        ' 
        cmdCancelar.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cmdCancelar.DialogResult = DialogResult.Cancel
        cmdCancelar.Location = New Point(783, 10)
        cmdCancelar.Name = "cmdCancelar"
        cmdCancelar.Size = New Size(99, 28)
        cmdCancelar.TabIndex = 70
        cmdCancelar.Text = "&Cancelar"
        cmdCancelar.TextAlign = ContentAlignment.MiddleLeft
        cmdCancelar.UseVisualStyleBackColor = True
        ' 
        ' cmdGrabar
        ' 
        cmdGrabar.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cmdGrabar.Location = New Point(678, 10)
        cmdGrabar.Name = "cmdGrabar"
        cmdGrabar.Size = New Size(99, 28)
        cmdGrabar.TabIndex = 69
        cmdGrabar.Text = "&Grabar"
        cmdGrabar.TextAlign = ContentAlignment.MiddleLeft
        cmdGrabar.UseVisualStyleBackColor = True
        ' 
        ' Label6
        ' 
        Label6.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Label6.BackColor = SystemColors.ButtonShadow
        Label6.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label6.Location = New Point(12, 75)
        Label6.Name = "Label6"
        Label6.Size = New Size(874, 23)
        Label6.TabIndex = 71
        Label6.Text = "Legajo"
        Label6.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' cmdBuscarLegajo
        ' 
        cmdBuscarLegajo.BackColor = Color.Transparent
        cmdBuscarLegajo.BackgroundImage = My.Resources.Resources.Buscar
        cmdBuscarLegajo.BackgroundImageLayout = ImageLayout.Stretch
        cmdBuscarLegajo.FlatAppearance.BorderSize = 0
        cmdBuscarLegajo.FlatStyle = FlatStyle.Flat
        cmdBuscarLegajo.ImageKey = "CP 09.ico"
        cmdBuscarLegajo.Location = New Point(250, 137)
        cmdBuscarLegajo.Name = "cmdBuscarLegajo"
        cmdBuscarLegajo.Size = New Size(20, 18)
        cmdBuscarLegajo.TabIndex = 75
        cmdBuscarLegajo.TabStop = False
        cmdBuscarLegajo.UseVisualStyleBackColor = False
        ' 
        ' txtNombre
        ' 
        txtNombre.Location = New Point(276, 133)
        txtNombre.Name = "txtNombre"
        txtNombre.Size = New Size(323, 20)
        txtNombre.TabIndex = 74
        ' 
        ' txtLegajo
        ' 
        txtLegajo.Location = New Point(148, 135)
        txtLegajo.Name = "txtLegajo"
        txtLegajo.Size = New Size(97, 20)
        txtLegajo.TabIndex = 170
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        Label7.Location = New Point(12, 135)
        Label7.Name = "Label7"
        Label7.Size = New Size(48, 13)
        Label7.TabIndex = 73
        Label7.Text = "LEGAJO"
        ' 
        ' Panel1
        ' 
        Panel1.BackColor = SystemColors.Control
        Panel1.Controls.Add(cmdCancelar)
        Panel1.Controls.Add(cmdGrabar)
        Panel1.Dock = DockStyle.Bottom
        Panel1.Location = New Point(0, 400)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(893, 51)
        Panel1.TabIndex = 1000
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        Label9.Location = New Point(12, 281)
        Label9.Name = "Label9"
        Label9.Size = New Size(66, 13)
        Label9.TabIndex = 122
        Label9.Text = "CONCEPTO"
        ' 
        ' Label11
        ' 
        Label11.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Label11.BackColor = SystemColors.ControlDark
        Label11.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label11.Location = New Point(12, 321)
        Label11.Name = "Label11"
        Label11.Size = New Size(873, 23)
        Label11.TabIndex = 126
        Label11.Text = "Buscar un código de concepto libre entre"
        Label11.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' txtCodigo
        ' 
        txtCodigo.BackColor = Color.LightSteelBlue
        txtCodigo.Location = New Point(148, 355)
        txtCodigo.Name = "txtCodigo"
        txtCodigo.Size = New Size(89, 20)
        txtCodigo.TabIndex = 230
        ' 
        ' Label12
        ' 
        Label12.AutoSize = True
        Label12.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        Label12.Location = New Point(12, 357)
        Label12.Name = "Label12"
        Label12.Size = New Size(49, 13)
        Label12.TabIndex = 127
        Label12.Text = "CODIGO"
        ' 
        ' txtDescripcion_concepto
        ' 
        txtDescripcion_concepto.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        txtDescripcion_concepto.BackColor = Color.White
        txtDescripcion_concepto.Location = New Point(147, 278)
        txtDescripcion_concepto.MaxLength = 40
        txtDescripcion_concepto.Name = "txtDescripcion_concepto"
        txtDescripcion_concepto.Size = New Size(736, 20)
        txtDescripcion_concepto.TabIndex = 190
        txtDescripcion_concepto.Text = "ADIC.ESPEC.RESOL. Nº 0000/2021"
        ' 
        ' cmdBuscarConcepto
        ' 
        cmdBuscarConcepto.BackColor = Color.Transparent
        cmdBuscarConcepto.BackgroundImage = My.Resources.Resources.Buscar
        cmdBuscarConcepto.BackgroundImageLayout = ImageLayout.Stretch
        cmdBuscarConcepto.FlatAppearance.BorderSize = 0
        cmdBuscarConcepto.FlatStyle = FlatStyle.Flat
        cmdBuscarConcepto.ImageKey = "CP 09.ico"
        cmdBuscarConcepto.Location = New Point(243, 355)
        cmdBuscarConcepto.Name = "cmdBuscarConcepto"
        cmdBuscarConcepto.Size = New Size(20, 18)
        cmdBuscarConcepto.TabIndex = 1002
        cmdBuscarConcepto.TabStop = False
        cmdBuscarConcepto.UseVisualStyleBackColor = False
        ' 
        ' txtDescripcion
        ' 
        txtDescripcion.Location = New Point(269, 354)
        txtDescripcion.Name = "txtDescripcion"
        txtDescripcion.Size = New Size(418, 23)
        txtDescripcion.TabIndex = 1004
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Location = New Point(12, 112)
        Label4.Name = "Label4"
        Label4.Size = New Size(587, 13)
        Label4.TabIndex = 1005
        Label4.Text = "Indique el legajo y luego Ayuda con esto calcula la remuneración base considerando excluidos los servicios ex" &
    "traordinarios."
        ' 
        ' Label14
        ' 
        Label14.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Label14.BackColor = SystemColors.ControlDark
        Label14.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label14.Location = New Point(13, 167)
        Label14.Name = "Label14"
        Label14.Size = New Size(873, 23)
        Label14.TabIndex = 1013
        Label14.Text = "Importe adicional"
        Label14.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Label26
        ' 
        Label26.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Label26.BackColor = SystemColors.ControlDark
        Label26.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label26.Location = New Point(13, 239)
        Label26.Name = "Label26"
        Label26.Size = New Size(873, 23)
        Label26.TabIndex = 1041
        Label26.Text = "Concepto"
        Label26.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Panel2
        ' 
        Panel2.BackgroundImage = My.Resources.Resources.magic_wand2
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.Location = New Point(10, 6)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(47, 49)
        Panel2.TabIndex = 1043
        ' 
        ' Label27
        ' 
        Label27.AutoSize = True
        Label27.Font = New Font("Microsoft Sans Serif", 20F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label27.Location = New Point(109, 6)
        Label27.Name = "Label27"
        Label27.Size = New Size(409, 31)
        Label27.TabIndex = 1044
        Label27.Text = "Asistente para adicional especial"
        ' 
        ' Label15
        ' 
        Label15.AutoSize = True
        Label15.Location = New Point(112, 42)
        Label15.Name = "Label15"
        Label15.Size = New Size(307, 13)
        Label15.TabIndex = 1048
        Label15.Text = "En blanco los datos del usuario y azúl los que calcula el sistema"
        ' 
        ' chkSAC
        ' 
        chkSAC.AutoSize = True
        chkSAC.Location = New Point(713, 357)
        chkSAC.Name = "chkSAC"
        chkSAC.Size = New Size(156, 17)
        chkSAC.TabIndex = 260
        chkSAC.TabStop = False
        chkSAC.Text = "Computa en la funcion SAC"
        chkSAC.UseVisualStyleBackColor = True
        ' 
        ' frmHerramientasAsistentesAdicionalesEspeciales
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.White
        CancelButton = cmdCancelar
        ClientSize = New Size(893, 451)
        Controls.Add(chkSAC)
        Controls.Add(Label15)
        Controls.Add(Label27)
        Controls.Add(Panel2)
        Controls.Add(Label26)
        Controls.Add(Label14)
        Controls.Add(Label4)
        Controls.Add(txtDescripcion)
        Controls.Add(cmdBuscarConcepto)
        Controls.Add(txtDescripcion_concepto)
        Controls.Add(txtCodigo)
        Controls.Add(Label12)
        Controls.Add(Label11)
        Controls.Add(Label9)
        Controls.Add(Panel1)
        Controls.Add(cmdBuscarLegajo)
        Controls.Add(txtNombre)
        Controls.Add(txtLegajo)
        Controls.Add(Label7)
        Controls.Add(Label6)
        Controls.Add(txtImporte_adicional)
        Controls.Add(Label1)
        ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        FormBorderStyle = FormBorderStyle.FixedSingle
        MaximizeBox = False
        MinimizeBox = False
        Name = "frmHerramientasAsistentesAdicionalesEspeciales"
        StartPosition = FormStartPosition.CenterParent
        Text = "Asistente para adicional especial"
        Panel1.ResumeLayout(False)
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents txtImporte_adicional As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents cmdGrabar As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents cmdBuscarLegajo As Button
    Friend WithEvents txtNombre As Label
    Friend WithEvents txtLegajo As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents txtCodigo As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txtDescripcion_concepto As TextBox
    Friend WithEvents cmdBuscarConcepto As Button
    Friend WithEvents txtDescripcion As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label27 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents chkSAC As CheckBox
End Class
