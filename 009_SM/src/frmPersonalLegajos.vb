' Maintains a personnel record form. On load it fills the lookup combos and the group list from
' one multi-statement SQL batch, then starts with editing off through Habilitado(False). A record
' number is picked with cmdBuscar, refused if oLEGAJOS.SELECT_ACTIVO returns False, and kept in
' the LEGAJO field, which cancel and modify then test against zero. Editing needs a permission
' check and a selected record, and unlocks the controls except the number, the dates and the
' category fields. The KeyDown handler sends F3 and F2 to search and modify while Panel1 is
' visible, and F12 to save otherwise.
Imports System.Threading.Thread
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmPersonalLegajos
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdBuscarLista_cr As System.Windows.Forms.Button
    Friend WithEvents PromicionCategoriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RectificarCategoriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtFuncion As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cmdEliminarImagen As System.Windows.Forms.Button
    Friend WithEvents cmdCambiarImagen As System.Windows.Forms.Button
    Friend WithEvents picFoto As System.Windows.Forms.PictureBox
    Friend WithEvents OpenDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ContratosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtSICOSS_Omitir_931_observaciones As System.Windows.Forms.TextBox
    Friend WithEvents chkSICOSS_Omitir_931 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLeyenda_recibos As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents txtSICOSS_Forma_pago As System.Windows.Forms.ComboBox
    Friend WithEvents Label73 As System.Windows.Forms.Label

    ''' <summary>
    ''' Number of the record now shown; zero means none is selected. It is set only in
    ''' cmdBuscar_Click, after the active check passes.
    ''' </summary>
    Private LEGAJO As Long

    Public Sub New()
        InitializeComponent()

        '// HARDCODEO
        txtSICOSS_Forma_pago.Items.Add("")
        ' Each entry starts with its code digit followed by " - ", after the blank entry at index
        ' 0.
        txtSICOSS_Forma_pago.Items.Add("1 - Efectivo")
        txtSICOSS_Forma_pago.Items.Add("2 - Cheque")
        txtSICOSS_Forma_pago.Items.Add("3 - Acreditación en cuenta")
        ' Selecting the blank entry leaves the payment form unset by default.
        txtSICOSS_Forma_pago.SelectedIndex = 0

    End Sub

    Private Sub frmLegajos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' When the parameter check returns False the tab is detached from its parent, so it stays
        ' hidden for this form instance.
        If Not oPARAMETROS.SELECT_PARAMETROS_MOSTRAR_DEJOS() Then
            TabDejos.Parent = Nothing
        End If

        txtSICOSS_Codigo_situacion.Enabled = False

        Me.Top = 0
        Me.Left = 0

        Me.WindowState = FormWindowState.Normal

        Dim sSql As String
        ' Fill maps the six statements to Tables(0) through Tables(5) in this order, so reordering
        ' them breaks the index-based reads below. The functions query groups the values already
        ' stored in LEGAJOS to offer previously used entries.
        sSql = "
        SELECT CODIGO, DESCRIPCION FROM AREAS ORDER BY CODIGO;
        SELECT CODIGO, LTRIM(STR(CODIGO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM SITUACIONES_REVISTA ORDER BY CODIGO;
        SELECT DESCRIPCION FROM GRUPOS_LIQUIDACION WHERE DESCRIPCION <> 'NADIE' AND DESCRIPCION <> 'TODOS' ORDER BY DESCRIPCION;
        SELECT NOMBRE FROM PROVINCIAS ORDER BY NOMBRE;
        SELECT FUNCION FROM LEGAJOS WHERE FUNCION IS NOT NULL GROUP BY FUNCION;
        SELECT TIPO, LTRIM(STR(TIPO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_CONDICION ORDER BY TIPO;
        "

        Using SQLConection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            SQLConection.Open()

            Using SQLDataAdapter As New SqlDataAdapter(sSql, SQLConection)
                Dim dsResultadosBuscar As New DataSet
                SQLDataAdapter.Fill(dsResultadosBuscar)

                '// AREAS
                txtArea.Items.Clear()
                For Each AREAS As DataRow In dsResultadosBuscar.Tables(0).Rows

                    ' Pads or cuts the code to exactly two characters, so code 5 gives "5 " and
                    ' the item "5  - " plus its description; a three-digit code would keep only
                    ' its first two digits.
                    Dim CODIGO = AREAS("CODIGO").ToString.PadRight(2).Substring(0, 2)
                    txtArea.Items.Add(CODIGO & " - " & AREAS("DESCRIPCION").ToString())

                Next

                '// SITUACIONES_REVISTA
                txtCodigo_situacion.DataSource = dsResultadosBuscar.Tables(1)
                txtCodigo_situacion.DisplayMember = "DESCRIPCION"
                txtCodigo_situacion.ValueMember = "CODIGO"

                ' Binding a DataSource selects the first row; -1 clears that, so no situation
                ' appears chosen until a record is shown.
                txtCodigo_situacion.SelectedIndex = -1

                '// GRUPOS
                lbxGrupos.Items.Clear()
                For Each GRUPOS As DataRow In dsResultadosBuscar.Tables(2).Rows
                    lbxGrupos.Items.Add(GRUPOS("DESCRIPCION").ToString())
                Next

                '// PROVINCIAS
                txtProvincia.Items.Clear()
                ' Blank first entry lets a record have no province, and index 0 selects it below.
                txtProvincia.Items.Add("")
                For Each PROVINCIAS As DataRow In dsResultadosBuscar.Tables(3).Rows
                    txtProvincia.Items.Add(PROVINCIAS("NOMBRE").ToString())
                Next
                txtProvincia.SelectedIndex = 0

                '//FUNCIONES
                Dim dtFunciones As DataTable = dsResultadosBuscar.Tables(4)
                ' Adds an empty row so the combo offers a blank choice. The ascending sort on
                ' FUNCION puts that null value first, so SelectedIndex 0 picks the blank.
                Dim drFunciones As DataRow = dtFunciones.NewRow()
                dtFunciones.Rows.Add(drFunciones)

                Dim bsFunciones As New BindingSource()
                bsFunciones.DataSource = dtFunciones
                bsFunciones.Sort = "FUNCION"
                txtFuncion.DataSource = bsFunciones
                txtFuncion.DisplayMember = "FUNCION"
                txtFuncion.ValueMember = "FUNCION"
                txtFuncion.SelectedIndex = 0

                '// TIPOS_CONDICION
                txtCondicion.DataSource = dsResultadosBuscar.Tables(5)
                txtCondicion.DisplayMember = "DESCRIPCION"
                txtCondicion.ValueMember = "TIPO"

                ' Clears the automatic first-row selection, as with the situation combo.
                txtCondicion.SelectedIndex = -1

            End Using


        End Using


        ' The form opens read-only until cmdModificar enables the controls.
        Habilitado(False)

    End Sub

    Private Sub frmPersonalLegajos_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If Panel1.Visible = True Then
            If e.KeyCode = Keys.F3 Then
                ' SuppressKeyPress keeps the F3 keystroke from also reaching the focused control.
                e.SuppressKeyPress = True
                cmdBuscar_Click(sender, e)
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                cmdModificar_Click(sender, e)
                Exit Sub
            End If
        Else
            If e.KeyCode = Keys.F12 Then
                cmdGrabar_Click(sender, e)
            End If
        End If

    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click

        ' This local variable shadows the field, so a zero result or an inactive record leaves the
        ' form's current record unchanged.
        Dim LEGAJO As Long = BuscarLegajo(True, False)

        If LEGAJO <> 0 Then

            If Not oLEGAJOS.SELECT_ACTIVO(LEGAJO) Then
                MessageBox.Show("El legajo seleccionado está en el Histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Me.LEGAJO = LEGAJO

            Mostrar()

        End If

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        ' With a record loaded, cancel calls Mostrar to redisplay it; with none, the controls are
        ' cleared. Both paths end with editing disabled.
        If Me.LEGAJO <> 0 Then
            Mostrar()
        Else
            Limpiar()
        End If

        Habilitado(False)

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click

        Me.Close()

    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click

        ' Without modify permission for this module path the handler does nothing.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "LEGAJOS") Then


            If Me.LEGAJO = 0 Then
                MessageBox.Show("Debe seleccionar un legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Mostrar runs before Habilitado(True), so editing starts from what Mostrar displays
            ' rather than from leftover control values.
            Mostrar()
            Habilitado(True)

            ' These stay locked during a modification even though Habilitado(True) enabled them:
            ' admission and exit dates, the category with its resolution and date, its search
            ' button, and the record number.
            txtIngreso.Enabled = False
            txtEgreso.Enabled = False
            txtCodigo_categoria.Enabled = False
            txtResolucion_categoria.Enabled = False
            txtFecha_categoria.Enabled = False
            cmdBuscarCategoria.Enabled = False
            txtLegajo.Enabled = False
            txtNombre.Focus()

        End If

    End Sub

    Private Sub txtNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.GotFocus

        txtNombre.SelectAll()

    End Sub

    Private Sub txtNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress

        ' Passes the uppercase mode so typed letters go through Comunes.KeyPressed with that
        ' setting.
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Mayusculas)

    End Sub

    Private Sub txtNombre_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.LostFocus

        ' Leading and trailing spaces are dropped when the field loses focus.
        txtNombre.Text = LTrim(RTrim(txtNombre.Text))

    End Sub

End Class 'frmPersonalLegajos
