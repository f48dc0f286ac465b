' Lets the user renumber an area: an original code (typed or found with the search button) and a
' new code are checked, then one SQL transaction rewrites CODIGO_AREA in every table listed in lv
' and finally renumbers the row in AREAS and AREAS_PARTICIONES. Leaving the original code box
' reloads its description from oAREAS.
Imports System.Data.SqlClient
Imports BrareTor
Imports BrimeLin
Imports QuaneVan

Public Class frmHerramientasCambioCodigoArea

    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarArea.Click
        ' A zero result is treated as no selection, so the fields stay as they were.
        Dim AreaBuscado As Short = oBuscar_codigo_area.Buscar()
        If AreaBuscado <> 0 Then
            txtCodigo_area_original.Text = AreaBuscado.ToString()
            txtDescripcion_original.Text = oAREAS.SELECT_DESCRIPCION(AreaBuscado)
            txtCodigo_area_original.Focus()
            SendTab()
        End If
    End Sub

    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click


        Dim iCodigo_area_original, iCodigo_area_nuevo As Integer


        ' Both codes are parsed as Integer here, while the LostFocus handler parses the original
        ' code as Short.
        If Integer.TryParse(txtCodigo_area_original.Text, iCodigo_area_original) = False Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_area_original.Focus()
            Exit Sub
        End If
        If Integer.TryParse(txtCodigo_area.Text, iCodigo_area_nuevo) = False Then
            MessageBox.Show("Area incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_area.Focus()
            Exit Sub
        End If


        If oAREAS.EXISTE(iCodigo_area_original) = False Then
            MessageBox.Show("Area inexisntente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_area_original.Focus()
            Exit Sub
        End If

        ' The new code must not exist yet, so the change never merges two areas. For example,
        ' moving 12 to 40 is refused if area 40 is already defined.
        If oAREAS.EXISTE(iCodigo_area_nuevo) = True Then
            MessageBox.Show("Area existente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_area.Focus()
            Exit Sub
        End If

        ' Button2, "No", is the default button, so pressing Enter cancels.
        If MessageBox.Show("Ejecute esta tarea únicamente si comprendiendo los alcances técnicos de lo qaue está a punto de producir." & vbNewLine & vbNewLine & "Está seguro que desea modificar el legajo indicado?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Cursor = Cursors.WaitCursor

        Try

        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConn.Open()
            Dim oTransa As SqlClient.SqlTransaction = oConn.BeginTransaction

            ' Each row's second column holds the name of a table whose CODIGO_AREA is rewritten,
            ' in list order. The row is checked once its table is done, and Refresh repaints the
            ' list because the loop keeps the UI thread busy.
            For Each oItem As ListViewItem In lv.Items
                oItem.EnsureVisible()
                oItem.Selected = True
                Using oCommand As New SqlCommand("UPDATE " & oItem.SubItems(1).Text & " SET CODIGO_AREA = @CODIGO_AREA_NUEVO WHERE CODIGO_AREA = @CODIGO_AREA_ORIGINAL", oConn, oTransa)
                    oCommand.Parameters.AddWithValue("@CODIGO_AREA_NUEVO", iCodigo_area_nuevo)
                    oCommand.Parameters.AddWithValue("@CODIGO_AREA_ORIGINAL", iCodigo_area_original)
                    oCommand.ExecuteNonQuery()
                End Using
                oItem.Checked = True
                lv.Refresh()
            Next

            'dejo libre codigo de area


            Using oCommand As New SqlClient.SqlCommand("UPDATE AREAS SET CODIGO = @CODIGO_NUEVO WHERE CODIGO = @CODIGO_ORIGINAL", oTransa.Connection, oTransa)
                oCommand.Parameters.AddWithValue("@CODIGO_NUEVO", iCodigo_area_nuevo)
                oCommand.Parameters.AddWithValue("@CODIGO_ORIGINAL", iCodigo_area_original)
                oCommand.ExecuteNonQuery()
            End Using
            ' The area tables are renumbered after the referencing tables, inside the same
            ' transaction.
            Using oCommand As New SqlClient.SqlCommand("UPDATE AREAS_PARTICIONES SET CODIGO = @CODIGO_NUEVO WHERE CODIGO = @CODIGO_ORIGINAL", oTransa.Connection, oTransa)
                oCommand.Parameters.AddWithValue("@CODIGO_NUEVO", iCodigo_area_nuevo)
                oCommand.Parameters.AddWithValue("@CODIGO_ORIGINAL", iCodigo_area_original)
                oCommand.ExecuteNonQuery()
            End Using

            ' Commit is reached only when every update succeeded. Any exception skips it, and the
            ' uncommitted transaction is rolled back when the connection is disposed, so no table
            ' keeps the new code.
            oTransa.Commit()
        End Using
        Catch ex As Exception
            ' The cursor is reset here because Exit Sub skips the reset after the Try block.
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Cursor = Cursors.Default
        MessageBox.Show("El proceso ha concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub txtCodigo_area_original_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_area_original.LostFocus

        Dim iCodigo As Short
        ' Text that is not a valid Short leaves the previous description in place.
        If Short.TryParse(txtCodigo_area_original.Text, iCodigo) = True Then
            txtDescripcion_original.Text = oAREAS.SELECT_DESCRIPCION(iCodigo)
        End If

    End Sub
End Class
