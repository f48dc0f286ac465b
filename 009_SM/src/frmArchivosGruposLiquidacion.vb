' Maintains the GRUPOS_LIQUIDACION table: the grid lists every group, and the user can add, rename
' or delete one group at a time. The private field descripcion holds the key of the group being
' worked on and is shared by all the handlers. Moving in the grid loads that group through
' Mostrar. Habilita switches the form between browsing and editing. cmdGrabar inserts or updates
' through oGRUPOS_LIQUIDACION and then reloads the grid. The New, Modify and Delete buttons each
' check the user's permission before doing anything.
Imports BrimeLin
Imports BrimeLin.Module1
Imports QuaneVan
Imports System.Data.SqlClient
Public Class frmArchivosGruposLiquidacion

    ''' <summary>
    ''' Key of the current group. An empty value makes cmdGrabar insert a new row; a non-empty value
    ''' makes it update that row, and lets Modify and Delete act on it.
    ''' </summary>
    Private descripcion As String = ""

    Private Sub frmArchivosFunciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' Lets the form's KeyDown handler see F12 before the focused control does.
        Me.KeyPreview = True

        FillGrid()
    End Sub

    Private Sub txtDescripcion_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescripcion.GotFocus
        txtDescripcion.SelectAll()
    End Sub

    Private Sub txtDescripcion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' True enters edit mode: the grid is locked, and Panel2 (the save/cancel side) is shown. False
    ''' reverses every setting.
    ''' </summary>
    Sub Habilita(ByVal habilitar As Boolean)
        dg.Enabled = Not (habilitar)
        GroupBox1.Enabled = habilitar
        txtDescripcion.Enabled = habilitar
        Panel1.Visible = Not (habilitar)
        Panel2.Visible = habilitar
    End Sub

    Private Sub frmArchivosFunciones_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 saves only while Panel2 is visible, which means after Habilita(True).
        If e.KeyCode = Keys.F12 AndAlso Panel2.Visible Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub FillGrid()
        Dim str As String = "SELECT * FROM GRUPOS_LIQUIDACION ORDER BY DESCRIPCION"
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Dim dt As New DataTable
            Dim da As New SqlClient.SqlDataAdapter(str, cn)
            da.Fill(dt)
            ' The grid is bound to the DefaultView, so this sort is kept even though the SQL
            ' already orders by DESCRIPCION.
            dt.DefaultView.Sort = "DESCRIPCION"
            dg.DataSource = dt.DefaultView
        End Using
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "ARCHIVOS", "GRUPOS DE LIQUIDACION") Then
            ' Clearing the key before editing is what sends the next save down the insert branch.
            descripcion = ""
            Habilita(True)
            Limpiar()
            txtDescripcion.Focus()
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' After New, the key is empty, so Cancel falls back to the grid's current row. If the grid
        ' has no rows, the textbox is simply cleared.
        If descripcion = "" AndAlso Not IsNothing(dg.CurrentRow) Then
            descripcion = dg.CurrentRow.Cells("dgcDescripcion").Value.ToString
        End If
        If descripcion = "" Then
            Limpiar()
        Else
            Mostrar()
        End If
        Habilita(False)
    End Sub

    Private Sub Limpiar()
        txtDescripcion.Text = ""
    End Sub

    Private Sub Mostrar()
        ' Looks up the group by the current key. If no row matches, for example because it has
        ' been deleted meanwhile, the textbox is cleared instead.
        Dim str As String = "SELECT * FROM GRUPOS_LIQUIDACION WHERE DESCRIPCION = @DESCRIPCION"
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd As New SqlCommand(str, cn)
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader
                If dr.Read() Then
                    txtDescripcion.Text = dr("descripcion").ToString
                Else
                    Limpiar()
                End If
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Each grid move resets the key and reloads the textbox, so Modify and Delete always act on
    ''' the selected row.
    ''' </summary>
    Private Sub dg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.CurrentCellChanged
        If Not IsNothing(dg.CurrentRow) Then
            descripcion = dg.CurrentRow.Cells("dgcDescripcion").Value.ToString
            Mostrar()
        End If
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "GRUPOS DE LIQUIDACION") Then
            If descripcion <> "" Then
                ' Reloads from the database before editing starts, which discards any leftover
                ' text in the textbox.
                Mostrar()
                Habilita(True)
                txtDescripcion.Focus()
            End If
        End If
    End Sub

    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "ARCHIVOS", "GRUPOS DE LIQUIDACION") Then
            If descripcion <> "" Then
                If descripcion = "TODOS" Then
                    MessageBox.Show("No puede eliminar el grupo TODOS porque está protegido por el sistema.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Else
                    ' When rows in Legajos refer to the group, the user sees a warning and a
                    ' second confirmation. Both prompts default to No (Button2).
                    If oLEGAJOS_GRUPOS.SELECT_GRUPOS_COUNT(descripcion) > 0 Then
                        MessageBox.Show("Existen registros en Legajos que están relacionados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        If MessageBox.Show("Desea eliminar el grupo de todas formas?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                            Exit Sub
                        End If
                    ElseIf MessageBox.Show("Está seguro que desea eliminar el grupo?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                        Exit Sub
                    End If

                    Try
                        oGRUPOS_LIQUIDACION.DELETE(descripcion)
                        ' The key is cleared after deleting, so the removed group is no longer
                        ' treated as the current one.
                        descripcion = ""
                        FillGrid()
                        MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    End Try
                End If
            End If
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' Only a completely empty text is rejected; text made only of spaces still passes.
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtDescripcion.Focus()
            Exit Sub
        End If
        If descripcion = "" Then 'ALTA
            Try
                oGRUPOS_LIQUIDACION.INSERT(txtDescripcion.Text)
                Habilita(False)
                ' After an insert, the key takes the new text, so the next save of this record
                ' goes to the update branch.
                descripcion = txtDescripcion.Text
                FillGrid()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

        Else 'MODIFICACION
            Try
                ' Passes the old key together with the edited text, so the row is found by its
                ' previous description.
                oGRUPOS_LIQUIDACION.UPDATE(descripcion, txtDescripcion.Text)
                Habilita(False)
                FillGrid()

                MessageBox.Show("El registro ha sido actualizado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
        End If
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        ' Closing the form drops any unsaved text without asking the user.
        Me.Close()
    End Sub
End Class
