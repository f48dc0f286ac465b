' Maintains the rows of TIPOS_LIQUIDACION, keyed by their description, through a grid and a set of
' editors. The field descripcion holds the key of the selected row: grid selection sets it and
' Mostrar loads that row into the editors, while an empty value means a new record. Habilita
' switches between browse mode (grid and Panel1) and edit mode (editors and Panel2). Saving calls
' oTIPOS_LIQUIDACION INSERT or UPDATE depending on that key, and FillGrid then reloads the grid
' and reselects the row. Deletion first checks CONCEPTOS_TIPOS_LIQUIDACION for linked rows and
' runs inside a transaction.
Imports BrimeLin

Public Class frmArchivosTiposLiquidaion

    ''' <summary>
    ''' Key of the displayed row. An empty string means no row is selected or a new record is being
    ''' entered, and cmdGrabar uses that to choose between insert and update.
    ''' </summary>
    Private descripcion As String = ""

    Private Sub frmArchivosTiposLiquidaion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' Binding the grid can raise CurrentCellChanged and fill the editors, so Habilita(False)
        ' comes afterwards to lock them for browsing.
        FillGrid()

        Habilita(False)
    End Sub

    ''' <summary>
    ''' The grid is disabled while the editors are enabled, so a selection change cannot overwrite
    ''' descripcion during an edit.
    ''' </summary>
    Private Sub Habilita(ByVal habilitar As Boolean)
        txtDescripcion.Enabled = habilitar
        txtClase.Enabled = habilitar
        chkLicencias.Enabled = habilitar
        chkGenerar_F1357.Enabled = habilitar
        Panel1.Visible = Not habilitar
        Panel2.Visible = habilitar
        dg.Enabled = Not habilitar
    End Sub

    Private Sub Limpiar()
        txtDescripcion.Text = ""
        txtClase.SelectedIndex = -1
        chkLicencias.Checked = False
        ' New records start with Generar_F1357 checked.
        chkGenerar_F1357.Checked = True
    End Sub

    Private Sub Mostrar()
        ' When no row matches descripcion, the editors are cleared instead of keeping stale
        ' values.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT * FROM TIPOS_LIQUIDACION WHERE DESCRIPCION = @DESCRIPCION", cn)
                cm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If Not dr.Read() Then
                    Limpiar()
                    Exit Sub
                End If
                txtDescripcion.Text = dr("DESCRIPCION").ToString
                ' CLASE is stored as an index into txtClase's items, so a stored 2 selects the
                ' third item. cmdGrabar writes SelectedIndex back the same way.
                txtClase.SelectedIndex = CInt(dr("CLASE"))
                chkLicencias.Checked = CBool(dr("LICENCIAS"))
                chkGenerar_F1357.Checked = CBool(dr("GENERAR_F1357"))
                dr.Close()
            End Using
        End Using
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "TIPOS DE LIQUIDACION") Then
            If descripcion <> "" Then
                Habilita(True)
                ' The description is the row key, so it stays locked while modifying.
                txtDescripcion.Enabled = False
                txtClase.Focus()
            End If
        End If
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "ARCHIVOS", "TIPOS DE LIQUIDACION") Then
            ' Clearing the key marks the next save as an insert.
            descripcion = ""
            Limpiar()
            Habilita(True)
            txtDescripcion.Focus()
        End If
    End Sub

    Private Sub FillGrid()
        ' The key is copied first because binding the grid can raise dg_CurrentCellChanged, which
        ' overwrites descripcion with whichever row becomes current.
        Dim desc As String = descripcion
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM TIPOS_LIQUIDACION", cn)
                Dim dt As New DataTable
                da.Fill(dt)
                ' Find searches on the view's sort column, and the grid is bound to the same
                ' sorted view. As a result, the index Find returns is also the grid row index.
                dt.DefaultView.Sort = "DESCRIPCION"
                dg.DataSource = dt.DefaultView
                If desc <> "" Then
                    dg.CurrentCell = dg.Rows(dt.DefaultView.Find(desc)).Cells(0)
                End If
            End Using
        End Using
    End Sub

    Private Sub dg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.CurrentCellChanged
        ' CurrentRow is Nothing when the grid has no rows.
        If Not IsNothing(dg.CurrentRow) Then
            descripcion = dg.CurrentRow.Cells("dgcDescripcion").Value.ToString
            Mostrar()
        End If
    End Sub

    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "ARCHIVOS", "TIPOS DE LIQUIDACION") Then
            If descripcion <> "" Then
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cn.Open()
                    ' If any concepts reference this type, the user is warned that the links will
                    ' be removed. Answering No aborts before the delete confirmation appears.
                    Using cm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM CONCEPTOS_TIPOS_LIQUIDACION WHERE TIPO = @TIPO", cn)
                        cm.Parameters.AddWithValue("@TIPO", descripcion)
                        If CInt(cm.ExecuteScalar) > 0 Then
                            If MessageBox.Show("Existen conceptos vinculados al Tipo de liquidación. Si continúa se eliminarán todos los vículos hallados." & vbCrLf & vbCrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Stop) = Windows.Forms.DialogResult.No Then
                                Exit Sub
                            End If
                        End If
                    End Using
                End Using

                ' The default button is No, and any answer other than No goes ahead with the
                ' delete.
                If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()
                        Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction
                        Try
                            oTIPOS_LIQUIDACION.DELETE(tr, descripcion)
                            tr.Commit()
                            ' The key is cleared before reloading so FillGrid does not try to
                            ' reselect the deleted row.
                            descripcion = ""
                            FillGrid()
                            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Try
                                ' An exception from Rollback is discarded, so the message already
                                ' shown stays the only one.
                                tr.Rollback()
                            Catch exr As Exception

                            End Try
                        End Try
                    End Using
                End If
            End If
        End If
    End Sub

    Private Sub txtClase_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtClase.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDescripcion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtDescripcion.Focus()
            Exit Sub
        End If

        If txtClase.SelectedIndex = -1 Then
            MessageBox.Show("Indique la clase de liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtClase.Focus()
            Exit Sub
        End If

        ' The duplicate check runs only for new records. An update keeps the locked description,
        ' so it cannot collide.
        If descripcion = "" And oTIPOS_LIQUIDACION.EXISTE(txtDescripcion.Text) Then
            MessageBox.Show("Tipo de liquidación duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtDescripcion.Focus()
            Exit Sub
        End If

        Try
            If descripcion = "" Then
                oTIPOS_LIQUIDACION.INSERT(txtDescripcion.Text, CShort(txtClase.SelectedIndex), chkLicencias.Checked, chkGenerar_F1357.Checked)
            Else
                oTIPOS_LIQUIDACION.UPDATE(txtDescripcion.Text, CShort(txtClase.SelectedIndex), chkLicencias.Checked, chkGenerar_F1357.Checked)
            End If

            Habilita(False)
            ' The key is set to the saved description so FillGrid reselects and redisplays the row
            ' that was just written.
            descripcion = txtDescripcion.Text
            FillGrid()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Habilita(False)
        ' When a new record is cancelled, the key falls back to the grid's current row so the
        ' editors show that record again rather than blanks.
        If descripcion = "" AndAlso Not IsNothing(dg.CurrentRow) Then descripcion = dg.CurrentRow.Cells("dgcDescripcion").Value.ToString
        If descripcion = "" Then
            Limpiar()
        Else
            Mostrar()
        End If
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
