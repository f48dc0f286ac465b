' Maintains the SITUACIONES_REVISTA table through a form that shows every row in a grid and edits
' one row's code and description in text boxes. The codigo field carries the selected record
' between handlers: the grid's CurrentCellChanged sets it and loads the record through Mostrar,
' cmdNuevo resets it to 0, and cmdGrabar uses it to choose between insert and update. Habilita
' switches the form between browse mode (grid and Panel1) and edit mode (fields and Panel2). Codes
' 1 and 2 can't be modified or deleted, and a code used by active LEGAJOS can't be deleted.
Imports BrimeLin
Imports QuaneVan

Public Class frmArchivosSituacionRevistas
    ''' <summary>
    ''' Code of the record now shown, or 0 when nothing is selected or a new record is being
    ''' entered; cmdGrabar inserts when it is 0 and updates otherwise.
    ''' </summary>
    Dim codigo As Byte = 0

    Private Sub frmArchivosSituacionRevistas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F12
                ' F12 saves only in edit mode, since Panel2 is shown only while Habilita(True) is
                ' in effect.
                If Panel2.Visible Then cmdGrabar_Click(sender, e)
        End Select
    End Sub

    Private Sub frmArchivosSituacionRevistas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        FillGrid()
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

    Public Sub Habilita(ByVal habilitar As Boolean)
        txtCodigo.Enabled = habilitar
        txtDescripcion.Enabled = habilitar
        ' The grid and the edit fields are never enabled together, so a grid click can't change
        ' codigo in the middle of an edit.
        dg.Enabled = Not habilitar
        GroupBox1.Enabled = habilitar
        Panel1.Visible = Not habilitar
        Panel2.Visible = habilitar
    End Sub

    Private Sub FillGrid()
        ' Binding the grid below raises CurrentCellChanged, which overwrites codigo with the first
        ' row's code, so the wanted code is kept here to reselect it afterwards.
        Dim _codigo As Integer = codigo
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Dim dt As New DataTable
            Dim da As New SqlClient.SqlDataAdapter("SELECT * FROM SITUACIONES_REVISTA ORDER BY CODIGO", cnn)
            da.Fill(dt)
            ' DataView.Find searches on the sort key, so the view must be sorted by CODIGO before
            ' Find is called.
            dt.DefaultView.Sort = "CODIGO"
            dg.DataSource = dt.DefaultView
            If _codigo <> 0 Then
                ' Find returns the row's index in the sorted view, which matches the grid row
                ' because the grid is bound to that same view.
                dg.CurrentCell = dg.Rows(dt.DefaultView.Find(_codigo)).Cells(0)
            End If
        End Using
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "ARCHIVOS", "SITUACIONES DE REVISTA") = False Then
            Exit Sub
        End If

        Habilita(True)
        codigo = 0
        Limpiar()
        txtCodigo.Focus()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Cancelling a new entry leaves codigo at 0; taking the grid's current code lets the form
        ' show that record again instead of blank fields.
        If codigo = 0 AndAlso Not IsNothing(dg.CurrentRow) Then codigo = CByte(dg.CurrentRow.Cells("dgcCodigo").Value)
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
    End Sub

    Private Sub Mostrar()
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT * FROM SITUACIONES_REVISTA WHERE CODIGO = " & codigo, cnn)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader()
                ' When the code has no row, the fields are cleared rather than left showing the
                ' previous record.
                If Not dr.Read() Then
                    Limpiar()
                    Exit Sub
                End If
                txtCodigo.Text = dr.Item("codigo").ToString
                txtDescripcion.Text = dr.Item("descripcion").ToString
            End Using
        End Using
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "SITUACIONES DE REVISTA") = False Then
            Exit Sub
        End If

        If codigo = 0 Then
            Exit Sub
        End If
        ' Codes 1 and 2 are reserved, and the same check guards deletion.
        If codigo = 1 Or codigo = 2 Then
            MessageBox.Show("La situación de revista que intenta modificar están protegidas por el Sistema.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Mostrar()
        Habilita(True)
        ' The code is the record's key, so only the description can be edited; the update then
        ' passes the unchanged code from txtCodigo.
        txtCodigo.Enabled = False
        txtDescripcion.Focus()
    End Sub

    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "ARCHIVOS", "SITUACIONES DE REVISTA") = False Then
            Exit Sub
        End If

        If codigo = 0 Then
            Exit Sub
        End If
        If codigo = 1 Or codigo = 2 Then
            MessageBox.Show("La situación de revista que intenta eliminar están protegidas por el Sistema.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()

            'VERIFICO QUE NO HAYA LEGAJOS QUE FACTURAN EN ESTA TABLA
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS WHERE ACTIVO = 1 AND CODIGO_SITUACION = " & codigo.ToString, cnn)
                If CLng(cmd.ExecuteScalar) > 0 Then
                    MessageBox.Show("No puede eliminar el registro. Existen Legajos que están relacionados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End Using
        End Using

        ' Button2 makes "No" the default, so pressing Enter doesn't delete.
        If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            oSITUACIONES_REVISTA.DELETE_SITUACIONES_REVISTA(codigo)
            ' Resetting codigo before FillGrid stops it from looking up the code that was just
            ' deleted.
            codigo = 0
            FillGrid()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Dim codigoIngresado As Short
        ' Text that is not a whole number, such as "abc" or an empty box, is rejected here before
        ' any database call.
        If Short.TryParse(txtCodigo.Text, codigoIngresado) = False Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
            Exit Sub
        End If
        ' The duplicate check applies only to new records, because an update keeps its existing
        ' code.
        If codigo = 0 Then
            If oSITUACIONES_REVISTA.EXISTE_SITUACIONES_REVISTA(Short.Parse(txtCodigo.Text)) = True Then
                MessageBox.Show("Código duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If

        If codigo = 0 Then
            Try
                oSITUACIONES_REVISTA.INSERT_SITUACIONES_REVISTA(Byte.Parse(txtCodigo.Text), txtDescripcion.Text)
                Habilita(False)
                ' codigo is set to the new code before FillGrid so the refreshed grid selects the
                ' inserted row.
                codigo = Byte.Parse(txtCodigo.Text)
                FillGrid()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            Try
                oSITUACIONES_REVISTA.UPDATE_SITUACIONES_REVISTA(Short.Parse(txtCodigo.Text), txtDescripcion.Text)
                Habilita(False)
                FillGrid()
                MessageBox.Show("El registro ha sido actualizado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub dg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.CurrentCellChanged
        If IsNothing(dg.CurrentRow) Then Exit Sub
        ' Each change of grid selection updates codigo and reloads the fields, so Modificar and
        ' Borrar act on the highlighted row.
        codigo = CByte(dg.CurrentRow.Cells("dgcCodigo").Value)
        Mostrar()
    End Sub

End Class
