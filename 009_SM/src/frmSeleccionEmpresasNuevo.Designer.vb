<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeleccionEmpresasNuevo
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtServidor = New System.Windows.Forms.TextBox
        Me.txtInstancia = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdGrabar = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.txtNombreEmpresa = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdProbar = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPathDejos = New System.Windows.Forms.TextBox
        Me.cmdBuscarDejos = New System.Windows.Forms.Button
        Me.FolderDlg = New System.Windows.Forms.FolderBrowserDialog
        Me.txtBaseSueldos = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmdBuscarRutaGanancias = New System.Windows.Forms.Button
        Me.txtPathGanancias = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtContrasena = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmdBuscarPathDocumentos = New System.Windows.Forms.Button
        Me.txtPathDocumentos = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtUsuario = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Servidor"
        '
        'txtServidor
        '
        Me.txtServidor.Location = New System.Drawing.Point(166, 13)
        Me.txtServidor.Name = "txtServidor"
        Me.txtServidor.Size = New System.Drawing.Size(316, 20)
        Me.txtServidor.TabIndex = 0
        '
        'txtInstancia
        '
        Me.txtInstancia.Location = New System.Drawing.Point(166, 39)
        Me.txtInstancia.Name = "txtInstancia"
        Me.txtInstancia.Size = New System.Drawing.Size(316, 20)
        Me.txtInstancia.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Instancia"
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(268, 283)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(104, 28)
        Me.cmdGrabar.TabIndex = 100
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(378, 283)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(104, 28)
        Me.cmdCancelar.TabIndex = 101
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'txtNombreEmpresa
        '
        Me.txtNombreEmpresa.Location = New System.Drawing.Point(166, 160)
        Me.txtNombreEmpresa.Name = "txtNombreEmpresa"
        Me.txtNombreEmpresa.Size = New System.Drawing.Size(316, 20)
        Me.txtNombreEmpresa.TabIndex = 30
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 164)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Nombre de la Empresa"
        '
        'cmdProbar
        '
        Me.cmdProbar.AutoSize = True
        Me.cmdProbar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdProbar.Image = My.Resources.Resources.server_client
        Me.cmdProbar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdProbar.Location = New System.Drawing.Point(17, 283)
        Me.cmdProbar.Name = "cmdProbar"
        Me.cmdProbar.Size = New System.Drawing.Size(138, 38)
        Me.cmdProbar.TabIndex = 1010
        Me.cmdProbar.TabStop = False
        Me.cmdProbar.Text = "Probar conexión..."
        Me.cmdProbar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdProbar.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 190)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Ruta al DEJOS"
        '
        'txtPathDejos
        '
        Me.txtPathDejos.Location = New System.Drawing.Point(166, 190)
        Me.txtPathDejos.Name = "txtPathDejos"
        Me.txtPathDejos.Size = New System.Drawing.Size(293, 20)
        Me.txtPathDejos.TabIndex = 40
        '
        'cmdBuscarDejos
        '
        Me.cmdBuscarDejos.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarDejos.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarDejos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarDejos.FlatAppearance.BorderSize = 0
        Me.cmdBuscarDejos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarDejos.ImageKey = "CP 09.ico"
        Me.cmdBuscarDejos.Location = New System.Drawing.Point(465, 192)
        Me.cmdBuscarDejos.Name = "cmdBuscarDejos"
        Me.cmdBuscarDejos.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarDejos.TabIndex = 12
        Me.cmdBuscarDejos.TabStop = False
        Me.cmdBuscarDejos.UseVisualStyleBackColor = False
        '
        'FolderDlg
        '
        Me.FolderDlg.ShowNewFolderButton = False
        '
        'txtBaseSueldos
        '
        Me.txtBaseSueldos.Location = New System.Drawing.Point(166, 68)
        Me.txtBaseSueldos.Name = "txtBaseSueldos"
        Me.txtBaseSueldos.Size = New System.Drawing.Size(316, 20)
        Me.txtBaseSueldos.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Nombre de la base de datos"
        '
        'cmdBuscarRutaGanancias
        '
        Me.cmdBuscarRutaGanancias.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarRutaGanancias.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarRutaGanancias.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarRutaGanancias.FlatAppearance.BorderSize = 0
        Me.cmdBuscarRutaGanancias.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarRutaGanancias.ImageKey = "CP 09.ico"
        Me.cmdBuscarRutaGanancias.Location = New System.Drawing.Point(465, 218)
        Me.cmdBuscarRutaGanancias.Name = "cmdBuscarRutaGanancias"
        Me.cmdBuscarRutaGanancias.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarRutaGanancias.TabIndex = 19
        Me.cmdBuscarRutaGanancias.TabStop = False
        Me.cmdBuscarRutaGanancias.UseVisualStyleBackColor = False
        '
        'txtPathGanancias
        '
        Me.txtPathGanancias.Location = New System.Drawing.Point(166, 216)
        Me.txtPathGanancias.Name = "txtPathGanancias"
        Me.txtPathGanancias.Size = New System.Drawing.Size(293, 20)
        Me.txtPathGanancias.TabIndex = 50
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 216)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Ruta de ganancias"
        '
        'txtContrasena
        '
        Me.txtContrasena.Location = New System.Drawing.Point(166, 125)
        Me.txtContrasena.Name = "txtContrasena"
        Me.txtContrasena.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtContrasena.Size = New System.Drawing.Size(316, 20)
        Me.txtContrasena.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 129)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Contraseña"
        '
        'cmdBuscarPathDocumentos
        '
        Me.cmdBuscarPathDocumentos.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarPathDocumentos.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarPathDocumentos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarPathDocumentos.FlatAppearance.BorderSize = 0
        Me.cmdBuscarPathDocumentos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarPathDocumentos.ImageKey = "CP 09.ico"
        Me.cmdBuscarPathDocumentos.Location = New System.Drawing.Point(465, 244)
        Me.cmdBuscarPathDocumentos.Name = "cmdBuscarPathDocumentos"
        Me.cmdBuscarPathDocumentos.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarPathDocumentos.TabIndex = 1013
        Me.cmdBuscarPathDocumentos.TabStop = False
        Me.cmdBuscarPathDocumentos.UseVisualStyleBackColor = False
        '
        'txtPathDocumentos
        '
        Me.txtPathDocumentos.Location = New System.Drawing.Point(166, 242)
        Me.txtPathDocumentos.Name = "txtPathDocumentos"
        Me.txtPathDocumentos.Size = New System.Drawing.Size(293, 20)
        Me.txtPathDocumentos.TabIndex = 60
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 242)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 13)
        Me.Label8.TabIndex = 1012
        Me.Label8.Text = "Ruta documentos"
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(166, 99)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(316, 20)
        Me.txtUsuario.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 103)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 1015
        Me.Label9.Text = "Usuario"
        '
        'frmSeleccionEmpresasNuevo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(499, 378)
        Me.Controls.Add(Me.txtUsuario)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmdBuscarPathDocumentos)
        Me.Controls.Add(Me.txtPathDocumentos)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtContrasena)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdBuscarRutaGanancias)
        Me.Controls.Add(Me.txtPathGanancias)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtBaseSueldos)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdBuscarDejos)
        Me.Controls.Add(Me.txtPathDejos)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNombreEmpresa)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdGrabar)
        Me.Controls.Add(Me.cmdProbar)
        Me.Controls.Add(Me.txtInstancia)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtServidor)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSeleccionEmpresasNuevo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nueva base de datos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtServidor As System.Windows.Forms.TextBox
    Friend WithEvents txtInstancia As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdProbar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents txtNombreEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPathDejos As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuscarDejos As System.Windows.Forms.Button
    Friend WithEvents FolderDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtBaseSueldos As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarRutaGanancias As System.Windows.Forms.Button
    Friend WithEvents txtPathGanancias As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtContrasena As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarPathDocumentos As System.Windows.Forms.Button
    Friend WithEvents txtPathDocumentos As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
