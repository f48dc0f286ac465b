' Keeps the LISTAS_CR table (code and description) up to date through a grid for browsing and two
' text boxes for editing. The field codigo links them: moving through the grid sets it and reloads
' the text boxes through Mostrar, Nuevo sets it to 0 to mean insert, and Modificar keeps it to
' mean update. Habilita switches between browse mode (grid and Panel1) and edit mode (text boxes
' and Panel2). After a save or delete, FillGrid reloads the table and selects the row whose code
' is in codigo again. Before each add, modify or delete, the form checks the user's permission
' through oSeguridad.
Imports System.Data.SqlClient
Imports BrimeLin
Imports BrimeLin.Module1
Imports QuaneVan

Public Class frmArchivosListas_cr
    ''' <summary>
    ''' Code of the selected record. A value of 0 means no record, or a new record that has not been
    ''' saved yet.
    ''' </summary>
    Private codigo As Short = 0

    Private Sub txtCodigo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDescripcion_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescripcion.GotFocus
        txtDescripcion.SelectAll()
    End Sub

    Private Sub txtDescripcion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' In edit mode the grid is disabled, so a change of selection cannot overwrite codigo while
    ''' the user is typing.
    ''' </summary>
    Public Sub Habilita(ByVal habilitar As Boolean)
        dg.Enabled = Not habilitar
        txtCodigo.Enabled = habilitar
        txtDescripcion.Enabled = habilitar

        Panel1.Visible = Not habilitar
        Panel2.Visible = habilitar
    End Sub

    Private Sub frmArchivosListas_cr_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 saves only while Panel2 is visible, that is, in edit mode.
        If e.KeyCode = Keys.F12 AndAlso Panel2.Visible Then cmdGrabar_Click(sender, e)
    End Sub

    Private Sub frmArchivosAreas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0 : Me.Left = 0
        FillGrid()
    End Sub

    Private Sub FillGrid()
        ' Copied first because binding the grid can raise CurrentCellChanged, which overwrites
        ' codigo with the code of whichever row becomes current.
        Dim codigo_actual As Short = codigo

        Using cnApp As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnApp.Open()
            Dim appsDataTable As New DataTable
            Dim sqlCmd As String = "SELECT * FROM LISTAS_CR ORDER BY CODIGO"
            Dim appsComm As New SqlDataAdapter(sqlCmd, cnApp)
            appsComm.Fill(appsDataTable)
            ' DefaultView.Find searches on the sort key, so the view must be sorted by CODIGO. The
            ' grid is bound to this same view, so the index Find returns is also the grid row
            ' index.
            appsDataTable.DefaultView.Sort = "CODIGO"
            dg.DataSource = appsDataTable.DefaultView
            If codigo_actual <> 0 Then
                ' For example, after inserting code 7, codigo_actual is 7 and Find(7) gives that
                ' row's position. Setting CurrentCell there selects the row, which fires
                ' CurrentCellChanged and Mostrar.
                dg.CurrentCell = dg.Rows(appsDataTable.DefaultView.Find(codigo_actual)).Cells(0)
            End If
        End Using
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "ARCHIVOS", "LISTAS DE ACREDITACION DE SUELDOS") Then
            Habilita(True)
            codigo = 0
            Limpiar()
            txtCodigo.Focus()
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' When a new record is cancelled, codigo is 0, so the form falls back to the grid's
        ' current row and shows it again. If the grid has no rows, the boxes are simply cleared.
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
    End Sub

    Private Sub Mostrar()
        Using cnApp As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnApp.Open()
            ' codigo is a Short, so it is always joined into the query as plain digits.
            Dim cmd As String = "SELECT * FROM LISTAS_CR WHERE CODIGO = " & codigo
            Using co As New SqlCommand(cmd, cnApp)
                Dim dr As SqlDataReader = co.ExecuteReader
                ' If the code no longer exists in the table, the boxes are emptied instead of
                ' keeping stale values.
                If Not dr.Read() Then
                    Limpiar()
                    Exit Sub
                End If

                txtCodigo.Text = dr("codigo").ToString
                txtDescripcion.Text = dr("descripcion").ToString
            End Using
        End Using
    End Sub

    Private Sub dg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.CurrentCellChanged
        If Not IsNothing(dg.CurrentRow) Then
            ' Every change of grid selection reloads the record from the database instead of
            ' reading the grid cells.
            codigo = dg.CurrentRow.Cells("dgcCodigo").Value
            Mostrar()
        End If
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "LISTAS DE ACREDITACION DE SUELDOS") Then
            If codigo <> 0 Then
                Mostrar()
                Habilita(True)
                ' The code is the key, so it is locked while modifying and the UPDATE goes to the
                ' existing row.
                txtCodigo.Enabled = False
                txtDescripcion.Focus()
            End If
        End If
    End Sub

    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "ARCHIVOS", "LISTAS DE ACREDITACION DE SUELDOS") Then
            If codigo <> 0 Then
                Using cnApp As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cnApp.Open()
                    ' Deletion is refused while any active LEGAJOS row points to this list.
                    ' Inactive ones do not block it.
                    Using co As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS WHERE ACTIVO = 1 AND CODIGO_LISTA_CR = " & codigo.ToString, cnApp)
                        If CLng(co.ExecuteScalar) > 0 Then
                            MessageBox.Show("No puede eliminar el registro. Existen Legajos que están relacionados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    End Using
                End Using

                ' The default button is No, so pressing Enter does not delete.
                If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

                Try
                    oLISTAS_CR.DELETE(codigo)
                    ' Reset before reloading so that FillGrid does not try to select the deleted
                    ' code.
                    codigo = 0
                    FillGrid()
                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Dim cod As Short

        ' IsNumeric also accepts text such as "1.5" or "40000", but Short.TryParse rejects both
        ' ("40000" is above 32767), so the later Short.Parse calls cannot fail.
        If Not IsNumeric(txtCodigo.Text) OrElse Not Short.TryParse(txtCodigo.Text, cod) Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus() : Exit Sub
        End If

        If txtDescripcion.Text = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus() : Exit Sub
        End If

        ' The duplicate check runs only in insert mode. In update mode the code box is locked to
        ' the existing code.
        If codigo = 0 AndAlso oLISTAS_CR.EXISTE(Short.Parse(txtCodigo.Text)) Then
            MessageBox.Show("Código duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtCodigo.Focus() : Exit Sub
        End If

        If codigo = 0 Then
            Try
                oLISTAS_CR.INSERT(Short.Parse(txtCodigo.Text), txtDescripcion.Text)
                Habilita(False)
                ' Storing the new code makes FillGrid select the row that was just inserted.
                codigo = Short.Parse(txtCodigo.Text)
                FillGrid()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            Try
                oLISTAS_CR.UPDATE(Short.Parse(txtCodigo.Text), txtDescripcion.Text)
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
End Class
