<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMoimientosF649Anual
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMoimientosF649Anual))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtEjercicio = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdSalir = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.cmdPendientes_invertirmarcas = New System.Windows.Forms.Button
        Me.cmdPendientes_desmarcar_todos = New System.Windows.Forms.Button
        Me.cmdPendientes_marcartodos = New System.Windows.Forms.Button
        Me.lvPendientes = New System.Windows.Forms.ListView
        Me.lvcChecked = New System.Windows.Forms.ColumnHeader
        Me.lvcLegajo = New System.Windows.Forms.ColumnHeader
        Me.lvcNombre = New System.Windows.Forms.ColumnHeader
        Me.lvcBruto = New System.Windows.Forms.ColumnHeader
        Me.lvcResultado = New System.Windows.Forms.ColumnHeader
        Me.lvcGrabado = New System.Windows.Forms.ColumnHeader
        Me.txtNomina = New System.Windows.Forms.ComboBox
        Me.cmdComenzar = New System.Windows.Forms.Button
        Me.cmdParar = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.cmdImprimirTodo = New System.Windows.Forms.Button
        Me.cmdGrabadosImprimirLegajo = New System.Windows.Forms.Button
        Me.cmdGrabados_borrar = New System.Windows.Forms.Button
        Me.cmdGrabados_invertirmarcas = New System.Windows.Forms.Button
        Me.cmdGrabados_desmarcartodos = New System.Windows.Forms.Button
        Me.cmdGrabados_marcartodos = New System.Windows.Forms.Button
        Me.lvGrabados = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.lvcLegajoGrabados = New System.Windows.Forms.ColumnHeader
        Me.lvcNombreGrabados = New System.Windows.Forms.ColumnHeader
        Me.lvcImpuestoGrabados = New System.Windows.Forms.ColumnHeader
        Me.lvcRetenidoGrabados = New System.Windows.Forms.ColumnHeader
        Me.lvcBeneficios = New System.Windows.Forms.ColumnHeader
        Me.lvcSaldoGrabados = New System.Windows.Forms.ColumnHeader
        Me.lvcPeriodoGrabados = New System.Windows.Forms.ColumnHeader
        Me.lvcComentariosGrabados = New System.Windows.Forms.ColumnHeader
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.lvFinales = New System.Windows.Forms.ListView
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtEjercicio)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(818, 46)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtEjercicio
        '
        Me.txtEjercicio.Location = New System.Drawing.Point(84, 15)
        Me.txtEjercicio.Name = "txtEjercicio"
        Me.txtEjercicio.Size = New System.Drawing.Size(68, 20)
        Me.txtEjercicio.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "EJERCICIO"
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(837, 20)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(106, 28)
        Me.cmdSalir.TabIndex = 3
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 557)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(955, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(200, 16)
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
        Me.TabControl1.Location = New System.Drawing.Point(13, 65)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(930, 465)
        Me.TabControl1.TabIndex = 5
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
        Me.lvPendientes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvcChecked, Me.lvcLegajo, Me.lvcNombre, Me.lvcBruto, Me.lvcResultado, Me.lvcGrabado})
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
        'lvcBruto
        '
        Me.lvcBruto.Text = "BRUTO"
        Me.lvcBruto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcBruto.Width = 100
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
        Me.txtNomina.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtNomina.FormattingEnabled = True
        Me.txtNomina.Items.AddRange(New Object() {"Seleccione el grupo a incluir en la nómina....", "1 - Todo agente cuyo sueldo bruto supera $ 1.000.000,00", "2 - Todo el personal: Cargar en la nómina a todo el personal independientemente de las retenciones de ganancias que se le hayan practicado en el ejercicio", "3 - Personal con retenciones: Cargar en la nómina únicamente al personal que se le hayan practicado retenciones de ganancias en el ejercicio", "4 - Un legajo: Permite elegir un legajo entre la nómina de todo el personal"})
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
        Me.TabPage2.Controls.Add(Me.cmdGrabadosImprimirLegajo)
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
        'cmdGrabadosImprimirLegajo
        '
        Me.cmdGrabadosImprimirLegajo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabadosImprimirLegajo.Location = New System.Drawing.Point(698, 405)
        Me.cmdGrabadosImprimirLegajo.Name = "cmdGrabadosImprimirLegajo"
        Me.cmdGrabadosImprimirLegajo.Size = New System.Drawing.Size(106, 28)
        Me.cmdGrabadosImprimirLegajo.TabIndex = 11
        Me.cmdGrabadosImprimirLegajo.Text = "&Imprimir selección"
        Me.cmdGrabadosImprimirLegajo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGrabadosImprimirLegajo.UseVisualStyleBackColor = True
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
        Me.lvGrabados.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.lvcLegajoGrabados, Me.lvcNombreGrabados, Me.lvcImpuestoGrabados, Me.lvcRetenidoGrabados, Me.lvcBeneficios, Me.lvcSaldoGrabados, Me.lvcPeriodoGrabados, Me.lvcComentariosGrabados})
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
        'lvcLegajoGrabados
        '
        Me.lvcLegajoGrabados.Text = "LEGAJO"
        Me.lvcLegajoGrabados.Width = 80
        '
        'lvcNombreGrabados
        '
        Me.lvcNombreGrabados.Text = "NOMBRE"
        Me.lvcNombreGrabados.Width = 200
        '
        'lvcImpuestoGrabados
        '
        Me.lvcImpuestoGrabados.Text = "IMPUESTO"
        Me.lvcImpuestoGrabados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcImpuestoGrabados.Width = 100
        '
        'lvcRetenidoGrabados
        '
        Me.lvcRetenidoGrabados.Text = "RETENIDO"
        Me.lvcRetenidoGrabados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcRetenidoGrabados.Width = 100
        '
        'lvcBeneficios
        '
        Me.lvcBeneficios.Text = "BENEFICIOS"
        Me.lvcBeneficios.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcBeneficios.Width = 100
        '
        'lvcSaldoGrabados
        '
        Me.lvcSaldoGrabados.Text = "SALDO"
        Me.lvcSaldoGrabados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcSaldoGrabados.Width = 100
        '
        'lvcPeriodoGrabados
        '
        Me.lvcPeriodoGrabados.Text = "PERIODO"
        Me.lvcPeriodoGrabados.Width = 100
        '
        'lvcComentariosGrabados
        '
        Me.lvcComentariosGrabados.Text = "COMENTARIOS"
        Me.lvcComentariosGrabados.Width = 1000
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
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Maroon
        Me.Label3.Location = New System.Drawing.Point(14, 533)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(630, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Antes de iniciar el cálculo, por favor lea atentamente las intrucciones, tanto la " & _
            "primera vez como si ha descargado una actualización."
        '
        'frmMoimientosF649Anual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(955, 579)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmMoimientosF649Anual"
        Me.Text = "F649 - Liquidación de ganancias Anual"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtEjercicio As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txtNomina As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents cmdComenzar As System.Windows.Forms.Button
    Friend WithEvents cmdPendientes_invertirmarcas As System.Windows.Forms.Button
    Friend WithEvents cmdPendientes_desmarcar_todos As System.Windows.Forms.Button
    Friend WithEvents cmdPendientes_marcartodos As System.Windows.Forms.Button
    Friend WithEvents lvPendientes As System.Windows.Forms.ListView
    Friend WithEvents lvcLegajo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcNombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcResultado As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcGrabado As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdImprimirTodo As System.Windows.Forms.Button
    Friend WithEvents cmdGrabadosImprimirLegajo As System.Windows.Forms.Button
    Friend WithEvents cmdGrabados_borrar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabados_invertirmarcas As System.Windows.Forms.Button
    Friend WithEvents cmdGrabados_desmarcartodos As System.Windows.Forms.Button
    Friend WithEvents cmdGrabados_marcartodos As System.Windows.Forms.Button
    Friend WithEvents lvGrabados As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcLegajoGrabados As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcNombreGrabados As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcImpuestoGrabados As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lvcChecked As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcRetenidoGrabados As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcSaldoGrabados As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcComentariosGrabados As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents lvFinales As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents cmdParar As System.Windows.Forms.Button
    Friend WithEvents lvcPeriodoGrabados As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcBeneficios As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcBruto As System.Windows.Forms.ColumnHeader
End Class
