Imports SM
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientos_pagos_ventanilla_agregar_grupo1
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
        Me.cmdBuscarListaCr = New System.Windows.Forms.Button()
        Me.txtLista_cr2 = New System.Windows.Forms.Label()
        Me.txtLista_cr1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSituacion = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtCategoriaHasta2 = New System.Windows.Forms.Label()
        Me.txtCategoriaHasta1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCategoriaDesde2 = New System.Windows.Forms.Label()
        Me.txtCategoriaDesde1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtAreaHasta2 = New System.Windows.Forms.Label()
        Me.txtAreaHasta1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAreaDesde2 = New System.Windows.Forms.Label()
        Me.txtAreaDesde1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtDescripcion_grupo = New System.Windows.Forms.TextBox()
        Me.cmdBuscarCategoriaDesde = New System.Windows.Forms.Button()
        Me.cmdBuscarCategoriaHasta = New System.Windows.Forms.Button()
        Me.cmdBuscarAreaHasta = New System.Windows.Forms.Button()
        Me.cmdBuscarAreaDesde = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdBuscarListaCr)
        Me.GroupBox1.Controls.Add(Me.txtLista_cr2)
        Me.GroupBox1.Controls.Add(Me.txtLista_cr1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(608, 53)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Lista de acreditaciones..."
        '
        'cmdBuscarListaCr
        '
        Me.cmdBuscarListaCr.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarListaCr.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarListaCr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarListaCr.FlatAppearance.BorderSize = 0
        Me.cmdBuscarListaCr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarListaCr.ImageKey = "CP 09.ico"
        Me.cmdBuscarListaCr.Location = New System.Drawing.Point(234, 20)
        Me.cmdBuscarListaCr.Name = "cmdBuscarListaCr"
        Me.cmdBuscarListaCr.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarListaCr.TabIndex = 17
        Me.cmdBuscarListaCr.TabStop = False
        Me.cmdBuscarListaCr.UseVisualStyleBackColor = False
        '
        'txtLista_cr2
        '
        Me.txtLista_cr2.Location = New System.Drawing.Point(263, 18)
        Me.txtLista_cr2.Name = "txtLista_cr2"
        Me.txtLista_cr2.Size = New System.Drawing.Size(339, 23)
        Me.txtLista_cr2.TabIndex = 2
        Me.txtLista_cr2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLista_cr1
        '
        Me.txtLista_cr1.Location = New System.Drawing.Point(143, 20)
        Me.txtLista_cr1.Name = "txtLista_cr1"
        Me.txtLista_cr1.Size = New System.Drawing.Size(84, 20)
        Me.txtLista_cr1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtSituacion)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 72)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(608, 53)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Situación de revista"
        '
        'txtSituacion
        '
        Me.txtSituacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSituacion.FormattingEnabled = True
        Me.txtSituacion.Location = New System.Drawing.Point(143, 19)
        Me.txtSituacion.Name = "txtSituacion"
        Me.txtSituacion.Size = New System.Drawing.Size(459, 21)
        Me.txtSituacion.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdBuscarCategoriaHasta)
        Me.GroupBox3.Controls.Add(Me.cmdBuscarCategoriaDesde)
        Me.GroupBox3.Controls.Add(Me.txtCategoriaHasta2)
        Me.GroupBox3.Controls.Add(Me.txtCategoriaHasta1)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtCategoriaDesde2)
        Me.GroupBox3.Controls.Add(Me.txtCategoriaDesde1)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 131)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(608, 79)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Categorías"
        '
        'txtCategoriaHasta2
        '
        Me.txtCategoriaHasta2.Location = New System.Drawing.Point(273, 44)
        Me.txtCategoriaHasta2.Name = "txtCategoriaHasta2"
        Me.txtCategoriaHasta2.Size = New System.Drawing.Size(329, 23)
        Me.txtCategoriaHasta2.TabIndex = 5
        Me.txtCategoriaHasta2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCategoriaHasta1
        '
        Me.txtCategoriaHasta1.Location = New System.Drawing.Point(143, 46)
        Me.txtCategoriaHasta1.Name = "txtCategoriaHasta1"
        Me.txtCategoriaHasta1.Size = New System.Drawing.Size(84, 20)
        Me.txtCategoriaHasta1.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Hasta"
        '
        'txtCategoriaDesde2
        '
        Me.txtCategoriaDesde2.Location = New System.Drawing.Point(270, 18)
        Me.txtCategoriaDesde2.Name = "txtCategoriaDesde2"
        Me.txtCategoriaDesde2.Size = New System.Drawing.Size(332, 23)
        Me.txtCategoriaDesde2.TabIndex = 2
        Me.txtCategoriaDesde2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCategoriaDesde1
        '
        Me.txtCategoriaDesde1.Location = New System.Drawing.Point(143, 20)
        Me.txtCategoriaDesde1.Name = "txtCategoriaDesde1"
        Me.txtCategoriaDesde1.Size = New System.Drawing.Size(84, 20)
        Me.txtCategoriaDesde1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Desde"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmdBuscarAreaHasta)
        Me.GroupBox4.Controls.Add(Me.cmdBuscarAreaDesde)
        Me.GroupBox4.Controls.Add(Me.txtAreaHasta2)
        Me.GroupBox4.Controls.Add(Me.txtAreaHasta1)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.txtAreaDesde2)
        Me.GroupBox4.Controls.Add(Me.txtAreaDesde1)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 216)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(608, 79)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Area"
        '
        'txtAreaHasta2
        '
        Me.txtAreaHasta2.Location = New System.Drawing.Point(273, 44)
        Me.txtAreaHasta2.Name = "txtAreaHasta2"
        Me.txtAreaHasta2.Size = New System.Drawing.Size(329, 23)
        Me.txtAreaHasta2.TabIndex = 5
        Me.txtAreaHasta2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAreaHasta1
        '
        Me.txtAreaHasta1.Location = New System.Drawing.Point(143, 46)
        Me.txtAreaHasta1.Name = "txtAreaHasta1"
        Me.txtAreaHasta1.Size = New System.Drawing.Size(84, 20)
        Me.txtAreaHasta1.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Hasta"
        '
        'txtAreaDesde2
        '
        Me.txtAreaDesde2.Location = New System.Drawing.Point(270, 18)
        Me.txtAreaDesde2.Name = "txtAreaDesde2"
        Me.txtAreaDesde2.Size = New System.Drawing.Size(332, 23)
        Me.txtAreaDesde2.TabIndex = 2
        Me.txtAreaDesde2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAreaDesde1
        '
        Me.txtAreaDesde1.Location = New System.Drawing.Point(143, 20)
        Me.txtAreaDesde1.Name = "txtAreaDesde1"
        Me.txtAreaDesde1.Size = New System.Drawing.Size(84, 20)
        Me.txtAreaDesde1.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Desde"
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(407, 378)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(104, 28)
        Me.cmdAceptar.TabIndex = 5
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(517, 378)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(104, 28)
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtDescripcion_grupo)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 305)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(608, 55)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Descripción del grupo"
        '
        'txtDescripcion_grupo
        '
        Me.txtDescripcion_grupo.Location = New System.Drawing.Point(6, 19)
        Me.txtDescripcion_grupo.MaxLength = 50
        Me.txtDescripcion_grupo.Name = "txtDescripcion_grupo"
        Me.txtDescripcion_grupo.Size = New System.Drawing.Size(596, 20)
        Me.txtDescripcion_grupo.TabIndex = 0
        '
        'cmdBuscarCategoriaDesde
        '
        Me.cmdBuscarCategoriaDesde.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCategoriaDesde.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarCategoriaDesde.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCategoriaDesde.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCategoriaDesde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCategoriaDesde.ImageKey = "CP 09.ico"
        Me.cmdBuscarCategoriaDesde.Location = New System.Drawing.Point(234, 22)
        Me.cmdBuscarCategoriaDesde.Name = "cmdBuscarCategoriaDesde"
        Me.cmdBuscarCategoriaDesde.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCategoriaDesde.TabIndex = 51
        Me.cmdBuscarCategoriaDesde.TabStop = False
        Me.cmdBuscarCategoriaDesde.UseVisualStyleBackColor = False
        '
        'cmdBuscarCategoriaHasta
        '
        Me.cmdBuscarCategoriaHasta.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCategoriaHasta.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarCategoriaHasta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCategoriaHasta.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCategoriaHasta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCategoriaHasta.ImageKey = "CP 09.ico"
        Me.cmdBuscarCategoriaHasta.Location = New System.Drawing.Point(234, 48)
        Me.cmdBuscarCategoriaHasta.Name = "cmdBuscarCategoriaHasta"
        Me.cmdBuscarCategoriaHasta.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCategoriaHasta.TabIndex = 52
        Me.cmdBuscarCategoriaHasta.TabStop = False
        Me.cmdBuscarCategoriaHasta.UseVisualStyleBackColor = False
        '
        'cmdBuscarAreaHasta
        '
        Me.cmdBuscarAreaHasta.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarAreaHasta.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarAreaHasta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarAreaHasta.FlatAppearance.BorderSize = 0
        Me.cmdBuscarAreaHasta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarAreaHasta.ImageKey = "CP 09.ico"
        Me.cmdBuscarAreaHasta.Location = New System.Drawing.Point(234, 48)
        Me.cmdBuscarAreaHasta.Name = "cmdBuscarAreaHasta"
        Me.cmdBuscarAreaHasta.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarAreaHasta.TabIndex = 54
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
        Me.cmdBuscarAreaDesde.Location = New System.Drawing.Point(234, 22)
        Me.cmdBuscarAreaDesde.Name = "cmdBuscarAreaDesde"
        Me.cmdBuscarAreaDesde.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarAreaDesde.TabIndex = 53
        Me.cmdBuscarAreaDesde.TabStop = False
        Me.cmdBuscarAreaDesde.UseVisualStyleBackColor = False
        '
        'frmMovimientosCrMacroAgregarGrupo1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(629, 418)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmMovimientosCrMacroAgregarGrupo1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Agregar grupo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtLista_cr2 As Label
    Friend WithEvents txtLista_cr1 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtSituacion As ComboBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents txtCategoriaHasta2 As Label
    Friend WithEvents txtCategoriaHasta1 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtCategoriaDesde2 As Label
    Friend WithEvents txtCategoriaDesde1 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents txtAreaHasta2 As Label
    Friend WithEvents txtAreaHasta1 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtAreaDesde2 As Label
    Friend WithEvents txtAreaDesde1 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents cmdAceptar As Button
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents txtDescripcion_grupo As TextBox
    Friend WithEvents cmdBuscarListaCr As Button
    Friend WithEvents cmdBuscarCategoriaHasta As Button
    Friend WithEvents cmdBuscarCategoriaDesde As Button
    Friend WithEvents cmdBuscarAreaHasta As Button
    Friend WithEvents cmdBuscarAreaDesde As Button
End Class
