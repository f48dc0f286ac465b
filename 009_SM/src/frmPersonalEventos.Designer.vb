<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPersonalEventos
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtLegajo = New System.Windows.Forms.TextBox()
        Me.cmdBuscarLegajo = New System.Windows.Forms.Button()
        Me.txtNombre = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdEventos = New System.Windows.Forms.Button()
        Me.cmdLicencias = New System.Windows.Forms.Button()
        Me.cmdVacaciones = New System.Windows.Forms.Button()
        Me.cmdFaltas = New System.Windows.Forms.Button()
        Me.cmdHistorialCategorias = New System.Windows.Forms.Button()
        Me.cmdHistorialIngresos = New System.Windows.Forms.Button()
        Me.cmdHistorialEgresos = New System.Windows.Forms.Button()
        Me.cmdSituacionSicoss = New System.Windows.Forms.Button()
        Me.cmdTablaDeducciones = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtNombre)
        Me.GroupBox1.Controls.Add(Me.cmdBuscarLegajo)
        Me.GroupBox1.Controls.Add(Me.txtLegajo)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 50)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "Legajo"
        Me.GroupBox1.TabStop = False
        '
        'txtLegajo
        '
        Me.txtLegajo.Location = New System.Drawing.Point(9, 19)
        Me.txtLegajo.Name = "txtLegajo"
        Me.txtLegajo.Size = New System.Drawing.Size(100, 20)
        Me.txtLegajo.TabIndex = 0
        Me.txtLegajo.MaxLength = 12
        '
        'cmdBuscarLegajo
        '
        Me.cmdBuscarLegajo.Location = New System.Drawing.Point(115, 17)
        Me.cmdBuscarLegajo.Name = "cmdBuscarLegajo"
        Me.cmdBuscarLegajo.Size = New System.Drawing.Size(24, 24)
        Me.cmdBuscarLegajo.TabIndex = 1
        Me.cmdBuscarLegajo.BackgroundImage = Global.SM.My.Resources.Resources.Buscar
        Me.cmdBuscarLegajo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarLegajo.TabStop = False
        Me.cmdBuscarLegajo.UseVisualStyleBackColor = True
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(150, 22)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(400, 13)
        Me.txtNombre.TabIndex = 2
        Me.txtNombre.AutoSize = True
        Me.txtNombre.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdTablaDeducciones)
        Me.GroupBox2.Controls.Add(Me.cmdSituacionSicoss)
        Me.GroupBox2.Controls.Add(Me.cmdHistorialEgresos)
        Me.GroupBox2.Controls.Add(Me.cmdHistorialIngresos)
        Me.GroupBox2.Controls.Add(Me.cmdHistorialCategorias)
        Me.GroupBox2.Controls.Add(Me.cmdFaltas)
        Me.GroupBox2.Controls.Add(Me.cmdVacaciones)
        Me.GroupBox2.Controls.Add(Me.cmdLicencias)
        Me.GroupBox2.Controls.Add(Me.cmdEventos)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 68)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(560, 250)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.Text = "Registro de eventos"
        Me.GroupBox2.TabStop = False
        '
        'cmdEventos
        '
        Me.cmdEventos.Location = New System.Drawing.Point(9, 19)
        Me.cmdEventos.Name = "cmdEventos"
        Me.cmdEventos.Size = New System.Drawing.Size(265, 36)
        Me.cmdEventos.TabIndex = 0
        Me.cmdEventos.Text = "&Eventos"
        Me.cmdEventos.UseVisualStyleBackColor = True
        '
        'cmdLicencias
        '
        Me.cmdLicencias.Location = New System.Drawing.Point(284, 19)
        Me.cmdLicencias.Name = "cmdLicencias"
        Me.cmdLicencias.Size = New System.Drawing.Size(265, 36)
        Me.cmdLicencias.TabIndex = 1
        Me.cmdLicencias.Text = "&Licencias y suspensiones"
        Me.cmdLicencias.UseVisualStyleBackColor = True
        '
        'cmdVacaciones
        '
        Me.cmdVacaciones.Location = New System.Drawing.Point(9, 63)
        Me.cmdVacaciones.Name = "cmdVacaciones"
        Me.cmdVacaciones.Size = New System.Drawing.Size(265, 36)
        Me.cmdVacaciones.TabIndex = 2
        Me.cmdVacaciones.Text = "&Vacaciones"
        Me.cmdVacaciones.UseVisualStyleBackColor = True
        '
        'cmdFaltas
        '
        Me.cmdFaltas.Location = New System.Drawing.Point(284, 63)
        Me.cmdFaltas.Name = "cmdFaltas"
        Me.cmdFaltas.Size = New System.Drawing.Size(265, 36)
        Me.cmdFaltas.TabIndex = 3
        Me.cmdFaltas.Text = "&Faltas"
        Me.cmdFaltas.UseVisualStyleBackColor = True
        '
        'cmdHistorialCategorias
        '
        Me.cmdHistorialCategorias.Location = New System.Drawing.Point(9, 107)
        Me.cmdHistorialCategorias.Name = "cmdHistorialCategorias"
        Me.cmdHistorialCategorias.Size = New System.Drawing.Size(265, 36)
        Me.cmdHistorialCategorias.TabIndex = 4
        Me.cmdHistorialCategorias.Text = "Historial de &categorías"
        Me.cmdHistorialCategorias.UseVisualStyleBackColor = True
        '
        'cmdHistorialIngresos
        '
        Me.cmdHistorialIngresos.Location = New System.Drawing.Point(284, 107)
        Me.cmdHistorialIngresos.Name = "cmdHistorialIngresos"
        Me.cmdHistorialIngresos.Size = New System.Drawing.Size(265, 36)
        Me.cmdHistorialIngresos.TabIndex = 5
        Me.cmdHistorialIngresos.Text = "Historial de &ingresos"
        Me.cmdHistorialIngresos.UseVisualStyleBackColor = True
        '
        'cmdHistorialEgresos
        '
        Me.cmdHistorialEgresos.Location = New System.Drawing.Point(9, 151)
        Me.cmdHistorialEgresos.Name = "cmdHistorialEgresos"
        Me.cmdHistorialEgresos.Size = New System.Drawing.Size(265, 36)
        Me.cmdHistorialEgresos.TabIndex = 6
        Me.cmdHistorialEgresos.Text = "Historial de &bajas"
        Me.cmdHistorialEgresos.UseVisualStyleBackColor = True
        '
        'cmdSituacionSicoss
        '
        Me.cmdSituacionSicoss.Location = New System.Drawing.Point(284, 151)
        Me.cmdSituacionSicoss.Name = "cmdSituacionSicoss"
        Me.cmdSituacionSicoss.Size = New System.Drawing.Size(265, 36)
        Me.cmdSituacionSicoss.TabIndex = 7
        Me.cmdSituacionSicoss.Text = "&SICOSS - Situación de revista"
        Me.cmdSituacionSicoss.UseVisualStyleBackColor = True
        '
        'cmdTablaDeducciones
        '
        Me.cmdTablaDeducciones.Location = New System.Drawing.Point(9, 195)
        Me.cmdTablaDeducciones.Name = "cmdTablaDeducciones"
        Me.cmdTablaDeducciones.Size = New System.Drawing.Size(265, 36)
        Me.cmdTablaDeducciones.TabIndex = 8
        Me.cmdTablaDeducciones.Text = "&Tabla de deducciones de ganancias"
        Me.cmdTablaDeducciones.UseVisualStyleBackColor = True
        '
        'cmdSalir
        '
        Me.cmdSalir.Location = New System.Drawing.Point(473, 330)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(99, 28)
        Me.cmdSalir.TabIndex = 2
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'frmPersonalEventos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 370)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmPersonalEventos"
        Me.Text = "Registro de eventos"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLegajo As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuscarLegajo As System.Windows.Forms.Button
    Friend WithEvents txtNombre As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdEventos As System.Windows.Forms.Button
    Friend WithEvents cmdLicencias As System.Windows.Forms.Button
    Friend WithEvents cmdVacaciones As System.Windows.Forms.Button
    Friend WithEvents cmdFaltas As System.Windows.Forms.Button
    Friend WithEvents cmdHistorialCategorias As System.Windows.Forms.Button
    Friend WithEvents cmdHistorialIngresos As System.Windows.Forms.Button
    Friend WithEvents cmdHistorialEgresos As System.Windows.Forms.Button
    Friend WithEvents cmdSituacionSicoss As System.Windows.Forms.Button
    Friend WithEvents cmdTablaDeducciones As System.Windows.Forms.Button
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
End Class
