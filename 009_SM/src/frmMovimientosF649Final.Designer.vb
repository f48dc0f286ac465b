<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosF649Final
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMovimientosF649Final))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdPendientes_invertirmarcas = New System.Windows.Forms.Button()
        Me.cmdPendientes_desmarcar_todos = New System.Windows.Forms.Button()
        Me.cmdPendientes_marcartodos = New System.Windows.Forms.Button()
        Me.lvPendientes = New System.Windows.Forms.ListView()
        Me.lvcChecked = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcLegajo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcNombre = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcResultado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcGrabado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtNomina = New System.Windows.Forms.ComboBox()
        Me.cmdComenzar = New System.Windows.Forms.Button()
        Me.cmdParar = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cmdImprimirTodo = New System.Windows.Forms.Button()
        Me.cmdImprimirLegajo = New System.Windows.Forms.Button()
        Me.cmdGrabados_borrar = New System.Windows.Forms.Button()
        Me.cmdGrabados_invertirmarcas = New System.Windows.Forms.Button()
        Me.cmdGrabados_desmarcartodos = New System.Windows.Forms.Button()
        Me.cmdGrabados_marcartodos = New System.Windows.Forms.Button()
        Me.lvGrabados = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.lvFinales = New System.Windows.Forms.ListView()
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtPeriodo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(818, 38)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Location = New System.Drawing.Point(75, 12)
        Me.txtPeriodo.Mask = "0000/00"
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(62, 20)
        Me.txtPeriodo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "PERIODO"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 64)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(930, 465)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmdPendientes_invertirmarcas)
        Me.TabPage1.Controls.Add(Me.cmdPendientes_desmarcar_todos)
        Me.TabPage1.Controls.Add(Me.cmdPendientes_marcartodos)
        Me.TabPage1.Controls.Add(Me.lvPendientes)
        Me.TabPage1.Controls.Add(Me.txtNomina)
        Me.TabPage1.Controls.Add(Me.cmdComenzar)
        Me.TabPage1.Controls.Add(Me.cmdParar)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(922, 439)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Pendientes"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cmdPendientes_invertirmarcas
        '
        Me.cmdPendientes_invertirmarcas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPendientes_invertirmarcas.Location = New System.Drawing.Point(228, 405)
        Me.cmdPendientes_invertirmarcas.Name = "cmdPendientes_invertirmarcas"
        Me.cmdPendientes_invertirmarcas.Size = New System.Drawing.Size(106, 28)
        Me.cmdPendientes_invertirmarcas.TabIndex = 6
        Me.cmdPendientes_invertirmarcas.Text = "&Invertir marcados"
        Me.cmdPendientes_invertirmarcas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPendientes_invertirmarcas.UseVisualStyleBackColor = True
        '
        'cmdPendientes_desmarcar_todos
        '
        Me.cmdPendientes_desmarcar_todos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPendientes_desmarcar_todos.Location = New System.Drawing.Point(116, 405)
        Me.cmdPendientes_desmarcar_todos.Name = "cmdPendientes_desmarcar_todos"
        Me.cmdPendientes_desmarcar_todos.Size = New System.Drawing.Size(106, 28)
        Me.cmdPendientes_desmarcar_todos.TabIndex = 5
        Me.cmdPendientes_desmarcar_todos.Text = "&Desmarcar todos"
        Me.cmdPendientes_desmarcar_todos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPendientes_desmarcar_todos.UseVisualStyleBackColor = True
        '
        'cmdPendientes_marcartodos
        '
        Me.cmdPendientes_marcartodos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPendientes_marcartodos.Location = New System.Drawing.Point(4, 405)
        Me.cmdPendientes_marcartodos.Name = "cmdPendientes_marcartodos"
        Me.cmdPendientes_marcartodos.Size = New System.Drawing.Size(106, 28)
        Me.cmdPendientes_marcartodos.TabIndex = 4
        Me.cmdPendientes_marcartodos.Text = "&Marcar todos"
        Me.cmdPendientes_marcartodos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPendientes_marcartodos.UseVisualStyleBackColor = True
        '
        'lvPendientes
        '
        Me.lvPendientes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvPendientes.CheckBoxes = True
        Me.lvPendientes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvcChecked, Me.lvcLegajo, Me.lvcNombre, Me.lvcResultado, Me.lvcGrabado})
        Me.lvPendientes.FullRowSelect = True
        Me.lvPendientes.GridLines = True
        Me.lvPendientes.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvPendientes.HideSelection = False
        Me.lvPendientes.Location = New System.Drawing.Point(7, 34)
        Me.lvPendientes.Name = "lvPendientes"
        Me.lvPendientes.Size = New System.Drawing.Size(909, 365)
        Me.lvPendientes.TabIndex = 1
        Me.lvPendientes.UseCompatibleStateImageBehavior = False
        Me.lvPendientes.View = System.Windows.Forms.View.Details
        '
        'lvcChecked
        '
        Me.lvcChecked.Text = ""
        Me.lvcChecked.Width = 30
        '
        'lvcLegajo
        '
        Me.lvcLegajo.Text = "LEGAJO"
        Me.lvcLegajo.Width = 80
        '
        'lvcNombre
        '
        Me.lvcNombre.Text = "NOMBRE"
        Me.lvcNombre.Width = 300
        '
        'lvcResultado
        '
        Me.lvcResultado.Text = "RESULTADO"
        Me.lvcResultado.Width = 1000
        '
        'lvcGrabado
        '
        Me.lvcGrabado.Text = "FLAG QUE INDICA SI SE GRABO EL F.649"
        Me.lvcGrabado.Width = 0
        '
        'txtNomina
        '
        Me.txtNomina.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNomina.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtNomina.FormattingEnabled = True
        Me.txtNomina.Items.AddRange(New Object() {"Seleccione el grupo a incluir en la nómina....", "1 - Todo el personal: Cargar en la nómina a todo el personal independientemente de las " & _
                        "retenciones de ganancias que se le hayan practicado en el ejercicio", "2 - Personal con retenciones: Cargar en la nómina únicamente al personal que se le " & _
                        "hayan practicado retenciones de ganancias en el ejercicio", "3 - Un legajo: Permite elegir un legajo entre la nómina de todo el personal"})
        Me.txtNomina.Location = New System.Drawing.Point(7, 7)
        Me.txtNomina.Name = "txtNomina"
        Me.txtNomina.Size = New System.Drawing.Size(909, 21)
        Me.txtNomina.TabIndex = 0
        '
        'cmdComenzar
        '
        Me.cmdComenzar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdComenzar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdComenzar.Location = New System.Drawing.Point(810, 405)
        Me.cmdComenzar.Name = "cmdComenzar"
        Me.cmdComenzar.Size = New System.Drawing.Size(106, 28)
        Me.cmdComenzar.TabIndex = 7
        Me.cmdComenzar.Text = "&Comenzar"
        Me.cmdComenzar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdComenzar.UseVisualStyleBackColor = True
        '
        'cmdParar
        '
        Me.cmdParar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdParar.Location = New System.Drawing.Point(810, 405)
        Me.cmdParar.Name = "cmdParar"
        Me.cmdParar.Size = New System.Drawing.Size(106, 28)
        Me.cmdParar.TabIndex = 8
        Me.cmdParar.Text = "&Interrumpir"
        Me.cmdParar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdParar.UseVisualStyleBackColor = True
        Me.cmdParar.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cmdImprimirTodo)
        Me.TabPage2.Controls.Add(Me.cmdImprimirLegajo)
        Me.TabPage2.Controls.Add(Me.cmdGrabados_borrar)
        Me.TabPage2.Controls.Add(Me.cmdGrabados_invertirmarcas)
        Me.TabPage2.Controls.Add(Me.cmdGrabados_desmarcartodos)
        Me.TabPage2.Controls.Add(Me.cmdGrabados_marcartodos)
        Me.TabPage2.Controls.Add(Me.lvGrabados)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(922, 439)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Grabados"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cmdImprimirTodo
        '
        Me.cmdImprimirTodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirTodo.Location = New System.Drawing.Point(810, 405)
        Me.cmdImprimirTodo.Name = "cmdImprimirTodo"
        Me.cmdImprimirTodo.Size = New System.Drawing.Size(106, 28)
        Me.cmdImprimirTodo.TabIndex = 12
        Me.cmdImprimirTodo.Text = "&Imprimir todo"
        Me.cmdImprimirTodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirTodo.UseVisualStyleBackColor = True
        '
        'cmdImprimirLegajo
        '
        Me.cmdImprimirLegajo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirLegajo.Location = New System.Drawing.Point(698, 405)
        Me.cmdImprimirLegajo.Name = "cmdImprimirLegajo"
        Me.cmdImprimirLegajo.Size = New System.Drawing.Size(106, 28)
        Me.cmdImprimirLegajo.TabIndex = 11
        Me.cmdImprimirLegajo.Text = "&Imprimir selección"
        Me.cmdImprimirLegajo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirLegajo.UseVisualStyleBackColor = True
        '
        'cmdGrabados_borrar
        '
        Me.cmdGrabados_borrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabados_borrar.ForeColor = System.Drawing.Color.Maroon
        Me.cmdGrabados_borrar.Location = New System.Drawing.Point(342, 405)
        Me.cmdGrabados_borrar.Name = "cmdGrabados_borrar"
        Me.cmdGrabados_borrar.Size = New System.Drawing.Size(106, 28)
        Me.cmdGrabados_borrar.TabIndex = 10
        Me.cmdGrabados_borrar.Text = "&Borrar marcados"
        Me.cmdGrabados_borrar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabados_borrar.UseVisualStyleBackColor = True
        '
        'cmdGrabados_invertirmarcas
        '
        Me.cmdGrabados_invertirmarcas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabados_invertirmarcas.Location = New System.Drawing.Point(230, 405)
        Me.cmdGrabados_invertirmarcas.Name = "cmdGrabados_invertirmarcas"
        Me.cmdGrabados_invertirmarcas.Size = New System.Drawing.Size(106, 28)
        Me.cmdGrabados_invertirmarcas.TabIndex = 9
        Me.cmdGrabados_invertirmarcas.Text = "&Invertir marcados"
        Me.cmdGrabados_invertirmarcas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabados_invertirmarcas.UseVisualStyleBackColor = True
        '
        'cmdGrabados_desmarcartodos
        '
        Me.cmdGrabados_desmarcartodos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabados_desmarcartodos.Location = New System.Drawing.Point(118, 405)
        Me.cmdGrabados_desmarcartodos.Name = "cmdGrabados_desmarcartodos"
        Me.cmdGrabados_desmarcartodos.Size = New System.Drawing.Size(106, 28)
        Me.cmdGrabados_desmarcartodos.TabIndex = 8
        Me.cmdGrabados_desmarcartodos.Text = "&Desmarcar todos"
        Me.cmdGrabados_desmarcartodos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabados_desmarcartodos.UseVisualStyleBackColor = True
        '
        'cmdGrabados_marcartodos
        '
        Me.cmdGrabados_marcartodos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabados_marcartodos.Location = New System.Drawing.Point(6, 405)
        Me.cmdGrabados_marcartodos.Name = "cmdGrabados_marcartodos"
        Me.cmdGrabados_marcartodos.Size = New System.Drawing.Size(106, 28)
        Me.cmdGrabados_marcartodos.TabIndex = 7
        Me.cmdGrabados_marcartodos.Text = "&Marcar todos"
        Me.cmdGrabados_marcartodos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabados_marcartodos.UseVisualStyleBackColor = True
        '
        'lvGrabados
        '
        Me.lvGrabados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvGrabados.CheckBoxes = True
        Me.lvGrabados.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader14, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.lvGrabados.FullRowSelect = True
        Me.lvGrabados.GridLines = True
        Me.lvGrabados.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvGrabados.HideSelection = False
        Me.lvGrabados.Location = New System.Drawing.Point(7, 6)
        Me.lvGrabados.Name = "lvGrabados"
        Me.lvGrabados.Size = New System.Drawing.Size(909, 393)
        Me.lvGrabados.TabIndex = 2
        Me.lvGrabados.UseCompatibleStateImageBehavior = False
        Me.lvGrabados.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 20
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "LEGAJO"
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "NOMBRE"
        Me.ColumnHeader3.Width = 200
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "IMPUESTO"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 100
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "RETENIDO"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "BENEFICIOS"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader14.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "SALDO"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 100
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "COMENTARIOS"
        Me.ColumnHeader7.Width = 1000
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.lvFinales)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(922, 439)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "F.649 Finales"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'lvFinales
        '
        Me.lvFinales.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvFinales.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.lvFinales.FullRowSelect = True
        Me.lvFinales.GridLines = True
        Me.lvFinales.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFinales.HideSelection = False
        Me.lvFinales.Location = New System.Drawing.Point(3, 3)
        Me.lvFinales.Name = "lvFinales"
        Me.lvFinales.Size = New System.Drawing.Size(909, 425)
        Me.lvFinales.TabIndex = 2
        Me.lvFinales.UseCompatibleStateImageBehavior = False
        Me.lvFinales.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = ""
        Me.ColumnHeader8.Width = 30
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "LEGAJO"
        Me.ColumnHeader9.Width = 80
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "NOMBRE"
        Me.ColumnHeader10.Width = 300
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "RESULTADO"
        Me.ColumnHeader11.Width = 1000
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "FLAG QUE INDICA SI SE GRABO EL F.649"
        Me.ColumnHeader12.Width = 0
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "ES PARA F649 FINAL"
        Me.ColumnHeader13.Width = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(922, 439)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Instrucciones"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(6, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(905, 413)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(954, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(200, 16)
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(836, 20)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(106, 28)
        Me.cmdSalir.TabIndex = 8
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'frmMovimientosF649Final
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(954, 562)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmMovimientosF649Final"
        Me.Text = "F649 - Liquidación de Ganancias Final"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cmdPendientes_invertirmarcas As System.Windows.Forms.Button
    Friend WithEvents cmdPendientes_desmarcar_todos As System.Windows.Forms.Button
    Friend WithEvents cmdPendientes_marcartodos As System.Windows.Forms.Button
    Friend WithEvents lvPendientes As System.Windows.Forms.ListView
    Friend WithEvents lvcChecked As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcLegajo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcNombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcResultado As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcGrabado As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtNomina As System.Windows.Forms.ComboBox
    Friend WithEvents cmdComenzar As System.Windows.Forms.Button
    Friend WithEvents cmdParar As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cmdImprimirTodo As System.Windows.Forms.Button
    Friend WithEvents cmdImprimirLegajo As System.Windows.Forms.Button
    Friend WithEvents cmdGrabados_borrar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabados_invertirmarcas As System.Windows.Forms.Button
    Friend WithEvents cmdGrabados_desmarcartodos As System.Windows.Forms.Button
    Friend WithEvents cmdGrabados_marcartodos As System.Windows.Forms.Button
    Friend WithEvents lvGrabados As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents lvFinales As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader

End Class
