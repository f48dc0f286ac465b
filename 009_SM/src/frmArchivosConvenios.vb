' Maintains the CONVENIOS table through a window that pairs a grid with an edit panel. Choosing a
' grid row reads that record from the database into the fields. The field codigo holds the code of
' the record on screen, and save, delete and cancel branch on it. Habilita switches between
' browsing (grid active, Panel1 shown) and editing (fields active, Panel2 shown). New, modify and
' delete check the user's permission first, writes go through oCONVENIOS, and FillGrid then
' reloads the grid and reselects the affected row.
Imports SM.Comunes
Imports System.Data.SqlClient
Imports BrimeLin
Imports BrimeLin.Module1
Imports QuaneVan

Public Class frmArchivosConvenios
    ''' <summary>
    ''' Zero means no record is selected or a new one is being entered, so codes stored in the table
    ''' are assumed to be non-zero.
    ''' </summary>
    Private codigo As Integer = 0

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
        ' The grid is disabled while editing, so the user cannot move to another row and have its
        ' record overwrite the fields being edited.
        dg.Enabled = Not habilitar
        GroupBox1.Enabled = habilitar
        txtCodigo.Enabled = habilitar
        txtDescripcion.Enabled = habilitar
        txtSICOSS_Unidad_tiempo.Enabled = habilitar
        Panel1.Visible = Not habilitar
        Panel2.Visible = habilitar
    End Sub

    Private Sub frmArchivosConvenios_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F12 saves only in edit mode, because Panel2 is visible only then.
            Case Keys.F12 : If Panel2.Visible Then cmdGrabar_Click(sender, e)
        End Select
    End Sub

    Private Sub frmArchivosConvenios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Top = 0 : Left = 0
        FillGrid()
        Habilita(False)
    End Sub

    Private Sub FillGrid()
        ' Binding the grid below raises CurrentCellChanged, which overwrites codigo with the first
        ' row's code, so the code to reselect is copied first.
        Dim codigo_actual As Integer = codigo
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Dim dt As New DataTable
            Dim da As New SqlDataAdapter("SELECT * FROM CONVENIOS ORDER BY CODIGO", cn)
            da.Fill(dt)
            ' DataView.Find needs the view sorted on the searched column. For rows with codes 3, 7
            ' and 15, Find(15) returns 2, so the third grid row becomes current.
            dt.DefaultView.Sort = "CODIGO"
            dg.DataSource = dt.DefaultView
            If codigo_actual <> 0 Then dg.CurrentCell = dg.Rows(dt.DefaultView.Find(codigo_actual)).Cells(0)
        End Using
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "ARCHIVOS", "CONVENIOS") = False Then Exit Sub
        Habilita(True)
        ' Resetting codigo makes the next save take the insert path and the duplicate-code check.
        codigo = 0
        Limpiar()
        txtCodigo.Focus()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Cancelling a new entry falls back to the grid's current row. With an empty grid, codigo
        ' stays 0 and the fields are cleared instead.
        If codigo = 0 AndAlso Not IsNothing(dg.CurrentRow) Then codigo = CInt(dg.CurrentRow.Cells("dgcCodigo").Value)
        If codigo = 0 Then Limpiar() Else Mostrar()
        Habilita(False)
    End Sub

    Private Sub Limpiar()
        txtCodigo.Text = ""
        txtDescripcion.Text = ""
        ' Index 0 is the unselected state, which cmdGrabar_Click refuses to save.
        txtSICOSS_Unidad_tiempo.SelectedIndex = 0
    End Sub

    Private Sub Mostrar()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlCommand("SELECT * FROM CONVENIOS WHERE CODIGO = @codigo", cn)
                cm.Parameters.AddWithValue("@codigo", codigo)
                Dim dr As SqlDataReader = cm.ExecuteReader
                ' A code with no matching row, for example one deleted elsewhere, leaves the
                ' fields blank rather than showing stale values.
                If Not dr.Read() Then
                    Limpiar()
                    Exit Sub
                End If
                txtCodigo.Text = dr("codigo").ToString
                txtDescripcion.Text = dr("descripcion").ToString
                ' The stored number is used directly as the list index, matching how INSERT and
                ' UPDATE store SelectedIndex.
                txtSICOSS_Unidad_tiempo.SelectedIndex = CInt(dr("sicoss_unidad_tiempo"))
            End Using
        End Using
    End Sub

    Private Sub dg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.CurrentCellChanged
        If IsNothing(dg.CurrentRow) = False Then
            ' Every row change runs a fresh query through Mostrar instead of reading the grid
            ' cells.
            codigo = CInt(dg.CurrentRow.Cells("dgcCodigo").Value)
            Mostrar()
        End If
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "CONVENIOS") = False Then Exit Sub
        ' The code field is locked during a modify because it identifies the row that UPDATE
        ' changes.
        If codigo = 0 Then Exit Sub
        Mostrar()
        Habilita(True)
        txtCodigo.Enabled = False
        txtDescripcion.Focus()
    End Sub

    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "ARCHIVOS", "CONVENIOS") = False Then Exit Sub
        If codigo = 0 Then Exit Sub
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' A convenio referenced by any CATEGORIAS row through CODIGO_CONVENIO cannot be
            ' deleted. This check runs before the confirmation prompt.
            Using cm As New SqlCommand("SELECT COUNT(*) FROM CATEGORIAS WHERE CODIGO_CONVENIO = @codigo", cn)
                cm.Parameters.AddWithValue("@codigo", codigo)
                If CLng(cm.ExecuteScalar) > 0 Then
                    MessageBox.Show("No puede eliminar el registro. Existen registros en Categorías que están relacionados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End Using
        End Using
        ' The second button (No) is the default, so pressing Enter does not delete.
        If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            oCONVENIOS.DELETE(codigo)
            ' Clearing codigo before FillGrid stops it from looking up the deleted code. The
            ' grid's CurrentCellChanged then selects whatever row becomes current.
            codigo = 0
            FillGrid()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' IsNumeric alone would accept "1.5" or "3000000000". TryParse rejects both, so the
        ' Integer.Parse calls below cannot fail.
        If IsNumeric(txtCodigo.Text) = False OrElse Integer.TryParse(txtCodigo.Text, Nothing) = False Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
            Exit Sub
        End If
        ' The duplicate check runs only for new records, because an existing code cannot be
        ' edited.
        If codigo = 0 Then
            If oCONVENIOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
                MessageBox.Show("Código duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If
        If txtSICOSS_Unidad_tiempo.SelectedIndex = 0 Then
            MessageBox.Show("Indique la unidad de tiempo de trabajo que se informa en SICOSS.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtSICOSS_Unidad_tiempo.Focus()
            Exit Sub
        End If
        If codigo = 0 Then
            Try
                oCONVENIOS.INSERT(Integer.Parse(txtCodigo.Text), txtDescripcion.Text, CShort(txtSICOSS_Unidad_tiempo.SelectedIndex))
                Habilita(False)
                ' codigo is set to the new code before FillGrid so the inserted row is the one
                ' reselected.
                codigo = Integer.Parse(txtCodigo.Text)
                FillGrid()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            Try
                ' The text box still holds the original code here, since it was disabled for the
                ' modify.
                oCONVENIOS.UPDATE(Integer.Parse(txtCodigo.Text), txtDescripcion.Text, CShort(txtSICOSS_Unidad_tiempo.SelectedIndex))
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

    Private Sub txtSICOSS_Unidad_tiempo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSICOSS_Unidad_tiempo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

End Class
