<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHerramientasCambioLegajo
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
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CATEGORIAS"}, -1)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD"}, -1)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_FIJOS_IMPORTE"}, -1)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_FIJOS_INCLUIR"}, -1)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_FIJOS_MONTO"}, -1)
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE"}, -1)
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_FIJOS_PRECIO"}, -1)
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_FIJOS_VALIDO"}, -1)
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA"}, -1)
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO"}, -1)
        Dim ListViewItem11 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD"}, -1)
        Dim ListViewItem12 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE"}, -1)
        Dim ListViewItem13 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR"}, -1)
        Dim ListViewItem14 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_MENSUALES_MONTO"}, -1)
        Dim ListViewItem15 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE"}, -1)
        Dim ListViewItem16 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_MENSUALES_PRECIO"}, -1)
        Dim ListViewItem17 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_MENSUALES_VALIDO"}, -1)
        Dim ListViewItem18 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONTRATOS"}, -1)
        Dim ListViewItem19 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_DESCUENTOS"}, -1)
        Dim ListViewItem20 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_DIAS_FERIADOS"}, -1)
        Dim ListViewItem21 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_DIAS_TRABAJADOS"}, -1)
        Dim ListViewItem22 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_EGRESOS"}, -1)
        Dim ListViewItem23 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_EVENTOS"}, -1)
        Dim ListViewItem24 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_F572_DEDUCCIONES_CUOTAS_MEDICAS"}, -1)
        Dim ListViewItem25 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_F572_DEDUCCIONES_DOMESTICAS"}, -1)
        Dim ListViewItem26 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_F572_DEDUCCIONES_DONACIONES"}, -1)
        Dim ListViewItem27 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_F572_DEDUCCIONES_FAMILIA"}, -1)
        Dim ListViewItem28 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_F572_DEDUCCIONES_GASTOS_MEDICOS"}, -1)
        Dim ListViewItem29 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_F572_DEDUCCIONES_GENERALES"}, -1)
        Dim ListViewItem30 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_F572_DEDUCCIONES_HIPOTECARIO"}, -1)
        Dim ListViewItem31 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_F572_DEDUCCIONES_IMPUESTO_DH"}, -1)
        Dim ListViewItem32 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_F572_DEDUCCIONES_SEGURO_VIDA"}, -1)
        Dim ListViewItem33 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_F572_DEDUCCIONES_SEPELIO"}, -1)
        Dim ListViewItem34 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_F572_OTROS_EMPLEADORES"}, -1)
        Dim ListViewItem35 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_FALTAS"}, -1)
        Dim ListViewItem36 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_FAMILIARES"}, -1)
        Dim ListViewItem37 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO"}, -1)
        Dim ListViewItem38 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES"}, -1)
        Dim ListViewItem39 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_GRUPOS"}, -1)
        Dim ListViewItem40 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_HORAS_TRABAJADAS"}, -1)
        Dim ListViewItem41 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_INGRESOS"}, -1)
        Dim ListViewItem42 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_LICENCIAS"}, -1)
        Dim ListViewItem43 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_PRESTAMOS_MACRO"}, -1)
        Dim ListViewItem44 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_SITUACION_SICOSS"}, -1)
        Dim ListViewItem45 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS"}, -1)
        Dim ListViewItem46 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_VACACIONES"}, -1)
        Dim ListViewItem47 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_CR_MACRO2"}, -1)
        Dim ListViewItem48 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO"}, -1)
        Dim ListViewItem49 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD"}, -1)
        Dim ListViewItem50 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE"}, -1)
        Dim ListViewItem51 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR"}, -1)
        Dim ListViewItem52 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO"}, -1)
        Dim ListViewItem53 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE"}, -1)
        Dim ListViewItem54 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO"}, -1)
        Dim ListViewItem55 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO"}, -1)
        Dim ListViewItem56 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_PAGOS2"}, -1)
        Dim ListViewItem57 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_RECIBOS"}, -1)
        Dim ListViewItem58 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_RECIBOS_CONCEPTOS"}, -1)
        Dim ListViewItem59 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_RECIBOS_FAMILIARES"}, -1)
        Dim ListViewItem60 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_RECIBOS_GANANCIAS"}, -1)
        Dim ListViewItem61 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "PLANILLAS_PRESTAMOS_MACRO"}, -1)
        Dim ListViewItem62 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "F1357"}, -1)
        Dim ListViewItem63 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "F572_MENSUAL"}, -1)
        Dim ListViewItem64 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "F649"}, -1)
        Dim ListViewItem65 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "F649_01B"}, -1)
        Dim ListViewItem66 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "F649_11"}, -1)
        Dim ListViewItem67 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "F649_12"}, -1)
        Dim ListViewItem68 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "F649_13"}, -1)
        Dim ListViewItem69 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "F649_14"}, -1)
        Dim ListViewItem70 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "F649_15"}, -1)
        Dim ListViewItem71 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "TABLA_RELOJ_FICHADAS"}, -1)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLegajo_original = New System.Windows.Forms.TextBox()
        Me.cmdBuscarLegajo = New System.Windows.Forms.Button()
        Me.txtNombre_original = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLegajo_nuevo = New System.Windows.Forms.TextBox()
        Me.txtNombre_nuevo = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lv = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdIniciar = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtNombre_original)
        Me.GroupBox1.Controls.Add(Me.cmdBuscarLegajo)
        Me.GroupBox1.Controls.Add(Me.txtLegajo_original)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(760, 50)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "Qué legajo desea renumerar"
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Legajo"
        '
        'txtLegajo_original
        '
        Me.txtLegajo_original.Location = New System.Drawing.Point(90, 19)
        Me.txtLegajo_original.Name = "txtLegajo_original"
        Me.txtLegajo_original.Size = New System.Drawing.Size(100, 20)
        Me.txtLegajo_original.TabIndex = 0
        Me.txtLegajo_original.MaxLength = 12
        '
        'cmdBuscarLegajo
        '
        Me.cmdBuscarLegajo.Location = New System.Drawing.Point(196, 17)
        Me.cmdBuscarLegajo.Name = "cmdBuscarLegajo"
        Me.cmdBuscarLegajo.Size = New System.Drawing.Size(24, 24)
        Me.cmdBuscarLegajo.TabIndex = 1
        Me.cmdBuscarLegajo.BackgroundImage = Global.SM.My.Resources.Resources.Buscar
        Me.cmdBuscarLegajo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarLegajo.TabStop = False
        Me.cmdBuscarLegajo.UseVisualStyleBackColor = True
        '
        'txtNombre_original
        '
        Me.txtNombre_original.Location = New System.Drawing.Point(230, 22)
        Me.txtNombre_original.Name = "txtNombre_original"
        Me.txtNombre_original.Size = New System.Drawing.Size(520, 13)
        Me.txtNombre_original.TabIndex = 2
        Me.txtNombre_original.AutoSize = True
        Me.txtNombre_original.Text = ""
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtNombre_nuevo)
        Me.GroupBox3.Controls.Add(Me.txtLegajo_nuevo)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 68)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(760, 50)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.Text = "Cuál es el nuevo número de legajo?"
        Me.GroupBox3.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Legajo"
        '
        'txtLegajo_nuevo
        '
        Me.txtLegajo_nuevo.Location = New System.Drawing.Point(90, 19)
        Me.txtLegajo_nuevo.Name = "txtLegajo_nuevo"
        Me.txtLegajo_nuevo.Size = New System.Drawing.Size(100, 20)
        Me.txtLegajo_nuevo.TabIndex = 0
        Me.txtLegajo_nuevo.MaxLength = 12
        '
        'txtNombre_nuevo
        '
        Me.txtNombre_nuevo.Location = New System.Drawing.Point(230, 22)
        Me.txtNombre_nuevo.Name = "txtNombre_nuevo"
        Me.txtNombre_nuevo.Size = New System.Drawing.Size(520, 13)
        Me.txtNombre_nuevo.TabIndex = 1
        Me.txtNombre_nuevo.AutoSize = True
        Me.txtNombre_nuevo.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lv)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 124)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(760, 420)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Text = "Tablas para actualizar"
        Me.GroupBox2.TabStop = False
        '
        'lv
        '
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lv.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8, ListViewItem9, ListViewItem10, ListViewItem11, ListViewItem12, ListViewItem13, ListViewItem14, ListViewItem15, ListViewItem16, ListViewItem17, ListViewItem18, ListViewItem19, ListViewItem20, ListViewItem21, ListViewItem22, ListViewItem23, ListViewItem24, ListViewItem25, ListViewItem26, ListViewItem27, ListViewItem28, ListViewItem29, ListViewItem30, ListViewItem31, ListViewItem32, ListViewItem33, ListViewItem34, ListViewItem35, ListViewItem36, ListViewItem37, ListViewItem38, ListViewItem39, ListViewItem40, ListViewItem41, ListViewItem42, ListViewItem43, ListViewItem44, ListViewItem45, ListViewItem46, ListViewItem47, ListViewItem48, ListViewItem49, ListViewItem50, ListViewItem51, ListViewItem52, ListViewItem53, ListViewItem54, ListViewItem55, ListViewItem56, ListViewItem57, ListViewItem58, ListViewItem59, ListViewItem60, ListViewItem61, ListViewItem62, ListViewItem63, ListViewItem64, ListViewItem65, ListViewItem66, ListViewItem67, ListViewItem68, ListViewItem69, ListViewItem70, ListViewItem71})
        Me.lv.Location = New System.Drawing.Point(6, 19)
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(748, 395)
        Me.lv.TabIndex = 0
        Me.lv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lv.CheckBoxes = True
        Me.lv.FullRowSelect = True
        Me.lv.HideSelection = False
        Me.lv.MultiSelect = False
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 25
        Me.ColumnHeader1.Text = ""
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Width = 600
        Me.ColumnHeader2.Text = "TABLA"
        '
        'cmdIniciar
        '
        Me.cmdIniciar.Location = New System.Drawing.Point(782, 20)
        Me.cmdIniciar.Name = "cmdIniciar"
        Me.cmdIniciar.Size = New System.Drawing.Size(190, 40)
        Me.cmdIniciar.TabIndex = 3
        Me.cmdIniciar.Text = "&Click aquí para iniciar el cambio de número de legajo"
        Me.cmdIniciar.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(782, 68)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(190, 34)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "&Salir"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frmHerramientasCambioLegajo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 556)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.cmdIniciar)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.MinimizeBox = False
        Me.Name = "frmHerramientasCambioLegajo"
        Me.Text = "Herramienta para cambiar números de legajo"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLegajo_original As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuscarLegajo As System.Windows.Forms.Button
    Friend WithEvents txtNombre_original As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLegajo_nuevo As System.Windows.Forms.TextBox
    Friend WithEvents txtNombre_nuevo As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdIniciar As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
