<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSJ_Archivos_parametros_F931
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
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtRemuneracion_maximo9 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_minimo9 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtRemuneracion_maximo8 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_minimo8 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_maximo5 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_minimo5 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_maximo4 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_minimo4 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_maximo3 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_minimo3 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_maximo2 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_minimo2 = New System.Windows.Forms.TextBox()
        Me.txtRemuneracion_maximo1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtRemuneracion_minimo1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(97, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 25)
        Me.Label7.TabIndex = 10143
        Me.Label7.Text = "F931"
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Location = New System.Drawing.Point(99, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(550, 19)
        Me.Label8.TabIndex = 10144
        Me.Label8.Text = "Ingresse los valores que deben ser exportados a F931."
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.DarkGray
        Me.Panel5.Location = New System.Drawing.Point(12, 73)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(633, 1)
        Me.Panel5.TabIndex = 10145
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 526)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(661, 24)
        Me.StatusStrip1.TabIndex = 10146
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
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Controls.Add(Me.cmdGrabar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 478)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(661, 48)
        Me.Panel1.TabIndex = 10147
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(549, 11)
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
        Me.cmdGrabar.Location = New System.Drawing.Point(443, 11)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(100, 28)
        Me.cmdGrabar.TabIndex = 0
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(19, 446)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(550, 19)
        Me.Label2.TabIndex = 10150
        Me.Label2.Text = "IMPORTANTE: Antes de indicar un valor para los datos consulte el manual de SICOSS" &
    "."
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = My.Resources.Resources.Window_35
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Location = New System.Drawing.Point(12, 12)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(68, 54)
        Me.Panel4.TabIndex = 10142
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 88)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(637, 355)
        Me.TabControl1.TabIndex = 10182
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.txtRemuneracion_maximo9)
        Me.TabPage2.Controls.Add(Me.txtRemuneracion_minimo9)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.txtRemuneracion_maximo8)
        Me.TabPage2.Controls.Add(Me.txtRemuneracion_minimo8)
        Me.TabPage2.Controls.Add(Me.txtRemuneracion_maximo5)
        Me.TabPage2.Controls.Add(Me.txtRemuneracion_minimo5)
        Me.TabPage2.Controls.Add(Me.txtRemuneracion_maximo4)
        Me.TabPage2.Controls.Add(Me.txtRemuneracion_minimo4)
        Me.TabPage2.Controls.Add(Me.txtRemuneracion_maximo3)
        Me.TabPage2.Controls.Add(Me.txtRemuneracion_minimo3)
        Me.TabPage2.Controls.Add(Me.txtRemuneracion_maximo2)
        Me.TabPage2.Controls.Add(Me.txtRemuneracion_minimo2)
        Me.TabPage2.Controls.Add(Me.txtRemuneracion_maximo1)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.txtRemuneracion_minimo1)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(629, 329)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Topes"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(247, 13)
        Me.Label26.TabIndex = 10180
        Me.Label26.Text = "Estos parámetros son únicos para todas las CUITs."
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(12, 304)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(431, 13)
        Me.Label25.TabIndex = 10179
        Me.Label25.Text = "Si una remuneración no está acotado por un minimo y/o máximo deje el campo en bla" &
    "nco."
        '
        'txtRemuneracion_maximo9
        '
        Me.txtRemuneracion_maximo9.Location = New System.Drawing.Point(519, 247)
        Me.txtRemuneracion_maximo9.Name = "txtRemuneracion_maximo9"
        Me.txtRemuneracion_maximo9.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_maximo9.TabIndex = 17
        Me.txtRemuneracion_maximo9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_minimo9
        '
        Me.txtRemuneracion_minimo9.Location = New System.Drawing.Point(409, 247)
        Me.txtRemuneracion_minimo9.Name = "txtRemuneracion_minimo9"
        Me.txtRemuneracion_minimo9.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_minimo9.TabIndex = 16
        Me.txtRemuneracion_minimo9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(12, 247)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(391, 20)
        Me.Label23.TabIndex = 10177
        Me.Label23.Text = "REMUNERACION 9"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRemuneracion_maximo8
        '
        Me.txtRemuneracion_maximo8.Location = New System.Drawing.Point(519, 221)
        Me.txtRemuneracion_maximo8.Name = "txtRemuneracion_maximo8"
        Me.txtRemuneracion_maximo8.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_maximo8.TabIndex = 15
        Me.txtRemuneracion_maximo8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_minimo8
        '
        Me.txtRemuneracion_minimo8.Location = New System.Drawing.Point(409, 221)
        Me.txtRemuneracion_minimo8.Name = "txtRemuneracion_minimo8"
        Me.txtRemuneracion_minimo8.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_minimo8.TabIndex = 14
        Me.txtRemuneracion_minimo8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_maximo5
        '
        Me.txtRemuneracion_maximo5.Location = New System.Drawing.Point(519, 195)
        Me.txtRemuneracion_maximo5.Name = "txtRemuneracion_maximo5"
        Me.txtRemuneracion_maximo5.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_maximo5.TabIndex = 9
        Me.txtRemuneracion_maximo5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_minimo5
        '
        Me.txtRemuneracion_minimo5.Location = New System.Drawing.Point(409, 195)
        Me.txtRemuneracion_minimo5.Name = "txtRemuneracion_minimo5"
        Me.txtRemuneracion_minimo5.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_minimo5.TabIndex = 8
        Me.txtRemuneracion_minimo5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_maximo4
        '
        Me.txtRemuneracion_maximo4.Location = New System.Drawing.Point(519, 169)
        Me.txtRemuneracion_maximo4.Name = "txtRemuneracion_maximo4"
        Me.txtRemuneracion_maximo4.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_maximo4.TabIndex = 7
        Me.txtRemuneracion_maximo4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_minimo4
        '
        Me.txtRemuneracion_minimo4.Location = New System.Drawing.Point(409, 169)
        Me.txtRemuneracion_minimo4.Name = "txtRemuneracion_minimo4"
        Me.txtRemuneracion_minimo4.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_minimo4.TabIndex = 6
        Me.txtRemuneracion_minimo4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_maximo3
        '
        Me.txtRemuneracion_maximo3.Location = New System.Drawing.Point(519, 143)
        Me.txtRemuneracion_maximo3.Name = "txtRemuneracion_maximo3"
        Me.txtRemuneracion_maximo3.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_maximo3.TabIndex = 5
        Me.txtRemuneracion_maximo3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_minimo3
        '
        Me.txtRemuneracion_minimo3.Location = New System.Drawing.Point(409, 143)
        Me.txtRemuneracion_minimo3.Name = "txtRemuneracion_minimo3"
        Me.txtRemuneracion_minimo3.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_minimo3.TabIndex = 4
        Me.txtRemuneracion_minimo3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_maximo2
        '
        Me.txtRemuneracion_maximo2.Location = New System.Drawing.Point(519, 117)
        Me.txtRemuneracion_maximo2.Name = "txtRemuneracion_maximo2"
        Me.txtRemuneracion_maximo2.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_maximo2.TabIndex = 3
        Me.txtRemuneracion_maximo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_minimo2
        '
        Me.txtRemuneracion_minimo2.Location = New System.Drawing.Point(409, 117)
        Me.txtRemuneracion_minimo2.Name = "txtRemuneracion_minimo2"
        Me.txtRemuneracion_minimo2.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_minimo2.TabIndex = 2
        Me.txtRemuneracion_minimo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRemuneracion_maximo1
        '
        Me.txtRemuneracion_maximo1.Location = New System.Drawing.Point(519, 91)
        Me.txtRemuneracion_maximo1.Name = "txtRemuneracion_maximo1"
        Me.txtRemuneracion_maximo1.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_maximo1.TabIndex = 1
        Me.txtRemuneracion_maximo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(519, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 20)
        Me.Label14.TabIndex = 10152
        Me.Label14.Text = "MAXIMO"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(409, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 20)
        Me.Label13.TabIndex = 10151
        Me.Label13.Text = "MINIMO"
        '
        'txtRemuneracion_minimo1
        '
        Me.txtRemuneracion_minimo1.Location = New System.Drawing.Point(409, 91)
        Me.txtRemuneracion_minimo1.Name = "txtRemuneracion_minimo1"
        Me.txtRemuneracion_minimo1.Size = New System.Drawing.Size(104, 20)
        Me.txtRemuneracion_minimo1.TabIndex = 0
        Me.txtRemuneracion_minimo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(12, 91)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(391, 20)
        Me.Label12.TabIndex = 10150
        Me.Label12.Text = "REMUNERACION 1"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(12, 195)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(391, 20)
        Me.Label19.TabIndex = 10171
        Me.Label19.Text = "REMUNERACION 5"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(12, 221)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(391, 20)
        Me.Label22.TabIndex = 10174
        Me.Label22.Text = "REMUNERACION 8"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(12, 143)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(391, 20)
        Me.Label16.TabIndex = 10169
        Me.Label16.Text = "REMUNERACION 3"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(12, 117)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(391, 20)
        Me.Label15.TabIndex = 10168
        Me.Label15.Text = "REMUNERACION 2"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(12, 169)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(391, 20)
        Me.Label17.TabIndex = 10170
        Me.Label17.Text = "REMUNERACION 4"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(12, 52)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(391, 20)
        Me.Label24.TabIndex = 10178
        Me.Label24.Text = "TOPES"
        '
        'frmSJ_Archivos_parametros_F931
        '
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(661, 550)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Panel4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSJ_Archivos_parametros_F931"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "F931"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents cmdGrabar As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents txtRemuneracion_maximo8 As TextBox
    Friend WithEvents txtRemuneracion_minimo8 As TextBox
    Friend WithEvents txtRemuneracion_maximo5 As TextBox
    Friend WithEvents txtRemuneracion_minimo5 As TextBox
    Friend WithEvents txtRemuneracion_maximo4 As TextBox
    Friend WithEvents txtRemuneracion_minimo4 As TextBox
    Friend WithEvents txtRemuneracion_maximo3 As TextBox
    Friend WithEvents txtRemuneracion_minimo3 As TextBox
    Friend WithEvents txtRemuneracion_maximo2 As TextBox
    Friend WithEvents txtRemuneracion_minimo2 As TextBox
    Friend WithEvents txtRemuneracion_maximo1 As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents txtRemuneracion_minimo1 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents txtRemuneracion_maximo9 As TextBox
    Friend WithEvents txtRemuneracion_minimo9 As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label26 As Label

End Class
