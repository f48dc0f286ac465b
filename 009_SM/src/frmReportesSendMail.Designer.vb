<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportesSendMail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportesSendMail))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtTitulo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdEnviar = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtMail_subject = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMail_body = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.RadioButtonPDF = New System.Windows.Forms.RadioButton()
        Me.RadioButtonXLSX = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtMail_to = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdBuscarLibretaMails = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 516)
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
        Me.txtTitulo.Text = "ENVIAR MAIL"
        Me.txtTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Controls.Add(Me.cmdEnviar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 468)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(628, 48)
        Me.Panel1.TabIndex = 10112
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
        'cmdEnviar
        '
        Me.cmdEnviar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEnviar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEnviar.Location = New System.Drawing.Point(413, 9)
        Me.cmdEnviar.Name = "cmdEnviar"
        Me.cmdEnviar.Size = New System.Drawing.Size(100, 28)
        Me.cmdEnviar.TabIndex = 0
        Me.cmdEnviar.Text = "&Enviar"
        Me.cmdEnviar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEnviar.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "gear_run.ico")
        '
        'txtMail_subject
        '
        Me.txtMail_subject.Location = New System.Drawing.Point(170, 140)
        Me.txtMail_subject.MaxLength = 255
        Me.txtMail_subject.Multiline = True
        Me.txtMail_subject.Name = "txtSubject"
        Me.txtMail_subject.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMail_subject.Size = New System.Drawing.Size(443, 38)
        Me.txtMail_subject.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(13, 143)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 13)
        Me.Label6.TabIndex = 10122
        Me.Label6.Text = "Asunto del mensaje:"
        '
        'txtMail_body
        '
        Me.txtMail_body.Location = New System.Drawing.Point(170, 184)
        Me.txtMail_body.MaxLength = 255
        Me.txtMail_body.Multiline = True
        Me.txtMail_body.Name = "txtBody"
        Me.txtMail_body.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMail_body.Size = New System.Drawing.Size(443, 152)
        Me.txtMail_body.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(13, 189)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 13)
        Me.Label7.TabIndex = 10124
        Me.Label7.Text = "Cuerpo del mensaje:"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(13, 68)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(600, 1)
        Me.Panel2.TabIndex = 10125
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(148, 13)
        Me.Label9.TabIndex = 10128
        Me.Label9.Text = "Envíos de factura por E-MAIL"
        '
        'RadioButtonPDF
        '
        Me.RadioButtonPDF.AutoSize = True
        Me.RadioButtonPDF.ForeColor = System.Drawing.Color.Navy
        Me.RadioButtonPDF.Location = New System.Drawing.Point(170, 388)
        Me.RadioButtonPDF.Name = "RadioButtonPDF"
        Me.RadioButtonPDF.Size = New System.Drawing.Size(87, 17)
        Me.RadioButtonPDF.TabIndex = 3
        Me.RadioButtonPDF.TabStop = True
        Me.RadioButtonPDF.Text = "Formato PDF"
        Me.RadioButtonPDF.UseVisualStyleBackColor = True
        '
        'RadioButtonXLSX
        '
        Me.RadioButtonXLSX.AutoSize = True
        Me.RadioButtonXLSX.ForeColor = System.Drawing.Color.Navy
        Me.RadioButtonXLSX.Location = New System.Drawing.Point(170, 428)
        Me.RadioButtonXLSX.Name = "RadioButtonXLSX"
        Me.RadioButtonXLSX.Size = New System.Drawing.Size(153, 17)
        Me.RadioButtonXLSX.TabIndex = 4
        Me.RadioButtonXLSX.TabStop = True
        Me.RadioButtonXLSX.Text = "Formato de Microsoft Excel"
        Me.RadioButtonXLSX.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 352)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 10133
        Me.Label2.Text = "Formato"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(19, 369)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(600, 1)
        Me.Panel3.TabIndex = 10132
        '
        'txtMail_to
        '
        Me.txtMail_to.Location = New System.Drawing.Point(170, 84)
        Me.txtMail_to.MaxLength = 255
        Me.txtMail_to.Multiline = True
        Me.txtMail_to.Name = "txtDestinos"
        Me.txtMail_to.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMail_to.Size = New System.Drawing.Size(443, 38)
        Me.txtMail_to.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(13, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 10135
        Me.Label1.Text = "Para..."
        '
        'cmdBuscarLibretaMails
        '
        Me.cmdBuscarLibretaMails.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarLibretaMails.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarLibretaMails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarLibretaMails.FlatAppearance.BorderSize = 0
        Me.cmdBuscarLibretaMails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarLibretaMails.ImageKey = "CP 09.ico"
        Me.cmdBuscarLibretaMails.Location = New System.Drawing.Point(144, 87)
        Me.cmdBuscarLibretaMails.Name = "cmdBuscarLibretaMails"
        Me.cmdBuscarLibretaMails.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarLibretaMails.TabIndex = 10136
        Me.cmdBuscarLibretaMails.TabStop = False
        Me.cmdBuscarLibretaMails.UseVisualStyleBackColor = False
        '
        'frmReportesSendMail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(628, 540)
        Me.Controls.Add(Me.cmdBuscarLibretaMails)
        Me.Controls.Add(Me.txtMail_to)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.RadioButtonXLSX)
        Me.Controls.Add(Me.RadioButtonPDF)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.txtMail_body)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtMail_subject)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmReportesSendMail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enviar e-mail"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtTitulo As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdEnviar As System.Windows.Forms.Button
    Friend WithEvents txtMail_subject As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtMail_body As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents RadioButtonPDF As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonXLSX As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtMail_to As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarLibretaMails As System.Windows.Forms.Button
End Class
