' A Windows form for maintaining named formula functions stored in the FORMULAS_FUNCIONES table. A
' list view shows the stored rows, and selecting one loads it into the name and formula boxes. The
' New, Modify, Save, Cancel and Delete buttons drive an edit mode that Habilitar turns on and off.
' The field Nombre holds the selected function's name and is the state the handlers share; an
' empty value means nothing is selected or a new entry is being typed. Before anything is saved,
' the formula is compiled together with all other stored functions through oCompiladorLiquidacion,
' and the save goes ahead only if that whole set compiles.
Imports BrimeLin
Imports System.Data.SqlClient
Imports SM.Clases

Public Class frmArchivosConceptos_funciones
    ''' <summary>
    ''' Name of the record currently shown. Modify and Delete refuse to act while it is empty, and
    ''' Cancel uses it to choose between clearing the boxes and reloading the record.
    ''' </summary>
    Dim Nombre As String = ""

    ''' <summary>
    ''' Edit mode enables the inputs and Panel2 and disables the list, so a list click cannot
    ''' overwrite the fields while the user is typing; browse mode does the reverse.
    ''' </summary>
    Private Sub Habilitar(habilita As Boolean)
        txtNombre.Enabled = habilita
        txtFormula.Enabled = habilita
        cmdCompilar.Enabled = habilita

        lv.Enabled = Not habilita
        Panel1.Visible = Not habilita
        Panel2.Visible = habilita
    End Sub

    Private Sub frmArchivosConceptos_funciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Habilitar(False)

        CargarLV()

    End Sub

    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        ' Clearing Nombre marks the entry as new, so Cancel will empty the boxes instead of
        ' reloading a stored record.
        Nombre = ""
        Limpiar()
        Habilitar(True)

        txtNombre.Focus()

    End Sub

    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If Nombre = "" Then
            MessageBox.Show("Debe seleccionar un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Reloading from the database discards any unsaved text left in the boxes.
        Mostrar()
        Habilitar(True)

        ' The name is the key used by EXISTE, UPDATE and the list lookup, so it stays locked while
        ' modifying.
        txtNombre.Enabled = False

        txtFormula.Focus()

    End Sub

    Private Sub txtFormula_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFormula.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        If txtNombre.Text = "" Then
            MessageBox.Show("Falta el nombre.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNombre.Focus()
            Exit Sub
        End If

        If txtFormula.Text = "" Then
            MessageBox.Show("Falta la fórmula.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFormula.Focus()
            Exit Sub
        End If

        ' Compiling comes before any write; if it fails, the compiler's error text is shown and
        ' nothing is stored.
        If Not Compilar() Then
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Whether the name exists decides between insert and update, so a new entry typed with an
        ' existing name updates that row.
        If Not oFORMULAS_FUNCIONES.EXISTE(txtNombre.Text) Then

            Try
                oFORMULAS_FUNCIONES.INSERT(txtNombre.Text, txtFormula.Text)

                ' The whole list is reloaded so the new item appears. Nombre is set afterwards, so
                ' a later Cancel reloads this record.
                CargarLV()

                Habilitar(False)
                Nombre = txtNombre.Text

                MessageBox.Show("Registro grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else

            Try
                oFORMULAS_FUNCIONES.UPDATE(txtNombre.Text, txtFormula.Text)
                ' Only the formula column, subitem 2, is patched in place. Find matches the item
                ' key, which CargarLV sets to the name.
                lv.Items.Find(txtNombre.Text, False)(0).SubItems(2).Text = txtFormula.Text

                Habilitar(False)

                MessageBox.Show("Registro grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    Private Sub txtNombre_LostFocus(sender As Object, e As EventArgs) Handles txtNombre.LostFocus
        ' Leading and trailing spaces are stripped when the box loses focus, so "  SUELDO "
        ' becomes "SUELDO".
        txtNombre.Text = LTrim(RTrim(txtNombre.Text))

    End Sub

    Private Sub cmdCompilar_Click(sender As Object, e As EventArgs) Handles cmdCompilar.Click
        If Compilar() Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Starts a fresh compiler session and adds one dynamic function per stored row, skipping the
    ''' row named in txtNombre. It then adds the edited formula, so the edited version replaces its
    ''' stored copy. The result is saved before TerminaCompilador closes the session.
    ''' </summary>
    Private Function Compilar() As Boolean
        oCompiladorLiquidacion.IniciaCompilador()

        Using db As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            db.Open()

            ' Excluding the current name keeps the stored version and the edited version from both
            ' being generated under the same name.
            Using cmd As New SqlCommand("SELECT * FROM FORMULAS_FUNCIONES WHERE NOMBRE <> @NOMBRE", db)

                cmd.Parameters.AddWithValue("@NOMBRE", txtNombre.Text)

                Dim dr As SqlDataReader = cmd.ExecuteReader

                While dr.Read
                    oCompiladorLiquidacion.GenerarFuncionDinamica(dr("nombre").ToString(), dr("formula").ToString())
                End While

                dr.Close()
            End Using
        End Using

        oCompiladorLiquidacion.GenerarFuncionDinamica(txtNombre.Text, txtFormula.Text)

        Dim b As Boolean = oCompiladorLiquidacion.CompilarCodigoDinamico
        oCompiladorLiquidacion.TerminaCompilador()

        Return b

    End Function

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        If Nombre = "" Then
            Limpiar()
        Else
            Mostrar()
        End If

        Habilitar(False)
    End Sub

    ''' <summary>
    ''' Reads the row whose name equals Nombre and fills both boxes from it.
    ''' </summary>
    Private Sub Mostrar()
        Using db As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            db.Open()

            Using cmd As New SqlCommand("SELECT * FROM FORMULAS_FUNCIONES WHERE NOMBRE = @NOMBRE", db)

                cmd.Parameters.AddWithValue("@NOMBRE", Nombre)

                Dim dr As SqlDataReader = cmd.ExecuteReader

                dr.Read()

                txtNombre.Text = dr("nombre").ToString()
                txtFormula.Text = dr("formula").ToString()

                dr.Close()
            End Using
        End Using

    End Sub

    Private Sub Limpiar()
        txtNombre.Text = ""
        txtFormula.Text = ""
    End Sub

    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click

        If Nombre = "" Then
            MessageBox.Show("Debe seleccionar un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The default button is No, so pressing Enter cancels the deletion.
        If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            ' The database row goes first. Then the list item is found by its key and removed, and
            ' Nombre is reset, so Modify and Delete need a new selection.
            oFORMULAS_FUNCIONES.DELETE(Nombre)
            Dim lvi As ListViewItem = lv.Items.Find(Nombre, False)(0)
            lv.Items.Remove(lvi)

            Limpiar()
            Nombre = ""

            MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        ' This event also fires when the selection is cleared. Exiting on a zero count keeps the
        ' previous Nombre.
        If lv.SelectedItems.Count = 0 Then Exit Sub

        ' Subitem 1 holds the name, because the item's own text is left empty by CargarLV.
        Nombre = lv.SelectedItems(0).SubItems(1).Text
        Mostrar()

    End Sub

    Private Sub CargarLV()
        lv.Items.Clear()

        Using db As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            db.Open()

            Using cmd As New SqlCommand("SELECT * FROM FORMULAS_FUNCIONES ORDER BY NOMBRE", db)

                Dim dr As SqlDataReader = cmd.ExecuteReader

                While dr.Read
                    ' The item key is the name, its text is empty and its image index is 0.
                    ' Subitem 1 shows the name and subitem 2 the formula, positions that the
                    ' selection and save handlers rely on.
                    Dim li As ListViewItem = lv.Items.Add(dr("nombre").ToString, "", 0)
                    li.SubItems.Add(dr("nombre").ToString)
                    li.SubItems.Add(dr("formula").ToString)
                End While

                dr.Close()
            End Using
        End Using

        ' Sorts the items using the list view's own sort setting after the load.
        lv.Sort()

    End Sub

End Class
