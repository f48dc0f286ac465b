' Maintains the CUENTAS account table through a form that switches between browsing a grid and
' editing three fields. The form-level codigo holds the code of the account being shown and is 0
' when none is selected or a new one is being entered. Selecting a grid row sets codigo and loads
' the record through Mostrar. The New, Modify, Delete and Save buttons check the user's
' permissions and then write through the INSERT, UPDATE, DELETE and EXISTE helpers. After each
' write FillGrid reloads the grid and moves back to the affected row.
Imports System.Data.SqlClient
Imports QuaneVan.oSeguridad
Imports BrimeLin.oCUENTAS
Imports BrimeLin
Imports Melrilia_Tipos_SM

Public Class frmArchivosCuentas
    ''' <summary>
    ''' Code of the account on display; 0 means no account is selected or a new one is being
    ''' entered, and the save and delete paths branch on that.
    ''' </summary>
    Private codigo As Integer

    Public Sub New()
        InitializeComponent()
        Using daConceptoDescripcion As New SqlDataAdapter("SELECT TIPO, LTRIM(STR(TIPO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_IMPUTACION_CONTABLE", CADENA_CONEXION_SQLSERVER)
            Dim TblConceptoDescripcion = New BindingSource
            Dim DtConceptoDescripcion = New DataTable
            daConceptoDescripcion.Fill(DtConceptoDescripcion)
            ' Adds an empty row whose TIPO is null; the sort by TIPO puts it first, so index 0 is
            ' the blank choice that Limpiar selects and cmdGrabar saves as type 0.
            DtConceptoDescripcion.Rows.Add(DtConceptoDescripcion.NewRow)
            TblConceptoDescripcion.DataSource = DtConceptoDescripcion
            TblConceptoDescripcion.Sort = "TIPO"
            txtTipo_imputacion.DisplayMember = "DESCRIPCION"
            txtTipo_imputacion.ValueMember = "TIPO"
            txtTipo_imputacion.DataSource = TblConceptoDescripcion
            txtTipo_imputacion.SelectedIndex = 0
        End Using
    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDescripcion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescripcion.GotFocus
        txtDescripcion.SelectAll()
    End Sub

    Private Sub txtDescripcion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' True switches to edit mode (fields and Panel2 on, grid locked); False switches back to
    ''' browse mode with the grid and Panel1.
    ''' </summary>
    Sub Habilita(ByVal habilitar As Boolean)
        dg.Enabled = Not habilitar
        txtCodigo.Enabled = habilitar
        txtDescripcion.Enabled = habilitar
        txtTipo_imputacion.Enabled = habilitar
        Panel1.Visible = Not habilitar
        Panel2.Visible = habilitar
    End Sub

    Private Sub frmArchivosCuentas_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F12 saves only in edit mode, which is when Panel2 is visible.
        If e.KeyCode = Keys.F12 AndAlso Panel2.Visible Then cmdGrabar_Click(sender, e)
    End Sub

    Private Sub frmArchivosCuentas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        FillGrid()
        Habilita(False)
    End Sub

    Private Sub FillGrid()
        ' Copied before the grid is rebound, because binding raises CurrentCellChanged, and that
        ' handler replaces codigo with the code of the first row.
        Dim key = codigo

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim dtH As New DataTable

            'datagrid
            Dim daCuenta As New SqlDataAdapter("SELECT CUENTAS.CODIGO, CUENTAS.DESCRIPCION FROM CUENTAS ORDER BY CODIGO", cn)

            daCuenta.Fill(dtH)

            dtH.DefaultView.Sort = "CODIGO"
            dg.DataSource = dtH.DefaultView

            ' Moves the grid back to the row whose CODIGO equals the saved key, found through the
            ' sorted view; 0 leaves the grid on its first row.
            If key <> 0 Then dg.CurrentCell = dg.Rows(dtH.DefaultView.Find(key)).Cells(0)
        End Using
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "ARCHIVOS", "CUENTAS") = False Then Exit Sub

        Habilita(True)
        ' Setting 0 marks the record as new, so cmdGrabar will insert instead of update.
        codigo = 0
        Limpiar()
        txtCodigo.Focus()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' When a new entry is cancelled, the form goes back to the row selected in the grid, so
        ' the fields show that account again instead of staying blank.
        If codigo = 0 AndAlso Not IsNothing(dg.CurrentRow) Then codigo = dg.CurrentRow.Cells("dgcCodigo").Value
        If codigo = 0 Then
            Limpiar()
        Else
            Mostrar()
        End If

        Habilita(False)
    End Sub

    Private Sub Limpiar()
        txtCodigo.Text = ""
        txtDescripcion.Text = ""
        txtTipo_imputacion.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Loads the fields for codigo; if no row matches, the fields are cleared and the method
    ''' returns.
    ''' </summary>
    Private Sub Mostrar()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim cm As New SqlCommand("SELECT * FROM CUENTAS WHERE CODIGO = @codigo", cn)
            cm.Parameters.AddWithValue("@codigo", CStr(codigo))
            Dim dr As SqlDataReader = cm.ExecuteReader()
            If Not dr.Read() Then
                Limpiar()
                Exit Sub
            End If
            txtCodigo.Text = dr("codigo").ToString()
            txtDescripcion.Text = dr("descripcion").ToString()
            ' A null type is assigned as is; any other value is converted to the imputation enum
            ' before it is set as the combo's selected value.
            If dr("TIPO_IMPUTACION") Is DBNull.Value Then
                txtTipo_imputacion.SelectedValue = dr("TIPO_IMPUTACION")
            Else
                txtTipo_imputacion.SelectedValue = CType(dr("TIPO_IMPUTACION"), TiposImputacionContableENUM)
            End If

            cm.Dispose()
        End Using
    End Sub

    Private Sub dg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.CurrentCellChanged
        If IsNothing(dg.CurrentRow) = False Then
            ' Each move in the grid makes that row the current record, so the buttons act on
            ' whatever row is selected.
            codigo = dg.CurrentRow.Cells("dgcCodigo").Value
            Mostrar()
        End If
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "CUENTAS") = False Then Exit Sub

        ' Only an existing account can be edited; the code field stays read-only here because
        ' focus goes to the description.
        If codigo <> 0 Then
            Mostrar()
            Habilita(True)
            txtDescripcion.Focus()
        End If
    End Sub

    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "ARCHIVOS", "CUENTAS") = False Then Exit Sub

        If codigo = 0 Then Exit Sub

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' Deletion is refused while any CONCEPTOS row points to this account through
            ' CODIGO_CUENTA.
            Using cm As New SqlCommand("SELECT COUNT(*) FROM CONCEPTOS WHERE CODIGO_CUENTA = @codigo", cn)
                cm.Parameters.AddWithValue("@codigo", codigo.ToString)
                If CLng(cm.ExecuteScalar()) > 0 Then
                    MessageBox.Show("No puede eliminar el registro. Existen registros en Conceptos que están relacionados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End Using
        End Using

        ' The default button is No, so pressing Enter does not delete.
        If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            DELETE(codigo)
            ' Cleared before FillGrid so that the grid does not try to find the deleted code
            ' again.
            codigo = 0
            FillGrid()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Dim cod As Integer
        Dim tipo_imputacion As TiposImputacionContableENUM
        If Integer.TryParse(txtCodigo.Text, cod) = False Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        If txtDescripcion.Text = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
            Exit Sub
        End If

        ' The duplicate check runs only when the entered code differs from the current one.
        ' Example: editing 15 and keeping 15 skips it, while changing it to 20 checks whether 20
        ' exists.
        If cod <> codigo Then
            If EXISTE(cod) = True Then
                MessageBox.Show("Código duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If
        ' Asks for confirmation only when an existing account gets a new code. Example: codigo 15
        ' with cod 20 shows the prompt; a new record (codigo 0) does not.
        If codigo <> 0 And codigo <> cod Then
            If MessageBox.Show("Está por modificar el código de la cuenta, este proceso actualiza las referencias que hubiere en la tabla de Conceptos." & vbCrLf & vbCrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        End If
        ' Index 0 is the blank row added in the constructor, so it is saved as type 0.
        If txtTipo_imputacion.SelectedIndex = 0 Then
            tipo_imputacion = 0
        Else
            tipo_imputacion = CType(txtTipo_imputacion.SelectedValue, TiposImputacionContableENUM)
        End If
        If codigo = 0 Then
            Try

                INSERT(cod, txtDescripcion.Text, tipo_imputacion)
                codigo = cod
                Habilita(False)
                FillGrid()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            Try

                ' Receives both the old code and the new one, so the row can be found by 15 and
                ' rewritten as 20.
                oCUENTAS.UPDATE(codigo, cod, txtDescripcion.Text, tipo_imputacion)

                ' The new code is stored before FillGrid so that the grid selects the row that was
                ' just saved.
                codigo = cod
                Habilita(False)
                FillGrid()

                MessageBox.Show("El registro ha sido actualizado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub txtTipo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
