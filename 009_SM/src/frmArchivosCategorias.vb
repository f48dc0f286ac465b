''' <summary>
''' Maintains the CATEGORIAS table: a grid lists every category by code, and the fields below show
''' the record for the grid's current row. The codigo field carries the selected code between
''' handlers. Moving the grid's current cell sets it and calls Mostrar, Nuevo sets it to 0, and
''' Grabar uses 0 versus non-zero to choose between insert and update. Habilita switches the form
''' between browsing (grid active, Panel1 shown) and editing (GroupBox1 active, Panel2 shown), and
''' F12 saves only while editing. Nuevo, Modificar and Borrar each check the user's permission
''' through oSeguridad first and return silently when it is refused.
''' </summary>
Public Class frmArchivosCategorias
    ''' <summary>
    ''' Code of the category shown or being edited. 0 means nothing is selected or a new record is
    ''' being entered.
    ''' </summary>
    Dim codigo As Integer = 0

    Private Sub txtCodigo_GotFocus(sender As Object, e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    Private Sub txtDescripcion_GotFocus(sender As Object, e As System.EventArgs) Handles txtDescripcion.GotFocus
        txtDescripcion.SelectAll()
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' True enters edit mode. The grid is disabled so its current cell cannot move, because a move
    ''' would call Mostrar and overwrite the fields being edited. Panel2.Visible is what the F12
    ''' handler reads to tell that the form is in edit mode.
    ''' </summary>
    Sub Habilita(ByVal habilitar As Boolean)
        dg.Enabled = Not habilitar
        GroupBox1.Enabled = habilitar
        Panel1.Visible = Not habilitar
        Panel2.Visible = habilitar
    End Sub


    Private Sub frmArchivosCategorias_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F12 acts as the save button, but only after Habilita(True) has made Panel2 visible.
        If e.KeyCode = Keys.F12 AndAlso Panel2.Visible Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub frmArchivosCategorias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' The type list is bound before FillGrid. Otherwise the later DataSource assignment could
        ' replace the txtTipo text that Mostrar writes when the grid selects its first row.
        CargaTipos()
        FillGrid()
    End Sub

    Private Sub CargaTipos()
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' Offers only the distinct TIPO values already used by some category, sorted. A value
            ' typed into txtTipo is still saved as is. Nuevo and Modificar call this again to pick
            ' up types added since the form loaded.
            Using da As New SqlClient.SqlDataAdapter("SELECT TIPO FROM CATEGORIAS GROUP BY TIPO ORDER BY TIPO", cn)
                Dim dt As New DataTable
                da.Fill(dt)
                txtTipo.DataSource = dt
                txtTipo.DisplayMember = "TIPO"

            End Using
        End Using
    End Sub

    Private Sub FillGrid()
        ' Takes a copy of codigo before binding. Assigning the DataSource fires
        ' CurrentCellChanged, which overwrites codigo with the first row's code.
        Dim a_codigo As Integer = codigo
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim dt As New DataTable
            Dim da As New SqlClient.SqlDataAdapter("SELECT CODIGO, DESCRIPCION, BASICO FROM CATEGORIAS ORDER BY CODIGO", cn)
            da.Fill(dt)
            ' Find only works on a view sorted by the searched column. The index it returns is
            ' also the grid row index because the grid is bound to this same view.
            dt.DefaultView.Sort = "CODIGO"
            dg.DataSource = dt.DefaultView
            ' Example: after inserting code 15, Grabar sets codigo to 15, and this moves the
            ' current cell to that row, which fires Mostrar again. With 0 the grid stays on the
            ' row that binding made current.
            If a_codigo <> 0 Then
                dg.CurrentCell = dg.Rows(dt.DefaultView.Find(a_codigo)).Cells(0)
            End If
        End Using
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "ARCHIVOS", "CATEGORIAS") Then Exit Sub
        CargaTipos()
        Habilita(True)
        txtCodigo.Enabled = True
        ' Setting 0 tells Grabar to insert and to run the duplicate-code check. txtCodigo is
        ' enabled only in this path.
        codigo = 0
        Limpiar()
        txtCodigo.Focus()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Habilita(False)
        ' After a cancelled insert codigo is 0, so it falls back to the grid's current row. The
        ' record is then re-read from the database, which discards any edits. With no row at all,
        ' the fields are just cleared.
        If codigo = 0 AndAlso Not IsNothing(dg.CurrentRow) Then codigo = CInt(dg.CurrentRow.Cells("dgcCodigo").Value)
        If codigo = 0 Then
            Limpiar()
        Else
            Mostrar()
        End If
    End Sub

    Private Sub Limpiar()
        txtCodigo.Text = ""
        txtDescripcion.Text = ""
        txtBasico.Text = ""
        txtCorrector.Text = ""
        txtTipo.Text = ""
        txtConvenio1.Text = ""
        txtConvenio2.Text = ""
    End Sub

    Private Sub Mostrar()
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using CMD As New SqlClient.SqlCommand("SELECT * FROM CATEGORIAS WHERE CODIGO = @codigo", cn)
                CMD.Parameters.AddWithValue("@codigo", codigo)
                Dim dr As SqlClient.SqlDataReader
                dr = CMD.ExecuteReader
                ' No matching row, for example after the record was deleted elsewhere, leaves the
                ' fields blank.
                If Not dr.Read() Then
                    Limpiar()
                    Exit Sub
                End If
                txtCodigo.Text = dr.Item("codigo").ToString()
                txtDescripcion.Text = dr.Item("descripcion").ToString()
                ' Basico shows at least two and up to five decimals: 1234.5 gives "1234.50" and
                ' 1234.56789 gives "1234.56789". Corrector always shows two.
                txtBasico.Text = Format(dr.Item("basico"), "0.00###")
                txtCorrector.Text = Format(dr.Item("corrector"), "0.00")
                txtTipo.Text = dr.Item("tipo").ToString()
                txtConvenio1.Text = dr.Item("codigo_convenio").ToString()
                ' The convenio description is looked up from the code stored on the category row.
                txtConvenio2.Text = oCONVENIOS.SELECT_DESCRIPCION(CInt(dr.Item("codigo_convenio")))
            End Using
        End Using
    End Sub

    Private Sub dg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.CurrentCellChanged
        If IsNothing(dg.CurrentRow) Then Exit Sub
        ' Keeps codigo in step with the grid's row, using its dgcCodigo column, and refreshes the
        ' fields.
        codigo = CInt(dg.CurrentRow.Cells("dgcCodigo").Value)
        Mostrar()
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "CATEGORIAS") Then Exit Sub
        CargaTipos()
        ' Editing needs a selected record. Mostrar reloads it so edits start from stored values.
        ' The code box is locked because UPDATE takes the key from it.
        If codigo = 0 Then Exit Sub
        Mostrar()
        Habilita(True)
        txtCodigo.Enabled = False
        txtDescripcion.Focus()
    End Sub

    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "ARCHIVOS", "CATEGORIAS") Then Exit Sub
        If codigo = 0 Then Exit Sub

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' Only active LEGAJOS block deletion. Inactive ones referencing this category are not
            ' counted.
            Using CMD As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS WHERE ACTIVO = 1 AND CODIGO_CATEGORIA = @codigo", cn)
                CMD.Parameters.AddWithValue("@codigo", codigo)
                Dim RegistrosActivos As Long
                RegistrosActivos = CLng(CMD.ExecuteScalar)
                If RegistrosActivos > 0 Then
                    MessageBox.Show("No puede eliminar el registro. Existen Legajos que están relacionados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End Using
        End Using

        ' No is the default button, and any answer other than No (that is, Yes) deletes.
        If (MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No) Then
            Try
                oCATEGORIAS.DELETE(codigo)
                ' Cleared before FillGrid so the refresh does not try to reselect the deleted
                ' code.
                codigo = 0
                FillGrid()
                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' The checks run in field order. The first failure focuses its field and stops the save,
        ' so nothing is written until all checks pass.
        If Not IsNumeric(txtCodigo.Text) Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtBasico.Text) Then
            MessageBox.Show("Valor incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtBasico.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtCorrector.Text) Then
            MessageBox.Show("Valor incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCorrector.Focus()
            Exit Sub
        End If

        ' The duplicate check applies only to inserts. During an update the code box is disabled
        ' and already holds an existing code.
        If codigo = 0 AndAlso oCATEGORIAS.EXISTE(Int32.Parse(txtCodigo.Text)) Then
            MessageBox.Show("Código duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtCodigo.Focus()
            Exit Sub
        End If

        Dim Convenio As Integer
        ' The convenio code must parse as an Integer and also exist in convenios. The description
        ' box is not validated.
        If Not Integer.TryParse(txtConvenio1.Text, Convenio) Then
            MessageBox.Show("Código de convenio inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtConvenio1.Focus()
            Exit Sub
        End If
        If Not oCONVENIOS.EXISTE(Convenio) Then
            MessageBox.Show("Código de convenio inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtConvenio1.Focus()
            Exit Sub
        End If

        If codigo = 0 Then
            Try
                ' Decimal.Parse runs only after IsNumeric has accepted both amounts. On failure
                ' the form stays in edit mode with the input intact.
                oCATEGORIAS.INSERT(Integer.Parse(txtCodigo.Text), txtDescripcion.Text, Decimal.Parse(txtBasico.Text), Decimal.Parse(txtCorrector.Text), txtTipo.Text, Convenio)
                Habilita(False)
                ' Setting codigo to the new code lets FillGrid select the inserted row.
                codigo = Integer.Parse(txtCodigo.Text)
                FillGrid()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            Try
                ' txtCodigo equals codigo here because the box is locked during modification.
                oCATEGORIAS.UPDATE(Integer.Parse(txtCodigo.Text), txtDescripcion.Text, Decimal.Parse(txtBasico.Text), Decimal.Parse(txtCorrector.Text), txtTipo.Text, Convenio)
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

    Private Sub txtBasico_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBasico.GotFocus
        txtBasico.SelectAll()
    End Sub

    Private Sub txtBasico_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBasico.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtConvenio1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConvenio1.GotFocus
        txtConvenio1.SelectAll()
    End Sub

    Private Sub txtConvenio1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtConvenio1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCorrector_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCorrector.GotFocus
        txtCorrector.SelectAll()
    End Sub

    Private Sub txtCorrector_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCorrector.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtTipo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipo.GotFocus
        txtTipo.SelectAll()
    End Sub

    Private Sub txtTipo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdBuscarConvenio_Click(sender As Object, e As EventArgs) Handles cmdBuscarConvenio.Click
        ' The default My.Forms instance is used. Disposing it afterwards makes the next access
        ' create a fresh one, so no earlier selection carries over.
        Dim frm As frmBuscarConvenio1 = My.Forms.frmBuscarConvenio1
        frm.ShowDialog()

        ' Cancelado and Codigo are read after the dialog closes but before it is disposed.
        If Not frm.Cancelado Then
            txtConvenio1.Text = frm.Codigo.ToString
            txtConvenio2.Text = oCONVENIOS.SELECT_DESCRIPCION(frm.Codigo)
            txtConvenio1.Focus()
        End If

        frm.Close()
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub txtConvenio1_LostFocus(sender As Object, e As EventArgs) Handles txtConvenio1.LostFocus
        ' Refreshes the description only for numeric input. Otherwise the previous description
        ' stays.
        If IsNumeric(txtConvenio1.Text) Then
            txtConvenio2.Text = oCONVENIOS.SELECT_DESCRIPCION(Integer.Parse(txtConvenio1.Text))
        End If
    End Sub
End Class
