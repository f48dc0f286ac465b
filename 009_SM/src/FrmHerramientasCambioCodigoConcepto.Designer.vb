<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmHerramientasCambioCodigoConcepto
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim ListViewItem155 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "CONCEPTOS"}, -1)
        Dim ListViewItem156 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "CONCEPTOS_CONVENIOS"}, -1)
        Dim ListViewItem157 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "CONCEPTOS_TIPOS_LIQUIDACION"}, -1)
        Dim ListViewItem158 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD"}, -1)
        Dim ListViewItem159 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_FIJOS_IMPORTE"}, -1)
        Dim ListViewItem160 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_FIJOS_INCLUIR"}, -1)
        Dim ListViewItem161 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_FIJOS_MONTO"}, -1)
        Dim ListViewItem162 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE"}, -1)
        Dim ListViewItem163 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_FIJOS_PRECIO"}, -1)
        Dim ListViewItem164 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_FIJOS_VALIDO"}, -1)
        Dim ListViewItem165 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA"}, -1)
        Dim ListViewItem166 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO"}, -1)
        Dim ListViewItem167 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD"}, -1)
        Dim ListViewItem168 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE"}, -1)
        Dim ListViewItem169 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR"}, -1)
        Dim ListViewItem170 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_MENSUALES_MONTO"}, -1)
        Dim ListViewItem171 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE"}, -1)
        Dim ListViewItem172 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_MENSUALES_PRECIO"}, -1)
        Dim ListViewItem173 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LEGAJOS_CONCEPTOS_MENSUALES_VALIDO"}, -1)
        Dim ListViewItem174 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_CONCEPTOS_PRECIO"}, -1)
        Dim ListViewItem175 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_CONCEPTOS_PORCENTAJE"}, -1)
        Dim ListViewItem176 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_CONCEPTOS_MONTO"}, -1)
        Dim ListViewItem177 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_CONCEPTOS_INCLUIR"}, -1)
        Dim ListViewItem178 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_CONCEPTOS_IMPORTE"}, -1)
        Dim ListViewItem179 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_CONCEPTOS_CANTIDAD"}, -1)
        Dim ListViewItem180 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_CONCEPTOS_ACTIVO"}, -1)
        Dim ListViewItem181 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_CONCEPTOS_VALIDO"}, -1)
        Dim ListViewItem182 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO"}, -1)
        Dim ListViewItem183 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD"}, -1)
        Dim ListViewItem184 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE"}, -1)
        Dim ListViewItem185 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR"}, -1)
        Dim ListViewItem186 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO"}, -1)
        Dim ListViewItem187 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE"}, -1)
        Dim ListViewItem188 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO"}, -1)
        Dim ListViewItem189 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO"}, -1)
        Dim ListViewItem190 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "LIQUIDACIONES_RECIBOS_CONCEPTOS"}, -1)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarCodigoOriginal = New System.Windows.Forms.Button()
        Me.txtDescripcion_original = New System.Windows.Forms.Label()
        Me.txtCodigo_original = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lv = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarCodigoDestino = New System.Windows.Forms.Button()
        Me.txtDescripcion_destino = New System.Windows.Forms.Label()
        Me.txtCodigo_nuevo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.cmdIniciar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SwDataSet1 = New SM.SWDataSet()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.SwDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdBuscarCodigoOriginal)
        Me.GroupBox1.Controls.Add(Me.txtDescripcion_original)
        Me.GroupBox1.Controls.Add(Me.txtCodigo_original)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(756, 53)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Código que quiere cambiar"
        '
        'cmdBuscarCodigoOriginal
        '
        Me.cmdBuscarCodigoOriginal.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCodigoOriginal.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarCodigoOriginal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCodigoOriginal.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCodigoOriginal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCodigoOriginal.ImageKey = "CP 09.ico"
        Me.cmdBuscarCodigoOriginal.Location = New System.Drawing.Point(185, 22)
        Me.cmdBuscarCodigoOriginal.Name = "cmdBuscarCodigoOriginal"
        Me.cmdBuscarCodigoOriginal.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCodigoOriginal.TabIndex = 7
        Me.cmdBuscarCodigoOriginal.TabStop = False
        Me.cmdBuscarCodigoOriginal.UseVisualStyleBackColor = False
        '
        'txtDescripcion_original
        '
        Me.txtDescripcion_original.Location = New System.Drawing.Point(213, 22)
        Me.txtDescripcion_original.Name = "txtDescripcion_original"
        Me.txtDescripcion_original.Size = New System.Drawing.Size(537, 20)
        Me.txtDescripcion_original.TabIndex = 2
        Me.txtDescripcion_original.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCodigo_original
        '
        Me.txtCodigo_original.Location = New System.Drawing.Point(79, 20)
        Me.txtCodigo_original.Name = "txtCodigo_original"
        Me.txtCodigo_original.Size = New System.Drawing.Size(100, 20)
        Me.txtCodigo_original.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CODIGO"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.lv)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 159)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(756, 390)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tablas para actualizar"
        '
        'lv
        '
        Me.lv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lv.CheckBoxes = True
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lv.FullRowSelect = True
        Me.lv.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lv.HideSelection = False
        ListViewItem155.StateImageIndex = 0
        ListViewItem156.StateImageIndex = 0
        ListViewItem157.StateImageIndex = 0
        ListViewItem158.StateImageIndex = 0
        ListViewItem159.StateImageIndex = 0
        ListViewItem160.StateImageIndex = 0
        ListViewItem161.StateImageIndex = 0
        ListViewItem162.StateImageIndex = 0
        ListViewItem163.StateImageIndex = 0
        ListViewItem164.StateImageIndex = 0
        ListViewItem165.StateImageIndex = 0
        ListViewItem166.StateImageIndex = 0
        ListViewItem167.StateImageIndex = 0
        ListViewItem168.StateImageIndex = 0
        ListViewItem169.StateImageIndex = 0
        ListViewItem170.StateImageIndex = 0
        ListViewItem171.StateImageIndex = 0
        ListViewItem172.StateImageIndex = 0
        ListViewItem173.StateImageIndex = 0
        ListViewItem174.StateImageIndex = 0
        ListViewItem175.StateImageIndex = 0
        ListViewItem176.StateImageIndex = 0
        ListViewItem177.StateImageIndex = 0
        ListViewItem178.StateImageIndex = 0
        ListViewItem179.StateImageIndex = 0
        ListViewItem180.StateImageIndex = 0
        ListViewItem181.StateImageIndex = 0
        ListViewItem182.StateImageIndex = 0
        ListViewItem183.StateImageIndex = 0
        ListViewItem184.StateImageIndex = 0
        ListViewItem185.StateImageIndex = 0
        ListViewItem186.StateImageIndex = 0
        ListViewItem187.StateImageIndex = 0
        ListViewItem188.StateImageIndex = 0
        ListViewItem189.StateImageIndex = 0
        ListViewItem190.StateImageIndex = 0
        Me.lv.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem155, ListViewItem156, ListViewItem157, ListViewItem158, ListViewItem159, ListViewItem160, ListViewItem161, ListViewItem162, ListViewItem163, ListViewItem164, ListViewItem165, ListViewItem166, ListViewItem167, ListViewItem168, ListViewItem169, ListViewItem170, ListViewItem171, ListViewItem172, ListViewItem173, ListViewItem174, ListViewItem175, ListViewItem176, ListViewItem177, ListViewItem178, ListViewItem179, ListViewItem180, ListViewItem181, ListViewItem182, ListViewItem183, ListViewItem184, ListViewItem185, ListViewItem186, ListViewItem187, ListViewItem188, ListViewItem189, ListViewItem190})
        Me.lv.Location = New System.Drawing.Point(5, 19)
        Me.lv.MultiSelect = False
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(750, 358)
        Me.lv.TabIndex = 0
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 25
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "TABLA"
        Me.ColumnHeader2.Width = 700
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdBuscarCodigoDestino)
        Me.GroupBox3.Controls.Add(Me.txtDescripcion_destino)
        Me.GroupBox3.Controls.Add(Me.txtCodigo_nuevo)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 100)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(756, 53)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cual es el nuevo número de legajo?"
        '
        'cmdBuscarCodigoDestino
        '
        Me.cmdBuscarCodigoDestino.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarCodigoDestino.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarCodigoDestino.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCodigoDestino.FlatAppearance.BorderSize = 0
        Me.cmdBuscarCodigoDestino.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarCodigoDestino.ImageKey = "CP 09.ico"
        Me.cmdBuscarCodigoDestino.Location = New System.Drawing.Point(228, 23)
        Me.cmdBuscarCodigoDestino.Name = "cmdBuscarCodigoDestino"
        Me.cmdBuscarCodigoDestino.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarCodigoDestino.TabIndex = 8
        Me.cmdBuscarCodigoDestino.TabStop = False
        Me.cmdBuscarCodigoDestino.UseVisualStyleBackColor = False
        '
        'txtDescripcion_destino
        '
        Me.txtDescripcion_destino.Location = New System.Drawing.Point(266, 21)
        Me.txtDescripcion_destino.Name = "txtDescripcion_destino"
        Me.txtDescripcion_destino.Size = New System.Drawing.Size(472, 20)
        Me.txtDescripcion_destino.TabIndex = 3
        Me.txtDescripcion_destino.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCodigo_nuevo
        '
        Me.txtCodigo_nuevo.Location = New System.Drawing.Point(122, 20)
        Me.txtCodigo_nuevo.Name = "txtCodigo_nuevo"
        Me.txtCodigo_nuevo.Size = New System.Drawing.Size(100, 20)
        Me.txtCodigo_nuevo.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "NUEVO DESTINO"
        '
        'cmdSalir
        '
        Me.cmdSalir.Location = New System.Drawing.Point(791, 80)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(113, 28)
        Me.cmdSalir.TabIndex = 10
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'cmdIniciar
        '
        Me.cmdIniciar.ForeColor = System.Drawing.Color.Maroon
        Me.cmdIniciar.Location = New System.Drawing.Point(791, 13)
        Me.cmdIniciar.Name = "cmdIniciar"
        Me.cmdIniciar.Size = New System.Drawing.Size(113, 61)
        Me.cmdIniciar.TabIndex = 11
        Me.cmdIniciar.Text = "&Click aquí para iniciar el cambio de número de legajo"
        Me.cmdIniciar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(18, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(731, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "En este módulo puede cambiar el código de un concepto a otro que ya existe. Elija " &
    "un código de destino existente o cree uno antes de cambiar el código."
        '
        'SwDataSet1
        '
        Me.SwDataSet1.DataSetName = "SWDataSet"
        Me.SwDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'frmHerramientasCambioCodigoConcepto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(925, 561)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdIniciar)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmHerramientasCambioCodigoConcepto"
        Me.Text = "Herramienta para cambiar códigos de concepto"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.SwDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescripcion_original As System.Windows.Forms.Label
    Friend WithEvents txtCodigo_original As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarCodigoOriginal As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodigo_nuevo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents txtDescripcion_destino As System.Windows.Forms.Label
    Friend WithEvents cmdIniciar As System.Windows.Forms.Button
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SwDataSet1 As SM.SWDataSet
    Friend WithEvents cmdBuscarCodigoDestino As System.Windows.Forms.Button
End Class
