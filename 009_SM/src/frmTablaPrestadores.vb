Imports System.Data.SqlClient
Imports BrimeLin
Imports Fenix_Mensajes_Pantalla

''' <summary>
''' Lists service providers from TABLA_PRESTADORES in a grid and lets the user add, edit, delete,
''' deactivate, reactivate and filter them. MostrarDataGridView fills dtTABLA_PRESTADORES with rows
''' matching SQL_WHERE and binds the grid to it through bs. After each database change, the handlers
''' update that table in place rather than reloading everything: they remove the old grid row,
''' import a fresh copy read by REGISTRO, and move bs onto it. Edits run in the separate dialog
''' forms, and each handler reads the dialog's CANCELADO flag and PARAMETRO_REGISTRO before
''' disposing it.
''' </summary>
Public Class frmTablaPrestadores

    ''' <summary>
    ''' Condition spliced verbatim into the SELECT in MostrarDataGridView; it starts as active
    ''' providers only and is replaced by the search dialog's condition.
    ''' </summary>
    Dim SQL_WHERE As String = "ACTIVO = 1"
    Dim dtTABLA_PRESTADORES As New DataTable
    Dim bs As New BindingSource

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        dg.AutoGenerateColumns = False

        ' The grid is filled as soon as the form is built, using the default ACTIVO = 1 filter.
        MostrarDataGridView()

    End Sub

    Private Sub NuevoToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton1.Click

        With frmTablaPrestadoresGrabar

            .ShowDialog()

            If Not .CANCELADO Then

                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

                    cn.Open()

                    ' The dialog leaves the saved row's key in PARAMETRO_REGISTRO, and that key is
                    ' used here to read the new row back. Rows(0) assumes the row exists; an empty
                    ' result throws.
                    Using da As New SqlClient.SqlDataAdapter("SELECT * FROM TABLA_PRESTADORES WHERE REGISTRO = @REGISTRO", cn)

                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO", .PARAMETRO_REGISTRO)

                        Dim dt As New DataTable
                        da.Fill(dt)
                        dtTABLA_PRESTADORES.ImportRow(dt.Rows(0))
                        ' The imported row is marked unchanged so the local table holds no pending
                        ' insert.
                        dtTABLA_PRESTADORES.AcceptChanges()

                        ' bs is sorted by NOMBRE, so Find returns the row's index in that sorted
                        ' view, and the grid scrolls to the new record.
                        bs.Position = bs.Find("REGISTRO", .PARAMETRO_REGISTRO)

                    End Using

                End Using

                oMessageBox.MostrarInformacion("El registro ha sido grabado.")
            End If

            .Dispose()

        End With

    End Sub

    Private Sub ModificarToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton2.Click

        If dg.CurrentRow IsNot Nothing Then

            With frmTablaPrestadoresGrabar

                .PARAMETRO_REGISTRO = dg.CurrentRow.Cells(dgcRegistro.Name).Value
                .ShowDialog()

                If Not .CANCELADO Then

                    ' Removing the bound grid row deletes its DataRow. AcceptChanges then drops it
                    ' from the table before the updated copy is imported.
                    dg.Rows.Remove(dg.CurrentRow)
                    dtTABLA_PRESTADORES.AcceptChanges()

                    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

                        cn.Open()

                        ' The extra constant RENGLON column is part of this query only. Apart from
                        ' that, the row is read back the same way as after an insert.
                        Using da As New SqlClient.SqlDataAdapter("SELECT *, 0 AS RENGLON FROM TABLA_PRESTADORES WHERE REGISTRO = @REGISTRO", cn)

                            da.SelectCommand.Parameters.AddWithValue("@REGISTRO", .PARAMETRO_REGISTRO)

                            Dim dt As New DataTable
                            da.Fill(dt)
                            dtTABLA_PRESTADORES.ImportRow(dt.Rows(0))

                            bs.Position = bs.Find("REGISTRO", .PARAMETRO_REGISTRO)

                        End Using

                    End Using

                    oMessageBox.MostrarInformacion("El registro ha sido grabado.")
                End If

                .Dispose()

            End With

        End If

    End Sub

    Private Sub BorrarToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton3.Click

        ' If no row is selected, the current row is selected so the delete loop below still has
        ' one row to process.
        If dg.SelectedRows.Count = 0 Then
            If dg.CurrentRow Is Nothing Then Exit Sub
            dg.CurrentRow.Selected = True
        End If

        ' Button2 (No) is the default answer, so pressing Enter cancels the deletion.
        If MessageBox.Show("Está seguro que desea eliminar el registro ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cn.Open()

            Dim xtran As SqlClient.SqlTransaction
            xtran = cn.BeginTransaction()

            Dim i As Integer

            ' Every selected provider is deleted within one transaction, and the commit happens
            ' only after all deletes have run.
            For i = 0 To dg.SelectedRows.Count - 1

                oTABLA_PRESTADORES.DELETE(xtran, dg.SelectedRows(i).Cells(dgcRegistro.Name).Value)

            Next

            xtran.Commit()

            ' SelectedRows shrinks with each removal, so the loop keeps taking index 0 until no
            ' selected rows remain.
            Do While dg.SelectedRows.Count > 0
                dg.Rows.Remove(dg.SelectedRows(0))
            Loop

        End Using

        ' Confirms the removals so the deleted rows leave the table instead of staying in Deleted
        ' state.
        dtTABLA_PRESTADORES.AcceptChanges()
        oMessageBox.MostrarInformacion("El registro ha sido borrado.")

    End Sub

    Private Function FormateaRemuneracion(importe As Object, len As Integer) As String
        ' Left-pads the formatted amount to a fixed width. With len = 10 and a 7-character
        ' formatted text, the result has 3 leading spaces; if the text is longer than len, its
        ' leftmost characters are cut off.
        Return Strings.Right(Space(len) & FormatConComa(importe, "0.00"), len)
    End Function

    Private Sub frmMovimientosPrestadores931_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then

            ' Escape closes the form through the same handler as the exit button.
            SalirToolStripButton4_Click(sender, e)

        End If

    End Sub

    Private Sub SalirToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton4.Click
        Me.Close()
    End Sub

    Private Sub BajaToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BajaToolStripButton1.Click

        If dg.CurrentRow Is Nothing Then Exit Sub

        Dim REGISTRO As Integer = dg.CurrentRow.Cells(dgcRegistro.Name).Value

        ' A deactivation is refused until the provider has a stored leaving date.
        If oTABLA_PRESTADORES.SELECT_FECHA_BAJA(REGISTRO) = Nothing Then
            oMessageBox.MostrarError("Debe establecer la fecha de baja.", "TABLA DE PRESTADORES DE SERVICIO", "", Nothing)
            Exit Sub
        End If

        If oTABLA_PRESTADORES.SELECT_FECHA_BAJA(REGISTRO) = Nothing Then
            oMessageBox.MostrarError("Debe establecer la fecha de baja.", "TABLA DE PRESTADORES DE SERVICIO", "", Nothing)
            Exit Sub
        End If

        Dim MES_BAJA_DDJJ As String = ""
        Dim CANCELADO As Boolean

        ' The dialog collects the declaration month. Its text and cancel state are copied into
        ' locals before Dispose, so they are still usable afterwards.
        With frmTablaPrestadorsBaja

            .PARAMETRO_REGISTRO = REGISTRO
            .ShowDialog()

            If Not .CANCELADO Then
                MES_BAJA_DDJJ = .txtMes_baja_ddjj.Text
                CANCELADO = False
            Else
                CANCELADO = True

            End If

            .Dispose()

        End With

        If CANCELADO Then

            Exit Sub

        End If

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cn.Open()

            Dim xtran As SqlClient.SqlTransaction
            xtran = cn.BeginTransaction()

            ' Stores the deactivation along with the month entered in the dialog.
            oTABLA_PRESTADORES.UPDATE_BAJA(xtran, REGISTRO, MES_BAJA_DDJJ)

            xtran.Commit()

            dg.Rows.Remove(dg.CurrentRow)
            dtTABLA_PRESTADORES.AcceptChanges()

            ' The refreshed row is re-read on the same connection after the commit. It is imported
            ' whether or not it still matches SQL_WHERE, so it stays visible until the next
            ' reload.
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM TABLA_PRESTADORES WHERE REGISTRO = @REGISTRO", cn)

                da.SelectCommand.Parameters.AddWithValue("@REGISTRO", REGISTRO)

                Dim dt As New DataTable
                da.Fill(dt)
                dtTABLA_PRESTADORES.ImportRow(dt.Rows(0))

                bs.Position = bs.Find("REGISTRO", REGISTRO)

            End Using

        End Using


        oMessageBox.MostrarInformacion("El registro ha sido grabado.")

    End Sub

    Private Sub AnulaBajaToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnulaBajaToolStripButton1.Click

        If dg.CurrentRow Is Nothing Then Exit Sub

        Dim REGISTRO As Integer = dg.CurrentRow.Cells(dgcRegistro.Name).Value

        ' Reactivation stops early when the provider is already active, and nothing is written.
        If oTABLA_PRESTADORES.SELECT_ACTIVO(REGISTRO) Then
            oMessageBox.MostrarError("El registro ya estaba activo.", "TABLA DE PRESTADORES DE SERVICIO", "", Nothing)
            Exit Sub
        End If

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cn.Open()

            Dim xtran As SqlClient.SqlTransaction
            xtran = cn.BeginTransaction()

            ' Same commit-then-refresh sequence as the deactivation handler above.
            oTABLA_PRESTADORES.UPDATE_ANULA_BAJA(xtran, REGISTRO)

            xtran.Commit()

            dg.Rows.Remove(dg.CurrentRow)
            dtTABLA_PRESTADORES.AcceptChanges()

            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM TABLA_PRESTADORES WHERE REGISTRO = @REGISTRO", cn)

                da.SelectCommand.Parameters.AddWithValue("@REGISTRO", REGISTRO)

                Dim dt As New DataTable
                da.Fill(dt)
                dtTABLA_PRESTADORES.ImportRow(dt.Rows(0))

                bs.Position = bs.Find("REGISTRO", REGISTRO)

            End Using

        End Using


        oMessageBox.MostrarInformacion("El registro ha sido grabado.")

    End Sub

    Private Sub BuscarToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BuscarToolStripButton1.Click

        With frmTablaPrestadoresBuscar

            .ShowDialog()

            If Not .CANCELADO Then
                ' The new condition stays in effect for later reloads until another search
                ' replaces it.
                SQL_WHERE = .SQL_WHERE
                MostrarDataGridView()

            End If

            .Dispose()

        End With

    End Sub

    Private Sub MostrarDataGridView()

        ' A new table is created on every reload, so the handlers always work on the table that bs
        ' currently shows.
        dtTABLA_PRESTADORES = New DataTable

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cn.Open()

            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM TABLA_PRESTADORES WHERE " & SQL_WHERE & " ORDER BY NOMBRE", cn)

                da.Fill(dtTABLA_PRESTADORES)

                bs.DataSource = dtTABLA_PRESTADORES
                ' Sorting the binding source, and not only the query, keeps rows imported later in
                ' NOMBRE order and lets bs.Find locate them.
                bs.Sort = "NOMBRE"

                dg.DataSource = bs

            End Using

        End Using

    End Sub

End Class
