<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmABMUsuarios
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
        Me.cmdCambiarPassword = New System.Windows.Forms.Button()
        Me.cmdBorrarUsuaro = New System.Windows.Forms.Button()
        Me.cmdNuevoUsuario = New System.Windows.Forms.Button()
        Me.txtUsuario = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtGrupoUsuarios2 = New System.Windows.Forms.ListBox()
        Me.cmdDesvincularGrupoUsuarios = New System.Windows.Forms.Button()
        Me.cmdVincularGrupoUsuarios = New System.Windows.Forms.Button()
        Me.txtGrupoUsuarios1 = New System.Windows.Forms.ListBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdBorrarGrupo = New System.Windows.Forms.Button()
        Me.cmdNuevoGrupo = New System.Windows.Forms.Button()
        Me.txtGrupo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtSistemaPermisos = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkIngreso = New System.Windows.Forms.CheckBox()
        Me.chkImprimir = New System.Windows.Forms.CheckBox()
        Me.chkBorrar = New System.Windows.Forms.CheckBox()
        Me.chkModificar = New System.Windows.Forms.CheckBox()
        Me.chkAgregar = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtMenuPermisos = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtModulosPermisos = New System.Windows.Forms.ListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtGruposPermisos = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtComentariosGrupos = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdCambiarPassword)
        Me.GroupBox1.Controls.Add(Me.cmdBorrarUsuaro)
        Me.GroupBox1.Controls.Add(Me.cmdNuevoUsuario)
        Me.GroupBox1.Controls.Add(Me.txtUsuario)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(566, 87)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cmdCambiarPassword
        '
        Me.cmdCambiarPassword.Location = New System.Drawing.Point(88, 58)
        Me.cmdCambiarPassword.Name = "cmdCambiarPassword"
        Me.cmdCambiarPassword.Size = New System.Drawing.Size(148, 23)
        Me.cmdCambiarPassword.TabIndex = 4
        Me.cmdCambiarPassword.Text = "&Cambiar la contraseña..."
        Me.cmdCambiarPassword.UseVisualStyleBackColor = True
        '
        'cmdBorrarUsuaro
        '
        Me.cmdBorrarUsuaro.Location = New System.Drawing.Point(485, 58)
        Me.cmdBorrarUsuaro.Name = "cmdBorrarUsuaro"
        Me.cmdBorrarUsuaro.Size = New System.Drawing.Size(75, 23)
        Me.cmdBorrarUsuaro.TabIndex = 3
        Me.cmdBorrarUsuaro.Text = "&Borrar"
        Me.cmdBorrarUsuaro.UseVisualStyleBackColor = True
        '
        'cmdNuevoUsuario
        '
        Me.cmdNuevoUsuario.Location = New System.Drawing.Point(402, 58)
        Me.cmdNuevoUsuario.Name = "cmdNuevoUsuario"
        Me.cmdNuevoUsuario.Size = New System.Drawing.Size(75, 23)
        Me.cmdNuevoUsuario.TabIndex = 2
        Me.cmdNuevoUsuario.Text = "&Nuevo..."
        Me.cmdNuevoUsuario.UseVisualStyleBackColor = True
        '
        'txtUsuario
        '
        Me.txtUsuario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtUsuario.FormattingEnabled = True
        Me.txtUsuario.Location = New System.Drawing.Point(88, 23)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(472, 21)
        Me.txtUsuario.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Usuario"
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(492, 450)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(111, 28)
        Me.cmdSalir.TabIndex = 3
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(595, 432)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(587, 406)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Usuarios"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtGrupoUsuarios2)
        Me.GroupBox2.Controls.Add(Me.cmdDesvincularGrupoUsuarios)
        Me.GroupBox2.Controls.Add(Me.cmdVincularGrupoUsuarios)
        Me.GroupBox2.Controls.Add(Me.txtGrupoUsuarios1)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 100)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(565, 300)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Miembro del grupo...."
        '
        'txtGrupoUsuarios2
        '
        Me.txtGrupoUsuarios2.FormattingEnabled = True
        Me.txtGrupoUsuarios2.Location = New System.Drawing.Point(322, 20)
        Me.txtGrupoUsuarios2.Name = "txtGrupoUsuarios2"
        Me.txtGrupoUsuarios2.Size = New System.Drawing.Size(228, 264)
        Me.txtGrupoUsuarios2.TabIndex = 7
        '
        'cmdDesvincularGrupoUsuarios
        '
        Me.cmdDesvincularGrupoUsuarios.Location = New System.Drawing.Point(241, 48)
        Me.cmdDesvincularGrupoUsuarios.Name = "cmdDesvincularGrupoUsuarios"
        Me.cmdDesvincularGrupoUsuarios.Size = New System.Drawing.Size(75, 23)
        Me.cmdDesvincularGrupoUsuarios.TabIndex = 6
        Me.cmdDesvincularGrupoUsuarios.Text = "<< Quitar"
        Me.cmdDesvincularGrupoUsuarios.UseVisualStyleBackColor = True
        '
        'cmdVincularGrupoUsuarios
        '
        Me.cmdVincularGrupoUsuarios.Location = New System.Drawing.Point(241, 19)
        Me.cmdVincularGrupoUsuarios.Name = "cmdVincularGrupoUsuarios"
        Me.cmdVincularGrupoUsuarios.Size = New System.Drawing.Size(75, 23)
        Me.cmdVincularGrupoUsuarios.TabIndex = 5
        Me.cmdVincularGrupoUsuarios.Text = "Agregar >>"
        Me.cmdVincularGrupoUsuarios.UseVisualStyleBackColor = True
        '
        'txtGrupoUsuarios1
        '
        Me.txtGrupoUsuarios1.FormattingEnabled = True
        Me.txtGrupoUsuarios1.Location = New System.Drawing.Point(7, 20)
        Me.txtGrupoUsuarios1.Name = "txtGrupoUsuarios1"
        Me.txtGrupoUsuarios1.Size = New System.Drawing.Size(228, 264)
        Me.txtGrupoUsuarios1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(587, 406)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Grupos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtComentariosGrupos)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.cmdBorrarGrupo)
        Me.GroupBox3.Controls.Add(Me.cmdNuevoGrupo)
        Me.GroupBox3.Controls.Add(Me.txtGrupo)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(566, 394)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'cmdBorrarGrupo
        '
        Me.cmdBorrarGrupo.Location = New System.Drawing.Point(485, 23)
        Me.cmdBorrarGrupo.Name = "cmdBorrarGrupo"
        Me.cmdBorrarGrupo.Size = New System.Drawing.Size(75, 23)
        Me.cmdBorrarGrupo.TabIndex = 3
        Me.cmdBorrarGrupo.Text = "&Borrar"
        Me.cmdBorrarGrupo.UseVisualStyleBackColor = True
        '
        'cmdNuevoGrupo
        '
        Me.cmdNuevoGrupo.Location = New System.Drawing.Point(402, 23)
        Me.cmdNuevoGrupo.Name = "cmdNuevoGrupo"
        Me.cmdNuevoGrupo.Size = New System.Drawing.Size(75, 23)
        Me.cmdNuevoGrupo.TabIndex = 2
        Me.cmdNuevoGrupo.Text = "&Nuevo..."
        Me.cmdNuevoGrupo.UseVisualStyleBackColor = True
        '
        'txtGrupo
        '
        Me.txtGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtGrupo.FormattingEnabled = True
        Me.txtGrupo.Location = New System.Drawing.Point(6, 52)
        Me.txtGrupo.Name = "txtGrupo"
        Me.txtGrupo.Size = New System.Drawing.Size(554, 21)
        Me.txtGrupo.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Grupo"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(587, 406)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Permisos"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtSistemaPermisos)
        Me.GroupBox6.Location = New System.Drawing.Point(10, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(562, 47)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Aplicación"
        '
        'txtSistemaPermisos
        '
        Me.txtSistemaPermisos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSistemaPermisos.FormattingEnabled = True
        Me.txtSistemaPermisos.Location = New System.Drawing.Point(10, 19)
        Me.txtSistemaPermisos.Name = "txtSistemaPermisos"
        Me.txtSistemaPermisos.Size = New System.Drawing.Size(546, 21)
        Me.txtSistemaPermisos.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkIngreso)
        Me.GroupBox5.Controls.Add(Me.chkImprimir)
        Me.GroupBox5.Controls.Add(Me.chkBorrar)
        Me.GroupBox5.Controls.Add(Me.chkModificar)
        Me.GroupBox5.Controls.Add(Me.chkAgregar)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 333)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(562, 57)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Permisos"
        '
        'chkIngreso
        '
        Me.chkIngreso.AutoSize = True
        Me.chkIngreso.Location = New System.Drawing.Point(10, 24)
        Me.chkIngreso.Name = "chkIngreso"
        Me.chkIngreso.Size = New System.Drawing.Size(61, 17)
        Me.chkIngreso.TabIndex = 4
        Me.chkIngreso.Text = "&Ingreso"
        Me.chkIngreso.UseVisualStyleBackColor = True
        '
        'chkImprimir
        '
        Me.chkImprimir.AutoSize = True
        Me.chkImprimir.Location = New System.Drawing.Point(405, 24)
        Me.chkImprimir.Name = "chkImprimir"
        Me.chkImprimir.Size = New System.Drawing.Size(61, 17)
        Me.chkImprimir.TabIndex = 3
        Me.chkImprimir.Text = "&Imprimir"
        Me.chkImprimir.UseVisualStyleBackColor = True
        '
        'chkBorrar
        '
        Me.chkBorrar.AutoSize = True
        Me.chkBorrar.Location = New System.Drawing.Point(304, 24)
        Me.chkBorrar.Name = "chkBorrar"
        Me.chkBorrar.Size = New System.Drawing.Size(54, 17)
        Me.chkBorrar.TabIndex = 2
        Me.chkBorrar.Text = "&Borrar"
        Me.chkBorrar.UseVisualStyleBackColor = True
        '
        'chkModificar
        '
        Me.chkModificar.AutoSize = True
        Me.chkModificar.Location = New System.Drawing.Point(196, 24)
        Me.chkModificar.Name = "chkModificar"
        Me.chkModificar.Size = New System.Drawing.Size(69, 17)
        Me.chkModificar.TabIndex = 1
        Me.chkModificar.Text = "&Modificar"
        Me.chkModificar.UseVisualStyleBackColor = True
        '
        'chkAgregar
        '
        Me.chkAgregar.AutoSize = True
        Me.chkAgregar.Location = New System.Drawing.Point(101, 24)
        Me.chkAgregar.Name = "chkAgregar"
        Me.chkAgregar.Size = New System.Drawing.Size(63, 17)
        Me.chkAgregar.TabIndex = 0
        Me.chkAgregar.Text = "&Agregar"
        Me.chkAgregar.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtMenuPermisos)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.txtModulosPermisos)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.txtGruposPermisos)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 57)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(562, 270)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        '
        'txtMenuPermisos
        '
        Me.txtMenuPermisos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtMenuPermisos.FormattingEnabled = True
        Me.txtMenuPermisos.Location = New System.Drawing.Point(247, 34)
        Me.txtMenuPermisos.Name = "txtMenuPermisos"
        Me.txtMenuPermisos.Size = New System.Drawing.Size(309, 21)
        Me.txtMenuPermisos.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(244, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Menú:"
        '
        'txtModulosPermisos
        '
        Me.txtModulosPermisos.FormattingEnabled = True
        Me.txtModulosPermisos.Location = New System.Drawing.Point(247, 86)
        Me.txtModulosPermisos.Name = "txtModulosPermisos"
        Me.txtModulosPermisos.Size = New System.Drawing.Size(309, 173)
        Me.txtModulosPermisos.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(244, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Módulos"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Grupos:"
        '
        'txtGruposPermisos
        '
        Me.txtGruposPermisos.FormattingEnabled = True
        Me.txtGruposPermisos.Location = New System.Drawing.Point(6, 34)
        Me.txtGruposPermisos.Name = "txtGruposPermisos"
        Me.txtGruposPermisos.Size = New System.Drawing.Size(228, 225)
        Me.txtGruposPermisos.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Comentarios"
        '
        'txtComentariosGrupos
        '
        Me.txtComentariosGrupos.Location = New System.Drawing.Point(9, 121)
        Me.txtComentariosGrupos.Multiline = True
        Me.txtComentariosGrupos.Name = "txtComentariosGrupos"
        Me.txtComentariosGrupos.Size = New System.Drawing.Size(551, 121)
        Me.txtComentariosGrupos.TabIndex = 5
        '
        'frmABMUsuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(620, 495)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdSalir)
        Me.Name = "frmABMUsuarios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ABM Usuarios"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBorrarUsuaro As System.Windows.Forms.Button
    Friend WithEvents cmdNuevoUsuario As System.Windows.Forms.Button
    Friend WithEvents txtUsuario As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents cmdCambiarPassword As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBorrarGrupo As System.Windows.Forms.Button
    Friend WithEvents cmdNuevoGrupo As System.Windows.Forms.Button
    Friend WithEvents txtGrupo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtGrupoUsuarios2 As System.Windows.Forms.ListBox
    Friend WithEvents cmdDesvincularGrupoUsuarios As System.Windows.Forms.Button
    Friend WithEvents cmdVincularGrupoUsuarios As System.Windows.Forms.Button
    Friend WithEvents txtGrupoUsuarios1 As System.Windows.Forms.ListBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSistemaPermisos As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtModulosPermisos As System.Windows.Forms.ListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtGruposPermisos As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMenuPermisos As System.Windows.Forms.ComboBox
    Friend WithEvents chkImprimir As System.Windows.Forms.CheckBox
    Friend WithEvents chkBorrar As System.Windows.Forms.CheckBox
    Friend WithEvents chkModificar As System.Windows.Forms.CheckBox
    Friend WithEvents chkAgregar As System.Windows.Forms.CheckBox
    Friend WithEvents chkIngreso As System.Windows.Forms.CheckBox
    Friend WithEvents txtComentariosGrupos As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
