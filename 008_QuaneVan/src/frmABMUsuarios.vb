' Maintains users, groups, user-to-group membership and per-group module permissions, reading
' lists straight from the SEGURIDAD_* tables through SqlClient and sending every change through
' mSeguridad. Loading fills the user, group and permission lists, then selecting a menu loads its
' modules, and selecting a module shows the actions that module allows and checks them from the
' chosen group's stored permissions. Ticking a permission box writes all five flags for that
' group, system, menu and module back as one row. The field bActualizar is shared between the
' module handler and the five checkbox handlers so that loading values does not write them back.
' Selection events chain: changing the user rebuilds the membership lists, and changing the
' permission group reruns the module handler.
Imports System.Data.SqlClient
Imports BrimeLin

Public Class frmABMUsuarios
    ''' <summary>
    ''' True means checkbox changes come from the user and must be saved. The module handler sets it
    ''' False while it assigns Checked from the database, so the five CheckedChanged handlers return
    ''' early instead of writing back the values just read.
    ''' </summary>
    Private bActualizar As Boolean = True

    ''' <summary>
    ''' Order matters: users are loaded before CargaListBoxGrupos, which splits groups by whatever
    ''' txtUsuario.Text holds at that moment. The permission group list is loaded before the menu
    ''' and module lists that the permission checkboxes depend on.
    ''' </summary>
    Private Sub frmABM_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call CargaUsuarios()

        Call CargaListBoxGrupos()

        Call CargaGrupos()

        ' *´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´*
        ' * SISTEMAS                                      *
        ' *________________________________________________*

        ' SUELDOS
        Me.txtSistemaPermisos.Items.Add("SUELDOS")
        ' Fills the permission-side group list, which is independent of the membership lists
        ' above.
        Call CargaGruposPermisos()
        ' MENU
        Me.txtMenuPermisos.Items.Clear()
        ' Fixed menu names, used as the MENU filter in txtMenuPermisos_SelectedIndexChanged. A
        ' module is listed only if its MENU value in SEGURIDAD_MODULOS equals one of these
        ' strings.
        Me.txtMenuPermisos.Items.Add("ARCHIVOS")
        Me.txtMenuPermisos.Items.Add("PERSONAL")
        Me.txtMenuPermisos.Items.Add("MOVIMIENTOS")
        Me.txtMenuPermisos.Items.Add("LISTADOS")
        Me.txtMenuPermisos.Items.Add("CONTABILIDAD")
        Me.txtMenuPermisos.Items.Add("HERRAMIENTAS")
        Me.txtMenuPermisos.Items.Add("SEGURIDAD")
        Me.txtMenuPermisos.Items.Add("ORGANIZACIONES")

        ' Loads every module of the current system text across all menus. The menu selection two
        ' lines below raises txtMenuPermisos_SelectedIndexChanged, which replaces this list with
        ' the modules of the first menu only.
        Call CargaModulosPermisos()

        ' Picks the first system and then the first menu. The menu assignment fires its
        ' SelectedIndexChanged handler, so the module list the user first sees is filtered by
        ' both.
        Me.txtSistemaPermisos.SelectedIndex = 0
        Me.txtMenuPermisos.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Lists modules for the selected system only, sorted by MODULO. The system text is passed as a
    ''' parameter rather than concatenated into the SQL.
    ''' </summary>
    Private Sub CargaModulosPermisos()

        Me.txtModulosPermisos.Items.Clear()

        Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            conn.Open()
            Using cmm As New SqlCommand("SELECT * FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA ORDER BY MODULO", conn)
                cmm.Parameters.AddWithValue("@SISTEMA", Me.txtSistemaPermisos.Text)
                Dim dr As SqlDataReader = cmm.ExecuteReader
                While dr.Read
                    Me.txtModulosPermisos.Items.Add(dr("modulo").ToString)
                End While
            End Using
        End Using

    End Sub
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click

        Me.Close()

    End Sub
    ''' <summary>
    ''' Rebuilds the user combo from every row of SEGURIDAD_USUARIOS, in the order the server
    ''' returns them, because the query has no ORDER BY. Clearing Items first also drops the current
    ''' selection.
    ''' </summary>
    Private Sub CargaUsuarios()

        Me.txtUsuario.Items.Clear()

        Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            conn.Open()
            Using cmm As New SqlCommand("SELECT * FROM SEGURIDAD_USUARIOS", conn)
                Dim dr As SqlDataReader = cmm.ExecuteReader
                While dr.Read
                    Me.txtUsuario.Items.Add(dr("usuario").ToString)
                End While
            End Using
        End Using

    End Sub
    ''' <summary>
    ''' Splits all groups into two lists for the current user. txtGrupoUsuarios1 gets the groups the
    ''' user is not in, and txtGrupoUsuarios2 gets the groups the user belongs to. For example, with
    ''' groups A, B and C and the user only in B, list 1 holds A and C and list 2 holds B. It makes
    ''' one membership lookup per group while the reader is still open. The vincular and desvincular
    ''' buttons rely on this split.
    ''' </summary>
    Private Sub CargaListBoxGrupos()

        Dim bPertenece As Boolean
        Me.txtGrupoUsuarios1.Items.Clear()
        Me.txtGrupoUsuarios2.Items.Clear()


        Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            conn.Open()
            Using cmm As New SqlCommand("SELECT * FROM SEGURIDAD_GRUPOS", conn)
                Dim dr As SqlDataReader = cmm.ExecuteReader
                While dr.Read

                    ' *´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´*
                    ' * Verifica si el usuario está en el grupo*
                    ' *_________________________________________*
                    bPertenece = mSeguridad.EXISTE_SEGURIDAD_USUARIOS_GRUPOS(Me.txtUsuario.Text, dr("grupo").ToString)
                    ' A group goes to exactly one of the two lists, so every group appears once
                    ' across them.
                    If bPertenece = False Then
                        Me.txtGrupoUsuarios1.Items.Add(dr("grupo").ToString)
                    Else
                        Me.txtGrupoUsuarios2.Items.Add(dr("grupo").ToString)
                    End If
                End While
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Fills the group combo used for deleting groups and showing their comments. It runs the same
    ''' query as CargaGruposPermisos, but feeds a different control.
    ''' </summary>
    Private Sub CargaGrupos()

        Me.txtGrupo.Items.Clear()

        Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            conn.Open()
            Using cmm As New SqlCommand("SELECT * FROM SEGURIDAD_GRUPOS", conn)
                Dim dr As SqlDataReader = cmm.ExecuteReader
                While dr.Read
                    Me.txtGrupo.Items.Add(dr("grupo").ToString)
                End While
            End Using
        End Using

    End Sub
    ''' <summary>
    ''' Fills the permission-side group combo. Inserting or deleting a group calls CargaGrupos, this
    ''' method and CargaListBoxGrupos together so the three lists stay consistent.
    ''' </summary>
    Private Sub CargaGruposPermisos()

        Me.txtGruposPermisos.Items.Clear()

        Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            conn.Open()
            Using cmm As New SqlCommand("SELECT * FROM SEGURIDAD_GRUPOS", conn)
                Dim dr As SqlDataReader = cmm.ExecuteReader
                While dr.Read
                    Me.txtGruposPermisos.Items.Add(dr("grupo").ToString)
                End While
            End Using
        End Using

    End Sub
    ''' <summary>
    ''' Captures the current user text before the modal dialog, so it can be put back after the
    ''' insert changes the combo text.
    ''' </summary>
    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevoUsuario.Click

        Dim sUsuario As String = Me.txtUsuario.Text
        Dim oFrm As New frmABMUsuariosNuevo
        oFrm.ShowDialog()
        ' Nothing is written when the dialog reports cancelado.
        If oFrm.cancelado = False Then

            ' *´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´*
            ' * Inserta Registro                      *
            ' *_______________________________________*
            Try
                ' The password goes through EncriptaPassword before it reaches the insert, so the
                ' plain text entered in the dialog is not passed on. The last argument is a fixed
                ' False.
                Call mSeguridad.INSERT_SEGURIDAD_USUARIO(oFrm.txtUsuario.Text, _
                                            Fenix_Encripta_Lib.oEncripta.EncriptaPassword(oFrm.txtPassord.Text), _
                                            oFrm.txtNombre.Text, _
                                            False)

                ' The new name is added to the combo directly rather than reloading it. Because
                ' this comes after the insert, a failed insert leaves the combo unchanged.
                Me.txtUsuario.Items.Add(oFrm.txtUsuario.Text)
                Me.txtUsuario.Text = oFrm.txtUsuario.Text

                MessageBox.Show("El registro ha sido insertado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                ' Any exception from the insert or the combo update is shown as a message instead
                ' of propagating out of the click handler.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
        ' here explicitly. This runs whether the dialog was cancelled or not.
        oFrm.Dispose()
        oFrm = Nothing
        ' Puts back the text captured before the dialog. After a successful insert, the combo
        ' therefore shows the previously selected user again, not the new one.
        Me.txtUsuario.Text = sUsuario

    End Sub

    ''' <summary>
    ''' Guards run in order: a user must be selected, a protected user cannot be deleted, and the
    ''' user must confirm. Only after all three does the delete run.
    ''' </summary>
    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrarUsuaro.Click

        If Me.txtUsuario.Text = "" Then
            MessageBox.Show("Seleccione un Usuario.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' *´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´*
        ' * Verifica si es PROTEGIDO                   * 
        ' *__________________________________________* 
        If mSeguridad.SELECT_SEGURIDAD_USUARIOS_PROTEGIDO(Me.txtUsuario.Text) = True Then
            MessageBox.Show("El usuario está protegido por el Sistema.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' Button2 makes No the default, so pressing Enter cancels the delete.
        If MessageBox.Show("Éstá seguro que desea Borrar el Usuario?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Call mSeguridad.DELETE_SEGURIDAD_USUARIO(Me.txtUsuario.Text)

        ' Reloads from the table instead of removing one item, so the combo mirrors what is left
        ' after the delete.
        Call CargaUsuarios()

        ' Leaves no user selected, so the deleted name is not left as the current text.
        Me.txtUsuario.SelectedIndex = -1

        MessageBox.Show("El registro ha sido Borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Requires a selected user. The new password comes from txtPassword1 of the dialog and is
    ''' encrypted before the update, through Fenix_Encripta_Lib.Module1 rather than the oEncripta
    ''' member used when inserting.
    ''' </summary>
    Private Sub cmdCambiarPassword_Click(sender As Object, e As EventArgs) Handles cmdCambiarPassword.Click

        If Me.txtUsuario.Text = "" Then
            MessageBox.Show("Seleccione un Usuario.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim oFrm As New frmABMUsuariosCambiarPassword
        oFrm.ShowDialog()
        If oFrm.cancelado = False Then

            ' *´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´*
            ' * Actualiza Registro                    *
            ' *_______________________________________*
            Try
                ' Only the password column is changed for this user, so the user list needs no
                ' reload.
                Call mSeguridad.CAMBIA_PASSWORD_SEGURIDAD_USUARIOS(Me.txtUsuario.Text, _
                                                        Fenix_Encripta_Lib.Module1.EncriptaPassword(oFrm.txtPassword1.Text))

                MessageBox.Show("La contraseña ha sido cambiada.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        ' Disposed explicitly because ShowDialog does not dispose the form on close.
        oFrm.Dispose()
        oFrm = Nothing

    End Sub

    ''' <summary>
    ''' Each new user selection rebuilds both membership lists for that user.
    ''' </summary>
    Private Sub txtUsuario_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtUsuario.SelectedIndexChanged
        Call CargaListBoxGrupos()
    End Sub

    ''' <summary>
    ''' Like the new-user handler, this saves the user text first and restores it at the end, after
    ''' the group reloads.
    ''' </summary>
    Private Sub cmdNuevoGrupo_Click(sender As Object, e As EventArgs) Handles cmdNuevoGrupo.Click
        Dim sUsuario As String = Me.txtUsuario.Text
        Dim oFrm As New frmABMUsuariosNuevoGrupo
        oFrm.ShowDialog()
        If oFrm.cancelado = False Then

            ' *´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´*
            ' * Inserta Registro                      *
            ' *_______________________________________*
            Try
                ' The group name and comments come from the dialog. The three group lists are
                ' reloaded only if the insert succeeds, because an exception skips straight to the
                ' message.
                Call mSeguridad.INSERT_SEGURIDAD_GRUPOS(oFrm.txtGrupo.Text, _
                                            oFrm.txtComentarios.Text)

                Call CargaGrupos()
                Call CargaGruposPermisos()
                ' Rebuilt last so the new group appears on the not-a-member side for the current
                ' user.
                Call CargaListBoxGrupos()


                MessageBox.Show("El registro ha sido insertado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        oFrm.Dispose()
        oFrm = Nothing

        Me.txtUsuario.Text = sUsuario

    End Sub

    ''' <summary>
    ''' Guards run in order: a group must be selected, a protected group cannot be deleted, no user
    ''' may still belong to it, and the user must confirm. For example, a group with a count of 2 in
    ''' SEGURIDAD_USUARIOS_GRUPOS stops at the third guard.
    ''' </summary>
    Private Sub cmdBorrarGrupo_Click(sender As Object, e As EventArgs) Handles cmdBorrarGrupo.Click

        If Me.txtGrupo.Text = "" Then
            MessageBox.Show("Seleccione un grupo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' *´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´*
        ' * Verifica si es PROTEGIDO                   * 
        ' *__________________________________________* 
        If mSeguridad.SELECT_SEGURIDAD_GRUPOS_PROTEGIDO(Me.txtGrupo.Text) = True Then
            MessageBox.Show("El grupo está protegido por el Sistema.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' *´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´*
        ' * Verifica si tiene usuarios                 * 
        ' *__________________________________________* 
        Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            conn.Open()
            Using cmm As New SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_USUARIOS_GRUPOS WHERE GRUPO = @GRUPO", conn)
                cmm.Parameters.AddWithValue("@GRUPO", Me.txtGrupo.Text)
                ' ExecuteScalar returns the single COUNT(*) value, and CInt turns it into a number
                ' for the comparison.
                If CInt(cmm.ExecuteScalar) > 0 Then
                    MessageBox.Show("No puede borrar el grupo porque hay usuarios vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Exit Sub inside Using still disposes the command and connection before
                    ' leaving.
                    Exit Sub
                End If
            End Using
        End Using

        If MessageBox.Show("Éstá seguro que desea Borrar el grupo?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Call mSeguridad.DELETE_SEGURIDAD_GRUPOS(Me.txtGrupo.Text)
        ' Clears the comments box because it showed the group just deleted.
        Me.txtComentariosGrupos.Text = ""

        ' All three group lists are reloaded so the deleted group disappears from group
        ' management, permissions and membership alike.
        Call CargaGrupos()
        Call CargaGruposPermisos()
        Call CargaListBoxGrupos()


        MessageBox.Show("El registro ha sido Borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Links the selected user to the group currently selected in txtGrupoUsuarios1, the
    ''' not-a-member list. The rebuild then moves that group into txtGrupoUsuarios2.
    ''' </summary>
    Private Sub cmdVincularGrupo_Click(sender As Object, e As EventArgs) Handles cmdVincularGrupoUsuarios.Click

        If Me.txtUsuario.Text = "" Then
            Exit Sub
        End If

        Call mSeguridad.INSERT_SEGURIDAD_USUARIOS_GRUPOS(Me.txtUsuario.Text, Me.txtGrupoUsuarios1.Text)
        Call CargaListBoxGrupos()

    End Sub

    ''' <summary>
    ''' Reloads modules filtered by both system and menu, replacing the system-wide list from
    ''' CargaModulosPermisos. Both values are passed as parameters.
    ''' </summary>
    Private Sub txtMenuPermisos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtMenuPermisos.SelectedIndexChanged

        Me.txtModulosPermisos.Items.Clear()

        Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            conn.Open()
            Using cmm As New SqlCommand("SELECT * FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU ORDER BY MODULO", conn)
                cmm.Parameters.AddWithValue("@SISTEMA", Me.txtSistemaPermisos.Text)
                cmm.Parameters.AddWithValue("@MENU", Me.txtMenuPermisos.Text)
                Dim dr As SqlDataReader = cmm.ExecuteReader
                While dr.Read
                    Me.txtModulosPermisos.Items.Add(dr("modulo").ToString)
                End While
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Works in two phases. First it sets visibility from the module definition, so only the
    ''' actions the module supports are shown. Then it sets Checked from the selected group's stored
    ''' permissions. For example, a module that allows only ingreso and imprimir hides the other
    ''' three boxes, and if the group has ingreso, only chkIngreso is checked.
    ''' </summary>
    Private Sub txtModulosPermisos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtModulosPermisos.SelectedIndexChanged

        ' *´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´´*
        ' * Chequea los permisos que puede tener el grupo*
        ' *____________________________________________*
        Me.chkIngreso.Visible = mSeguridad.SELECT_SEGURIDAD_MODULOS_INGRESO(Me.txtSistemaPermisos.Text, _
                                                           Me.txtMenuPermisos.Text, _
                                                           Me.txtModulosPermisos.Text)

        ' Each action is looked up by system, menu and module, without the group, because
        ' visibility depends only on the module.
        Me.chkAgregar.Visible = mSeguridad.SELECT_SEGURIDAD_MODULOS_AGREGAR(Me.txtSistemaPermisos.Text, _
                                                           Me.txtMenuPermisos.Text, _
                                                           Me.txtModulosPermisos.Text)
        Me.chkModificar.Visible = mSeguridad.SELECT_SEGURIDAD_MODULOS_MODIFICAR(Me.txtSistemaPermisos.Text, _
                                                           Me.txtMenuPermisos.Text, _
                                                           Me.txtModulosPermisos.Text)
        Me.chkBorrar.Visible = mSeguridad.SELECT_SEGURIDAD_MODULOS_BORRAR(Me.txtSistemaPermisos.Text, _
                                                           Me.txtMenuPermisos.Text, _
                                                           Me.txtModulosPermisos.Text)
        Me.chkImprimir.Visible = mSeguridad.SELECT_SEGURIDAD_MODULOS_IMPRIMIR(Me.txtSistemaPermisos.Text, _
                                                           Me.txtMenuPermisos.Text, _
                                                           Me.txtModulosPermisos.Text)

        ' Suppresses the CheckedChanged handlers while the five boxes are set from the database,
        ' so loading a module does not insert or update permission rows.
        bActualizar = False

        ' These lookups add the permission group to the key. A box is set from the stored value
        ' even when it was hidden above.
        Me.chkIngreso.Checked = mSeguridad.SELECT_SEGURIDAD_PERMISOS_INGRESO(Me.txtGruposPermisos.Text, _
                                                           Me.txtSistemaPermisos.Text, _
                                                           Me.txtMenuPermisos.Text, _
                                                           Me.txtModulosPermisos.Text)

        Me.chkAgregar.Checked = mSeguridad.SELECT_SEGURIDAD_PERMISOS_AGREGAR(Me.txtGruposPermisos.Text, _
                                                           Me.txtSistemaPermisos.Text, _
                                                           Me.txtMenuPermisos.Text, _
                                                           Me.txtModulosPermisos.Text)
        Me.chkModificar.Checked = mSeguridad.SELECT_SEGURIDAD_PERMISOS_MODIFICAR(Me.txtGruposPermisos.Text, _
                                                           Me.txtSistemaPermisos.Text, _
                                                           Me.txtMenuPermisos.Text, _
                                                           Me.txtModulosPermisos.Text)
        Me.chkBorrar.Checked = mSeguridad.SELECT_SEGURIDAD_PERMISOS_BORRAR(Me.txtGruposPermisos.Text, _
                                                           Me.txtSistemaPermisos.Text, _
                                                           Me.txtMenuPermisos.Text, _
                                                           Me.txtModulosPermisos.Text)
        Me.chkImprimir.Checked = mSeguridad.SELECT_SEGURIDAD_PERMISOS_IMPRIMIR(Me.txtGruposPermisos.Text, _
                                                           Me.txtSistemaPermisos.Text, _
                                                           Me.txtMenuPermisos.Text, _
                                                           Me.txtModulosPermisos.Text)
        ' From here on, checkbox changes are treated as user edits again.
        bActualizar = True
    End Sub

    ''' <summary>
    ''' Saves permissions as an upsert. If a row exists for this group, system, menu and module it
    ''' is updated; otherwise one is inserted. Either way all five current checkbox states are
    ''' written, not just this one, so a single click stores the full row.
    ''' </summary>
    Private Sub chkIngreso_CheckedChanged(sender As Object, e As EventArgs) Handles chkIngreso.CheckedChanged

        ' Skips the write while txtModulosPermisos_SelectedIndexChanged is loading values.
        If bActualizar = False Then
            Exit Sub
        End If

        If mSeguridad.EXISTE_SEGURIDAD_PERMISOS(Me.txtGruposPermisos.Text, _
                                Me.txtSistemaPermisos.Text, _
                                Me.txtMenuPermisos.Text, _
                                Me.txtModulosPermisos.Text) = True Then

            Call mSeguridad.UPDATE_SEGURIDAD_PERMISOS(Me.txtGruposPermisos.Text, _
                                Me.txtSistemaPermisos.Text, _
                                Me.txtMenuPermisos.Text, _
                                Me.txtModulosPermisos.Text, _
                                Me.chkIngreso.Checked, _
                                Me.chkAgregar.Checked, _
                                Me.chkModificar.Checked, _
                                Me.chkBorrar.Checked, _
                                Me.chkImprimir.Checked)
        Else
            Call mSeguridad.INSERT_SEGURIDAD_PERMISOS(Me.txtGruposPermisos.Text, _
                                Me.txtSistemaPermisos.Text, _
                                Me.txtMenuPermisos.Text, _
                                Me.txtModulosPermisos.Text, _
                                Me.chkIngreso.Checked, _
                                Me.chkAgregar.Checked, _
                                Me.chkModificar.Checked, _
                                Me.chkBorrar.Checked, _
                                Me.chkImprimir.Checked)

        End If

    End Sub

    ''' <summary>
    ''' Same upsert as chkIngreso_CheckedChanged, writing all five flags. The five handlers must
    ''' stay identical so that every box saves the same row shape.
    ''' </summary>
    Private Sub chkAgregar_CheckedChanged(sender As Object, e As EventArgs) Handles chkAgregar.CheckedChanged

        If bActualizar = False Then
            Exit Sub
        End If

        If mSeguridad.EXISTE_SEGURIDAD_PERMISOS(Me.txtGruposPermisos.Text, _
                                Me.txtSistemaPermisos.Text, _
                                Me.txtMenuPermisos.Text, _
                                Me.txtModulosPermisos.Text) = True Then

            Call mSeguridad.UPDATE_SEGURIDAD_PERMISOS(Me.txtGruposPermisos.Text, _
                                Me.txtSistemaPermisos.Text, _
                                Me.txtMenuPermisos.Text, _
                                Me.txtModulosPermisos.Text, _
                                Me.chkIngreso.Checked, _
                                Me.chkAgregar.Checked, _
                                Me.chkModificar.Checked, _
                                Me.chkBorrar.Checked, _
                                Me.chkImprimir.Checked)

        Else

            Call mSeguridad.INSERT_SEGURIDAD_PERMISOS(Me.txtGruposPermisos.Text, _
                                 Me.txtSistemaPermisos.Text, _
                                 Me.txtMenuPermisos.Text, _
                                 Me.txtModulosPermisos.Text, _
                                 Me.chkIngreso.Checked, _
                                 Me.chkAgregar.Checked, _
                                 Me.chkModificar.Checked, _
                                 Me.chkBorrar.Checked, _
                                 Me.chkImprimir.Checked)
        End If

    End Sub

    ''' <summary>
    ''' Same upsert of all five flags, triggered by the Modificar box.
    ''' </summary>
    Private Sub chkModificar_CheckedChanged(sender As Object, e As EventArgs) Handles chkModificar.CheckedChanged

        If bActualizar = False Then
            Exit Sub
        End If

        If mSeguridad.EXISTE_SEGURIDAD_PERMISOS(Me.txtGruposPermisos.Text, _
                                Me.txtSistemaPermisos.Text, _
                                Me.txtMenuPermisos.Text, _
                                Me.txtModulosPermisos.Text) = True Then

            Call mSeguridad.UPDATE_SEGURIDAD_PERMISOS(Me.txtGruposPermisos.Text, _
                                Me.txtSistemaPermisos.Text, _
                                Me.txtMenuPermisos.Text, _
                                Me.txtModulosPermisos.Text, _
                                Me.chkIngreso.Checked, _
                                Me.chkAgregar.Checked, _
                                Me.chkModificar.Checked, _
                                Me.chkBorrar.Checked, _
                                Me.chkImprimir.Checked)
        Else
            Call mSeguridad.INSERT_SEGURIDAD_PERMISOS(Me.txtGruposPermisos.Text, _
                                 Me.txtSistemaPermisos.Text, _
                                 Me.txtMenuPermisos.Text, _
                                 Me.txtModulosPermisos.Text, _
                                 Me.chkIngreso.Checked, _
                                 Me.chkAgregar.Checked, _
                                 Me.chkModificar.Checked, _
                                 Me.chkBorrar.Checked, _
                                 Me.chkImprimir.Checked)

        End If

    End Sub

    ''' <summary>
    ''' Same upsert of all five flags, triggered by the Borrar box.
    ''' </summary>
    Private Sub chkBorrar_CheckedChanged(sender As Object, e As EventArgs) Handles chkBorrar.CheckedChanged

        If bActualizar = False Then
            Exit Sub
        End If

        If mSeguridad.EXISTE_SEGURIDAD_PERMISOS(Me.txtGruposPermisos.Text, _
                                Me.txtSistemaPermisos.Text, _
                                Me.txtMenuPermisos.Text, _
                                Me.txtModulosPermisos.Text) = True Then

            Call mSeguridad.UPDATE_SEGURIDAD_PERMISOS(Me.txtGruposPermisos.Text, _
                                Me.txtSistemaPermisos.Text, _
                                Me.txtMenuPermisos.Text, _
                                Me.txtModulosPermisos.Text, _
                                Me.chkIngreso.Checked, _
                                Me.chkAgregar.Checked, _
                                Me.chkModificar.Checked, _
                                Me.chkBorrar.Checked, _
                                Me.chkImprimir.Checked)
        Else

            Call mSeguridad.INSERT_SEGURIDAD_PERMISOS(Me.txtGruposPermisos.Text, _
                                 Me.txtSistemaPermisos.Text, _
                                 Me.txtMenuPermisos.Text, _
                                 Me.txtModulosPermisos.Text, _
                                 Me.chkIngreso.Checked, _
                                 Me.chkAgregar.Checked, _
                                 Me.chkModificar.Checked, _
                                 Me.chkBorrar.Checked, _
                                 Me.chkImprimir.Checked)

        End If


    End Sub

    ''' <summary>
    ''' Same upsert of all five flags, triggered by the Imprimir box.
    ''' </summary>
    Private Sub chkImprimir_CheckedChanged(sender As Object, e As EventArgs) Handles chkImprimir.CheckedChanged

        If bActualizar = False Then
            Exit Sub
        End If

        If mSeguridad.EXISTE_SEGURIDAD_PERMISOS(Me.txtGruposPermisos.Text, _
                                Me.txtSistemaPermisos.Text, _
                                Me.txtMenuPermisos.Text, _
                                Me.txtModulosPermisos.Text) = True Then

            Call mSeguridad.UPDATE_SEGURIDAD_PERMISOS(Me.txtGruposPermisos.Text, _
                                Me.txtSistemaPermisos.Text, _
                                Me.txtMenuPermisos.Text, _
                                Me.txtModulosPermisos.Text, _
                                Me.chkIngreso.Checked, _
                                Me.chkAgregar.Checked, _
                                Me.chkModificar.Checked, _
                                Me.chkBorrar.Checked, _
                                Me.chkImprimir.Checked)

        Else

            Call mSeguridad.INSERT_SEGURIDAD_PERMISOS(Me.txtGruposPermisos.Text, _
                                Me.txtSistemaPermisos.Text, _
                                Me.txtMenuPermisos.Text, _
                                Me.txtModulosPermisos.Text, _
                                Me.chkIngreso.Checked, _
                                Me.chkAgregar.Checked, _
                                Me.chkModificar.Checked, _
                                Me.chkBorrar.Checked, _
                                Me.chkImprimir.Checked)

        End If

    End Sub

    ''' <summary>
    ''' Changing the permission group re-reads visibility and checked states for the same module
    ''' under the new group, by reusing the module handler.
    ''' </summary>
    Private Sub txtGruposPermisos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtGruposPermisos.SelectedIndexChanged
        Call txtModulosPermisos_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Removes the selected user from the group currently selected in txtGrupoUsuarios2, the member
    ''' list. The rebuild then moves that group back to txtGrupoUsuarios1.
    ''' </summary>
    Private Sub cmdDesvincularGrupoUsuarios_Click(sender As Object, e As EventArgs) Handles cmdDesvincularGrupoUsuarios.Click

        If Me.txtUsuario.Text = "" Then
            Exit Sub
        End If

        Call mSeguridad.DELETE_SEGURIDAD_USUARIOS_GRUPOS(Me.txtUsuario.Text, Me.txtGrupoUsuarios2.Text)  'NO CAMBIAR
        Call CargaListBoxGrupos()

    End Sub

    ''' <summary>
    ''' Clears the comments first, so an empty group selection leaves the box blank instead of
    ''' showing the previous group's text.
    ''' </summary>
    Private Sub txtGrupo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtGrupo.SelectedIndexChanged

        Me.txtComentariosGrupos.Text = ""

        If Me.txtGrupo.Text = "" Then
            Exit Sub
        End If

        ' Loads the stored comments of the newly selected group.
        Me.txtComentariosGrupos.Text = mSeguridad.SELECT_SEGURIDAD_GRUPOS_COMENTARIOS(Me.txtGrupo.Text)


    End Sub
End Class
