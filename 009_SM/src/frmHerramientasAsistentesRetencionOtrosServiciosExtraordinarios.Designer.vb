<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHerramientasAsistentesRetencionOtrosServiciosExtraordinarios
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
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtSueldo_minimo_vital_movil = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodigo_hs_sim = New System.Windows.Forms.TextBox()
        Me.txtCodigo_hs_50 = New System.Windows.Forms.TextBox()
        Me.txtCodigo_hs_100 = New System.Windows.Forms.TextBox()
        Me.txtCodigo_tareas_riesgosas = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtCodigo_sac_serv_ex = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtCodigo_subrogancia = New System.Windows.Forms.TextBox()
        Me.txtCodigo_subrogancia_no_rem = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(687, 10)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(99, 28)
        Me.cmdCancelar.TabIndex = 70
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabar.Location = New System.Drawing.Point(582, 10)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(99, 28)
        Me.cmdGrabar.TabIndex = 69
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Controls.Add(Me.cmdGrabar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 145)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(797, 51)
        Me.Panel1.TabIndex = 1000
        '
        'txtSueldo_minimo_vital_movil
        '
        Me.txtSueldo_minimo_vital_movil.BackColor = System.Drawing.SystemColors.Control
        Me.txtSueldo_minimo_vital_movil.Location = New System.Drawing.Point(682, 75)
        Me.txtSueldo_minimo_vital_movil.Name = "txtSueldo_minimo_vital_movil"
        Me.txtSueldo_minimo_vital_movil.Size = New System.Drawing.Size(97, 20)
        Me.txtSueldo_minimo_vital_movil.TabIndex = 165
        Me.txtSueldo_minimo_vital_movil.TabStop = False
        Me.txtSueldo_minimo_vital_movil.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(541, 78)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(131, 13)
        Me.Label15.TabIndex = 1014
        Me.Label15.Text = "IMPORTE SUELDO MVM"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(5, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(444, 13)
        Me.Label3.TabIndex = 1016
        Me.Label3.Text = "Conceptos de servicios extraordinarios o eventuales no incluidos en la remuneraci" &
    "ón habitual"
        '
        'txtCodigo_hs_sim
        '
        Me.txtCodigo_hs_sim.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo_hs_sim.Location = New System.Drawing.Point(141, 46)
        Me.txtCodigo_hs_sim.Name = "txtCodigo_hs_sim"
        Me.txtCodigo_hs_sim.Size = New System.Drawing.Size(97, 20)
        Me.txtCodigo_hs_sim.TabIndex = 100
        Me.txtCodigo_hs_sim.TabStop = False
        '
        'txtCodigo_hs_50
        '
        Me.txtCodigo_hs_50.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo_hs_50.Location = New System.Drawing.Point(141, 72)
        Me.txtCodigo_hs_50.Name = "txtCodigo_hs_50"
        Me.txtCodigo_hs_50.Size = New System.Drawing.Size(97, 20)
        Me.txtCodigo_hs_50.TabIndex = 110
        Me.txtCodigo_hs_50.TabStop = False
        '
        'txtCodigo_hs_100
        '
        Me.txtCodigo_hs_100.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo_hs_100.Location = New System.Drawing.Point(141, 101)
        Me.txtCodigo_hs_100.Name = "txtCodigo_hs_100"
        Me.txtCodigo_hs_100.Size = New System.Drawing.Size(97, 20)
        Me.txtCodigo_hs_100.TabIndex = 120
        Me.txtCodigo_hs_100.TabStop = False
        '
        'txtCodigo_tareas_riesgosas
        '
        Me.txtCodigo_tareas_riesgosas.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo_tareas_riesgosas.Location = New System.Drawing.Point(398, 46)
        Me.txtCodigo_tareas_riesgosas.Name = "txtCodigo_tareas_riesgosas"
        Me.txtCodigo_tareas_riesgosas.Size = New System.Drawing.Size(97, 20)
        Me.txtCodigo_tareas_riesgosas.TabIndex = 130
        Me.txtCodigo_tareas_riesgosas.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(5, 49)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(126, 13)
        Me.Label17.TabIndex = 1025
        Me.Label17.Text = "COD. HS EXTRAS SIMP"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 75)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 13)
        Me.Label18.TabIndex = 1026
        Me.Label18.Text = "COD. HS EXTRAS 50"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 101)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(118, 13)
        Me.Label19.TabIndex = 1027
        Me.Label19.Text = "COD. HS EXTRAS 100"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(262, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(130, 13)
        Me.Label20.TabIndex = 1028
        Me.Label20.Text = "COD. TAREA RIESGOSA"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(262, 75)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(128, 13)
        Me.Label21.TabIndex = 1040
        Me.Label21.Text = "COD. SAC S/SERV.EXT."
        '
        'txtCodigo_sac_serv_ex
        '
        Me.txtCodigo_sac_serv_ex.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo_sac_serv_ex.Location = New System.Drawing.Point(398, 72)
        Me.txtCodigo_sac_serv_ex.Name = "txtCodigo_sac_serv_ex"
        Me.txtCodigo_sac_serv_ex.Size = New System.Drawing.Size(97, 20)
        Me.txtCodigo_sac_serv_ex.TabIndex = 140
        Me.txtCodigo_sac_serv_ex.TabStop = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(262, 104)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(114, 13)
        Me.Label28.TabIndex = 1045
        Me.Label28.Text = "COD. SUBROGANCIA"
        '
        'txtCodigo_subrogancia
        '
        Me.txtCodigo_subrogancia.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo_subrogancia.Location = New System.Drawing.Point(398, 101)
        Me.txtCodigo_subrogancia.Name = "txtCodigo_subrogancia"
        Me.txtCodigo_subrogancia.Size = New System.Drawing.Size(97, 20)
        Me.txtCodigo_subrogancia.TabIndex = 150
        Me.txtCodigo_subrogancia.TabStop = False
        '
        'txtCodigo_subrogancia_no_rem
        '
        Me.txtCodigo_subrogancia_no_rem.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo_subrogancia_no_rem.Location = New System.Drawing.Point(682, 46)
        Me.txtCodigo_subrogancia_no_rem.Name = "txtCodigo_subrogancia_no_rem"
        Me.txtCodigo_subrogancia_no_rem.Size = New System.Drawing.Size(97, 20)
        Me.txtCodigo_subrogancia_no_rem.TabIndex = 160
        Me.txtCodigo_subrogancia_no_rem.TabStop = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(541, 49)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(112, 13)
        Me.Label29.TabIndex = 1047
        Me.Label29.Text = "COD. SUBR NO REM"
        '
        'frmHerramientasAsistentesRetencionOtrosServiciosExtraordinarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(797, 196)
        Me.Controls.Add(Me.txtCodigo_subrogancia_no_rem)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.txtCodigo_subrogancia)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtCodigo_sac_serv_ex)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtCodigo_tareas_riesgosas)
        Me.Controls.Add(Me.txtCodigo_hs_100)
        Me.Controls.Add(Me.txtCodigo_hs_50)
        Me.Controls.Add(Me.txtCodigo_hs_sim)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSueldo_minimo_vital_movil)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Panel1)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHerramientasAsistentesRetencionOtrosServiciosExtraordinarios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Asistente retención por embargos judiciales no alimentos"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtSueldo_minimo_vital_movil As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtCodigo_hs_sim As TextBox
    Friend WithEvents txtCodigo_hs_50 As TextBox
    Friend WithEvents txtCodigo_hs_100 As TextBox
    Friend WithEvents txtCodigo_tareas_riesgosas As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents txtCodigo_sac_serv_ex As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents txtCodigo_subrogancia As TextBox
    Friend WithEvents txtCodigo_subrogancia_no_rem As TextBox
    Friend WithEvents Label29 As Label
End Class
