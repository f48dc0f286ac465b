<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArchivos_parametros_servidorSMTP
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
  Me.components = New System.ComponentModel.Container()
  Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArchivos_parametros_servidorSMTP))
  Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
  Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
  Me.txtTitulo = New System.Windows.Forms.Label()
  Me.Label1 = New System.Windows.Forms.Label()
  Me.Label2 = New System.Windows.Forms.Label()
  Me.Panel1 = New System.Windows.Forms.Panel()
  Me.cmdProbarParametros = New System.Windows.Forms.Button()
  Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
  Me.cmdCancelar = New System.Windows.Forms.Button()
  Me.cmdGrabar = New System.Windows.Forms.Button()
  Me.txtSMTP_Mail = New System.Windows.Forms.TextBox()
  Me.txtSMTP_Usuario = New System.Windows.Forms.TextBox()
  Me.Label3 = New System.Windows.Forms.Label()
  Me.txtSMTP_Password = New System.Windows.Forms.TextBox()
  Me.Label4 = New System.Windows.Forms.Label()
  Me.txtSMTP_Host = New System.Windows.Forms.TextBox()
  Me.txtPuerto = New System.Windows.Forms.TextBox()
  Me.Label5 = New System.Windows.Forms.Label()
  Me.chkSMTP_HabilitarSSL = New System.Windows.Forms.CheckBox()
  Me.Panel3 = New System.Windows.Forms.Panel()
  Me.Label8 = New System.Windows.Forms.Label()
  Me.txtNombre_remitente = New System.Windows.Forms.TextBox()
  Me.Label6 = New System.Windows.Forms.Label()
  Me.StatusStrip1.SuspendLayout()
  Me.Panel1.SuspendLayout()
  Me.SuspendLayout()
  '
  'StatusStrip1
  '
  Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
  Me.StatusStrip1.Location = New System.Drawing.Point(0, 333)
  Me.StatusStrip1.Name = "StatusStrip1"
  Me.StatusStrip1.Size = New System.Drawing.Size(628, 24)
  Me.StatusStrip1.TabIndex = 10078
  Me.StatusStrip1.Text = "StatusStrip1"
  '
  'ToolStripStatusLabel1
  '
  Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
  Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
  Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
  Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(72, 19)
  Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
  '
  'txtTitulo
  '
  Me.txtTitulo.BackColor = System.Drawing.Color.SteelBlue
  Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
  Me.txtTitulo.Dock = System.Windows.Forms.DockStyle.Top
  Me.txtTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txtTitulo.ForeColor = System.Drawing.Color.White
  Me.txtTitulo.Location = New System.Drawing.Point(0, 0)
  Me.txtTitulo.Name = "txtTitulo"
  Me.txtTitulo.Size = New System.Drawing.Size(628, 30)
  Me.txtTitulo.TabIndex = 10109
  Me.txtTitulo.Text = "SMTP"
  Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
  '
  'Label1
  '
  Me.Label1.AutoSize = True
  Me.Label1.ForeColor = System.Drawing.Color.Navy
  Me.Label1.Location = New System.Drawing.Point(13, 124)
  Me.Label1.Name = "Label1"
  Me.Label1.Size = New System.Drawing.Size(26, 13)
  Me.Label1.TabIndex = 10110
  Me.Label1.Text = "Mail"
  '
  'Label2
  '
  Me.Label2.AutoSize = True
  Me.Label2.ForeColor = System.Drawing.Color.Navy
  Me.Label2.Location = New System.Drawing.Point(12, 153)
  Me.Label2.Name = "Label2"
  Me.Label2.Size = New System.Drawing.Size(99, 13)
  Me.Label2.TabIndex = 10111
  Me.Label2.Text = "Nombre de usuario:"
  '
  'Panel1
  '
  Me.Panel1.BackColor = System.Drawing.SystemColors.Control
  Me.Panel1.Controls.Add(Me.cmdProbarParametros)
  Me.Panel1.Controls.Add(Me.cmdCancelar)
  Me.Panel1.Controls.Add(Me.cmdGrabar)
  Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
  Me.Panel1.Location = New System.Drawing.Point(0, 285)
  Me.Panel1.Name = "Panel1"
  Me.Panel1.Size = New System.Drawing.Size(628, 48)
  Me.Panel1.TabIndex = 10112
  '
  'cmdProbarParametros
  '
  Me.cmdProbarParametros.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
  Me.cmdProbarParametros.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
  Me.cmdProbarParametros.ImageKey = "gear_run.ico"
  Me.cmdProbarParametros.ImageList = Me.ImageList1
  Me.cmdProbarParametros.Location = New System.Drawing.Point(12, 9)
  Me.cmdProbarParametros.Name = "cmdProbarParametros"
  Me.cmdProbarParametros.Size = New System.Drawing.Size(168, 28)
  Me.cmdProbarParametros.TabIndex = 10129
  Me.cmdProbarParametros.Text = "&Probar configuración..."
  Me.cmdProbarParametros.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
  Me.cmdProbarParametros.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
  Me.cmdProbarParametros.UseVisualStyleBackColor = True
  '
  'ImageList1
  '
  Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
  Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
  Me.ImageList1.Images.SetKeyName(0, "gear_run.ico")
  '
  'cmdCancelar
  '
  Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
  Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
  Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
  Me.cmdCancelar.Location = New System.Drawing.Point(519, 9)
  Me.cmdCancelar.Name = "cmdCancelar"
  Me.cmdCancelar.Size = New System.Drawing.Size(100, 28)
  Me.cmdCancelar.TabIndex = 1
  Me.cmdCancelar.Text = "&Cancelar"
  Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
  Me.cmdCancelar.UseVisualStyleBackColor = True
  '
  'cmdGrabar
  '
  Me.cmdGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
  Me.cmdGrabar.BackColor = System.Drawing.SystemColors.Control
  Me.cmdGrabar.Location = New System.Drawing.Point(413, 9)
  Me.cmdGrabar.Name = "cmdGrabar"
  Me.cmdGrabar.Size = New System.Drawing.Size(100, 28)
  Me.cmdGrabar.TabIndex = 0
  Me.cmdGrabar.Text = "&Grabar"
  Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
  Me.cmdGrabar.UseVisualStyleBackColor = True
  '
  'txtSMTP_Mail
  '
  Me.txtSMTP_Mail.Location = New System.Drawing.Point(173, 121)
  Me.txtSMTP_Mail.MaxLength = 255
  Me.txtSMTP_Mail.Name = "txtSMTP_Mail"
  Me.txtSMTP_Mail.Size = New System.Drawing.Size(443, 20)
  Me.txtSMTP_Mail.TabIndex = 0
  '
  'txtSMTP_Usuario
  '
  Me.txtSMTP_Usuario.Location = New System.Drawing.Point(173, 147)
  Me.txtSMTP_Usuario.MaxLength = 50
  Me.txtSMTP_Usuario.Name = "txtSMTP_Usuario"
  Me.txtSMTP_Usuario.Size = New System.Drawing.Size(322, 20)
  Me.txtSMTP_Usuario.TabIndex = 1
  '
  'Label3
  '
  Me.Label3.AutoSize = True
  Me.Label3.ForeColor = System.Drawing.Color.Navy
  Me.Label3.Location = New System.Drawing.Point(13, 179)
  Me.Label3.Name = "Label3"
  Me.Label3.Size = New System.Drawing.Size(64, 13)
  Me.Label3.TabIndex = 10115
  Me.Label3.Text = "Contraseña:"
  '
  'txtSMTP_Password
  '
  Me.txtSMTP_Password.Location = New System.Drawing.Point(173, 173)
  Me.txtSMTP_Password.MaxLength = 50
  Me.txtSMTP_Password.Name = "txtSMTP_Password"
  Me.txtSMTP_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
  Me.txtSMTP_Password.Size = New System.Drawing.Size(153, 20)
  Me.txtSMTP_Password.TabIndex = 2
  '
  'Label4
  '
  Me.Label4.AutoSize = True
  Me.Label4.ForeColor = System.Drawing.Color.Navy
  Me.Label4.Location = New System.Drawing.Point(13, 205)
  Me.Label4.Name = "Label4"
  Me.Label4.Size = New System.Drawing.Size(29, 13)
  Me.Label4.TabIndex = 10116
  Me.Label4.Text = "Host"
  '
  'txtSMTP_Host
  '
  Me.txtSMTP_Host.Location = New System.Drawing.Point(173, 199)
  Me.txtSMTP_Host.MaxLength = 255
  Me.txtSMTP_Host.Name = "txtSMTP_Host"
  Me.txtSMTP_Host.Size = New System.Drawing.Size(322, 20)
  Me.txtSMTP_Host.TabIndex = 3
  '
  'txtPuerto
  '
  Me.txtPuerto.Location = New System.Drawing.Point(173, 225)
  Me.txtPuerto.MaxLength = 255
  Me.txtPuerto.Name = "txtPuerto"
  Me.txtPuerto.Size = New System.Drawing.Size(74, 20)
  Me.txtPuerto.TabIndex = 4
  '
  'Label5
  '
  Me.Label5.AutoSize = True
  Me.Label5.ForeColor = System.Drawing.Color.Navy
  Me.Label5.Location = New System.Drawing.Point(13, 231)
  Me.Label5.Name = "Label5"
  Me.Label5.Size = New System.Drawing.Size(38, 13)
  Me.Label5.TabIndex = 10118
  Me.Label5.Text = "Puerto"
  '
  'chkSMTP_HabilitarSSL
  '
  Me.chkSMTP_HabilitarSSL.AutoSize = True
  Me.chkSMTP_HabilitarSSL.ForeColor = System.Drawing.Color.Navy
  Me.chkSMTP_HabilitarSSL.Location = New System.Drawing.Point(173, 251)
  Me.chkSMTP_HabilitarSSL.Name = "chkSMTP_HabilitarSSL"
  Me.chkSMTP_HabilitarSSL.Size = New System.Drawing.Size(255, 17)
  Me.chkSMTP_HabilitarSSL.TabIndex = 5
  Me.chkSMTP_HabilitarSSL.Text = "Este servidor precisa una conexión cifrada (SSL)"
  Me.chkSMTP_HabilitarSSL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
  Me.chkSMTP_HabilitarSSL.UseVisualStyleBackColor = True
  '
  'Panel3
  '
  Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
  Me.Panel3.Location = New System.Drawing.Point(16, 75)
  Me.Panel3.Name = "Panel3"
  Me.Panel3.Size = New System.Drawing.Size(600, 1)
  Me.Panel3.TabIndex = 10126
  '
  'Label8
  '
  Me.Label8.AutoSize = True
  Me.Label8.ForeColor = System.Drawing.Color.Black
  Me.Label8.Location = New System.Drawing.Point(16, 56)
  Me.Label8.Name = "Label8"
  Me.Label8.Size = New System.Drawing.Size(164, 13)
  Me.Label8.TabIndex = 10127
  Me.Label8.Text = "Configuración del Servidor SMTP"
  '
  'txtNombre_remitente
  '
  Me.txtNombre_remitente.Location = New System.Drawing.Point(173, 95)
  Me.txtNombre_remitente.MaxLength = 50
  Me.txtNombre_remitente.Name = "txtNombre_remitente"
  Me.txtNombre_remitente.Size = New System.Drawing.Size(443, 20)
  Me.txtNombre_remitente.TabIndex = 10128
  '
  'Label6
  '
  Me.Label6.AutoSize = True
  Me.Label6.ForeColor = System.Drawing.Color.Navy
  Me.Label6.Location = New System.Drawing.Point(13, 98)
  Me.Label6.Name = "Label6"
  Me.Label6.Size = New System.Drawing.Size(107, 13)
  Me.Label6.TabIndex = 10129
  Me.Label6.Text = "Nombre del remitente"
  '
  'frmArchivos_parametros_servidorSMTP
  '
  Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
  Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
  Me.BackColor = System.Drawing.Color.White
  Me.CancelButton = Me.cmdCancelar
  Me.ClientSize = New System.Drawing.Size(628, 357)
  Me.Controls.Add(Me.txtNombre_remitente)
  Me.Controls.Add(Me.Label6)
  Me.Controls.Add(Me.Label8)
  Me.Controls.Add(Me.Panel3)
  Me.Controls.Add(Me.chkSMTP_HabilitarSSL)
  Me.Controls.Add(Me.txtPuerto)
  Me.Controls.Add(Me.Label5)
  Me.Controls.Add(Me.txtSMTP_Host)
  Me.Controls.Add(Me.Label4)
  Me.Controls.Add(Me.txtSMTP_Password)
  Me.Controls.Add(Me.Label3)
  Me.Controls.Add(Me.txtSMTP_Usuario)
  Me.Controls.Add(Me.txtSMTP_Mail)
  Me.Controls.Add(Me.Panel1)
  Me.Controls.Add(Me.Label2)
  Me.Controls.Add(Me.Label1)
  Me.Controls.Add(Me.txtTitulo)
  Me.Controls.Add(Me.StatusStrip1)
  Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
  Me.Name = "frmArchivos_parametros_servidorSMTP"
  Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
  Me.Text = "SMTP"
  Me.StatusStrip1.ResumeLayout(False)
  Me.StatusStrip1.PerformLayout()
  Me.Panel1.ResumeLayout(False)
  Me.ResumeLayout(False)
  Me.PerformLayout()

End Sub
  Friend WithEvents StatusStrip1 As StatusStrip
  Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
  Friend WithEvents txtTitulo As Label
  Friend WithEvents Label1 As Label
  Friend WithEvents Label2 As Label
  Friend WithEvents Panel1 As Panel
  Friend WithEvents cmdCancelar As Button
  Friend WithEvents cmdGrabar As Button
  Friend WithEvents txtSMTP_Mail As TextBox
  Friend WithEvents txtSMTP_Usuario As TextBox
  Friend WithEvents Label3 As Label
  Friend WithEvents txtSMTP_Password As TextBox
  Friend WithEvents Label4 As Label
  Friend WithEvents txtSMTP_Host As TextBox
  Friend WithEvents txtPuerto As TextBox
  Friend WithEvents Label5 As Label
  Friend WithEvents chkSMTP_HabilitarSSL As CheckBox
  Friend WithEvents Panel3 As Panel
  Friend WithEvents Label8 As Label
  Friend WithEvents cmdProbarParametros As Button
  Friend WithEvents ImageList1 As ImageList
  Friend WithEvents txtNombre_remitente As TextBox
  Friend WithEvents Label6 As Label
End Class
