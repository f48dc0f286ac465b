' Renames a concept code across several database tables. The user picks a source code and a
' destination code, either typed or chosen through the search dialog, and each code's description
' is shown beside it. On start, the source must parse and exist, the destination must parse and
' must not exist, and the user must confirm. Then one UPDATE per list view row runs inside a
' single SQL transaction, and it commits only after every row's update succeeds.
Imports System.Data.SqlClient
Imports BrimeLin
Imports BrimeLin.oCONCEPTOS
Imports BrimeLin.Module1
Imports SM.Module1

Public Class frmHerramientasCambioCodigoConcepto

    ''' <summary>
    ''' Fills the source code and its description from the search dialog. The returned Integer is
    ''' tested as a Boolean, so a result of zero leaves both boxes unchanged.
    ''' </summary>
    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarCodigoOriginal.Click
        Dim lngCodigo As Integer = oBuscar_conceptos.Buscar

        If lngCodigo Then
            txtCodigo_original.Text = lngCodigo.ToString
            txtDescripcion_original.Text = SELECT_DESCRIPCION(lngCodigo)
            txtCodigo_original.Focus()
            SendTab()
        End If
    End Sub

    ''' <summary>
    ''' Does the same for the destination code and its description, and also skips the update when
    ''' the search returns zero.
    ''' </summary>
    Private Sub cmdBuscarCodigoDestino_Click(sender As Object, e As EventArgs) Handles cmdBuscarCodigoDestino.Click
        Dim lngCodigo As Integer = oBuscar_conceptos.Buscar

        If lngCodigo Then
            txtCodigo_nuevo.Text = lngCodigo.ToString
            txtDescripcion_destino.Text = SELECT_DESCRIPCION(lngCodigo)
            txtCodigo_nuevo.Focus()
            SendTab()
        End If
    End Sub


    Private Sub cmdIniciar_Click(sender As Object, e As EventArgs) Handles cmdIniciar.Click

        ' Valido el código que quiero modificar - ORIGEN
        Dim codigo As Integer
        If Not Integer.TryParse(txtCodigo_original.Text, codigo) Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_original.Focus()
            Exit Sub
        End If

        ' The source code must be known to EXISTE. The destination check below is the reverse: it
        ' rejects any code that EXISTE already reports.
        If Not EXISTE(codigo) Then
            MessageBox.Show("Concepto inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_original.Focus()
            Exit Sub
        End If

        ' Valido el código nuevo - DESTINO
        Dim newcodigo As Integer
        If Not Integer.TryParse(txtCodigo_nuevo.Text, newcodigo) Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_nuevo.Focus()
            Exit Sub
        End If

        If EXISTE(newcodigo) Then
            MessageBox.Show("El nuevo código ya existe.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo_nuevo.Focus()
            Exit Sub
        End If

        ' Button2 is the default, so pressing Enter answers No and cancels the change.
        If MessageBox.Show("Ejecute esta tarea únicamente si comprendiendo los alcances técnicos de lo qaue está a punto de producir." &
                      vbCrLf & vbCrLf & "Está seguro que desea modificar el código indicado?",
                      "ATENCION",
                      MessageBoxButtons.YesNo,
                      MessageBoxIcon.Asterisk,
                      MessageBoxDefaultButton.Button2) = DialogResult.No Then

            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Try
        Using dbase As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            dbase.Open()

            ' Every UPDATE runs on this one transaction. If a statement throws, control jumps to
            ' the Catch before Commit, so a partial run is never committed.
            Dim sdt As SqlClient.SqlTransaction = dbase.BeginTransaction

            ' Each row supplies a table name in its second column. For example, three rows produce
            ' three UPDATE statements, each moving rows from the source code to the destination
            ' code.
            For Each l As ListViewItem In lv.Items
                l.EnsureVisible()
                l.Selected = True

                ' The table name is joined into the SQL text because it can't be passed as a
                ' parameter; both codes are passed as parameters.
                Using _CommandUPDATE As New SqlClient.SqlCommand(
                        "UPDATE " & l.SubItems(1).Text &
                        " SET CODIGO = @codigo_nuevo" &
                        " WHERE CODIGO = @codigo_original",
                        dbase,
                        sdt)
                    _CommandUPDATE.Parameters.AddWithValue("@codigo_nuevo", newcodigo)
                    _CommandUPDATE.Parameters.AddWithValue("@codigo_original", codigo)
                    _CommandUPDATE.ExecuteNonQuery()
                End Using
                ' Ticking the row and refreshing the list show progress row by row while the loop
                ' holds the UI thread.
                l.Checked = True
                lv.Refresh()
            Next

            ' Realizo commit de la transacción
            sdt.Commit()

        End Using
        Catch ex As Exception
            ' Closing the connection without a commit rolls the transaction back, so no item stays ticked.
            For Each l As ListViewItem In lv.Items
                l.Checked = False
            Next
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' This point is reached only after Commit has succeeded.
        Me.Cursor = Cursors.Default

        MessageBox.Show("El proceso ha concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The description is refreshed when focus leaves the box, but only when the text parses as an
    ''' Integer; otherwise the previous description stays.
    ''' </summary>
    Private Sub txtCodigo_original_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_original.LostFocus

        Dim intCodigo As Integer
        If Integer.TryParse(txtCodigo_original.Text, intCodigo) Then
            txtDescripcion_original.Text = oCONCEPTOS.SELECT_DESCRIPCION(intCodigo)
        End If
    End Sub

    Private Sub txtCodigo_nuevo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_nuevo.LostFocus

        Dim intCodigo As Integer
        If Integer.TryParse(txtCodigo_nuevo.Text, intCodigo) Then
            txtDescripcion_destino.Text = oCONCEPTOS.SELECT_DESCRIPCION(intCodigo)
        End If
    End Sub
End Class
