' Shows one month's rows of PRESTADORES_931, selected by the global ANIO_ACTIVADO and
' MES_ACTIVADO, and lets the user add, change and delete them, seed them, and export them.
' MostrarDataGridView reloads dtPRESTADORES from the database, numbers the rows, and binds the
' grid through bs with a sort on NOMBRE. Add, modify and delete patch that same table in place
' instead of reloading. Every path that changes the rows ends in TOTALIZA, which keeps the total
' box and the count label in step. The text export walks dtPRESTADORES and writes one fixed-layout
' line per row.
Imports System.Data.SqlClient
Imports System.IO
Imports BrimeLin
Imports Sylania_Mensajes_Pantalla
Public Class frmMovimientosPrestadores931
    ''' <summary>
    ''' Holds the month currently shown. Each reload replaces the table outright, while add, modify
    ''' and delete change it in place.
    ''' </summary>
    Dim dtPRESTADORES As New DataTable
    Dim bs As New BindingSource
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        dg.AutoGenerateColumns = False
        ' Loads the grid as soon as the form is built, so the month must already be set when the
        ' form is created.
        MostrarDataGridView()
    End Sub
    Private Sub ImprimirToolStripButton4_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripButton4.Click
        oMovimientosPrestadores.Imprimir()
    End Sub

    Private Sub SalirToolStripButton4_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton4.Click
        Me.Close()
    End Sub

    Private Sub TXT931ToolStripButton1_Click(sender As Object, e As EventArgs) Handles TXT931ToolStripButton1.Click
        Dim archivo As New SaveFileDialog
        Try
            ' If the documents folder can't be resolved, the error is ignored and the dialog opens
            ' in its default folder.
            archivo.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Catch ex As Exception

        End Try
        archivo.DefaultExt = "TXT"
        ' The year is padded to four digits and the month to two, so month 3 gives a name ending
        ' in "_03".
        archivo.FileName = "PRESTADORES_" & Format(ANIO_ACTIVADO, "0000") & "_" & Format(MES_ACTIVADO, "00")
        If archivo.ShowDialog <> Windows.Forms.DialogResult.Cancel AndAlso archivo.FileName <> "" Then
            ' The False argument overwrites any existing file. ASCII encoding turns characters
            ' such as ñ or accented letters into "?".
            Dim outFile As StreamWriter = New StreamWriter(archivo.FileName, False, System.Text.Encoding.ASCII)
            ' Walks the DataTable in its own order, not in the sorted order of bs. Rows added or
            ' modified after the last reload were appended with ImportRow, so they come out at the
            ' end of the file.
            For i As Integer = 0 To dtPRESTADORES.Rows.Count - 1
                Dim row As DataRow = dtPRESTADORES.Rows(i)
                ' The CUIT is written as stored, with no padding, so its width in the line depends
                ' on the stored value.
                outFile.Write(row("CUIT").ToString)
                ' Pads or cuts the name to exactly 30 characters. A 5-character name gets 25
                ' trailing spaces, and a 40-character name loses its last 10.
                outFile.Write((row("NOMBRE").ToString & Space(30)).Substring(0, 30))
                outFile.Write("F") '84
                ' The sum is zero, so the "00" format always writes "00".
                outFile.Write(Format(0 + 0 + 0, "00")) '140
                outFile.Write("01")
                outFile.Write("01")
                outFile.Write("913")
                outFile.Write("51")
                outFile.Write("00,00")
                outFile.Write("008")
                outFile.Write("000000")
                outFile.Write("00")
                outFile.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12))
                outFile.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12))
                outFile.Write(FormateaRemuneracion(0, 9))
                outFile.Write(FormateaRemuneracion(0, 9))
                outFile.Write(FormateaRemuneracion(0, 9))
                outFile.Write(FormateaRemuneracion(0, 9))
                outFile.Write(FormateaRemuneracion(0, 9))
                outFile.Write((("Misiones" & Space(50)).Substring(0, 50)))
                outFile.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12)) 'Sis3
                outFile.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12)) 'Sis4
                outFile.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12))
                outFile.Write("00")
                outFile.Write("F") 'aporte voluntario
                outFile.Write(FormateaRemuneracion(0, 9))
                outFile.Write("9")
                outFile.Write(FormateaRemuneracion(0, 9))
                outFile.Write("1")
                outFile.Write("01")
                outFile.Write("01")

                outFile.Write("01")
                outFile.Write("00")
                outFile.Write("01")
                outFile.Write("00")
                outFile.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12))
                outFile.Write(FormateaRemuneracion(0, 12))
                outFile.Write(FormateaRemuneracion(0, 12))
                outFile.Write(FormateaRemuneracion(0, 12))
                outFile.Write(FormateaRemuneracion(0, 12))
                outFile.Write(FormateaRemuneracion(31, 9))
                outFile.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12))
                outFile.Write("0")
                outFile.Write(FormateaRemuneracion(0, 12))
                outFile.Write(" ")
                outFile.Write(FormateaRemuneracion(0, 12))
                outFile.Write(FormateaRemuneracion(0, 12))
                outFile.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12))
                outFile.Write(FormateaRemuneracion(0, 12))
                outFile.Write("000")
                outFile.Write(FormateaRemuneracion(0, 12))
                outFile.Write(FormateaRemuneracion(0, 12))
                outFile.Write(FormateaRemuneracion(0, 9))
                outFile.Write(FormateaRemuneracion(CDec(row("IMPORTE")), 12))
                outFile.Write(FormateaRemuneracion(0, 9)) 'tiempo parcial - accidente
                outFile.Write("000")
                outFile.Write("0")
                outFile.Write(FormateaRemuneracion(0, 12))
                outFile.Write(FormateaRemuneracion(0, 12))
                outFile.Write(FormateaRemuneracion(0, 12))
                outFile.Write(vbCrLf)
            Next
            outFile.Close()
            oMessageBox.MostrarInformacion("El archivo fue generado.")
        End If
    End Sub
    ''' <summary>
    ''' Appends the FormatConComa text to len spaces and keeps the rightmost len characters. A
    ''' shorter value is right-aligned with leading spaces, so a 5-character result in a width of 9
    ''' gets 4 spaces. A longer value loses characters on its left.
    ''' </summary>
    Private Function FormateaRemuneracion(ByVal importe As Object, ByVal len As Integer) As String
        Return Strings.Right(Space(len) & FormatConComa(importe, "0.00"), len)
    End Function

    Private Sub ExcelToolStripButton2_Click(sender As Object, e As EventArgs) Handles ExcelToolStripButton2.Click
        ' Stops before calling the export when the grid has no rows.
        If dg.Rows.Count = 0 Then
            oMessageBox.MostrarInformacion("No hay registros.")
            Exit Sub
        End If
        oMovimientosPrestadores.Excel(dg)
    End Sub

    ''' <summary>
    ''' Seeds the month from the previous month's PRESTADORES_931 rows. It refuses to run when the
    ''' month already has rows, so a seed can't add the rows a second time.
    ''' </summary>
    Private Sub CopiarToolStripButton1_Click(sender As Object, e As EventArgs)
        If oPRESTADORES_931.EXISTE(ANIO_ACTIVADO, MES_ACTIVADO) Then
            oMessageBox.MostrarError("La tabla no está vacía.", "MOVIMIENTOS > PRESTADORES > Copiar del mes pasado.")
            Exit Sub
        End If
        Dim FechaAnterior As Date
        Dim Anio As Short
        Dim Mes As Short
        ' DateSerial rolls month 0 back to December of the year before, so for month 1 the source
        ' month is 12 of ANIO_ACTIVADO - 1.
        FechaAnterior = DateSerial(ANIO_ACTIVADO, MES_ACTIVADO - 1, 1)
        Anio = FechaAnterior.Year
        Mes = FechaAnterior.Month
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlCommand("
                                    INSERT PRESTADORES_931 (
                                    ANIO,
                                    MES,
                                    CUIT,
                                    NOMBRE,
                                    IMPORTE) 
                                    SELECT
                                    @ANIO_ACTUAL,
                                    @MES_ACTUAL,
                                    CUIT,
                                    NOMBRE,
                                    IMPORTE 
                                    FROM PRESTADORES_931 
                                    WHERE 
                                    ANIO = @ANIO_ANTERIOR AND
                                    MES = @MES_ANTERIOR
                                    ", cn)
                cm.Parameters.AddWithValue("@ANIO_ANTERIOR", Anio)
                cm.Parameters.AddWithValue("@MES_ANTERIOR", Mes)
                cm.Parameters.AddWithValue("@ANIO_ACTUAL", ANIO_ACTIVADO)
                cm.Parameters.AddWithValue("@MES_ACTUAL", MES_ACTIVADO)
                cm.ExecuteNonQuery()
            End Using
        End Using
        ' Reloads the whole grid, so the copied rows are numbered and totalled like any fresh
        ' load.
        MostrarDataGridView()
        oMessageBox.MostrarInformacion("Los registros han sido copiados.")
    End Sub
    Private Sub MostrarDataGridView()
        ' A new table replaces the old one, so rows and pending changes from an earlier load don't
        ' carry over.
        dtPRESTADORES = New DataTable
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' RENGLON is a zero placeholder column, filled in below with a display number. The
            ' ORDER BY NOMBRE makes that numbering run 1..n in name order.
            Using da As New SqlClient.SqlDataAdapter("SELECT *, 0 AS RENGLON FROM PRESTADORES_931 WHERE ANIO = @ANIO AND MES = @MES ORDER BY NOMBRE", cn)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                da.SelectCommand.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                da.Fill(dtPRESTADORES)
                For i As Integer = 0 To dtPRESTADORES.Rows.Count - 1
                    dtPRESTADORES.Rows(i)("RENGLON") = i + 1
                Next
                bs.DataSource = dtPRESTADORES
                ' The sort keeps the grid in name order even after rows are appended to the table
                ' with ImportRow.
                bs.Sort = "NOMBRE"
                dg.DataSource = bs

            End Using
        End Using
        TOTALIZA()
    End Sub

    ''' <summary>
    ''' Escape closes the form through the same path as the exit button.
    ''' </summary>
    Private Sub frmMovimientosPrestadores931_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            SalirToolStripButton4_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Sums IMPORTE over every row in dtPRESTADORES. It runs only after AcceptChanges, because a
    ''' row still marked deleted can't be read. A null IMPORTE would make CDec throw.
    ''' </summary>
    Private Sub TOTALIZA()
        Dim total As Decimal
        total = 0
        For i As Integer = 0 To dtPRESTADORES.Rows.Count - 1
            Dim row As DataRow = dtPRESTADORES.Rows(i)
            total = total + CDec(row("IMPORTE"))
        Next
        ' Shows the total with group separators and two decimals, for example 1234.5 as 1,234.50,
        ' using the current culture's separators.
        txtTotal.Text = Format(total, "#,###,###,##0.00")
        CantidadToolStripLabel4.Text = dtPRESTADORES.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Seeds the month from the rows of TABLA_PRESTADORES where ACTIVO = 1, copying their CUIT,
    ''' NOMBRE and IMPORTE. Like the previous-month copy, it runs only while the month is empty.
    ''' </summary>
    Private Sub CopiarTablaPrestadoresToolStripButton1_Click(sender As Object, e As EventArgs) Handles CopiarTablaPrestadoresToolStripButton1.Click
        If oPRESTADORES_931.EXISTE(ANIO_ACTIVADO, MES_ACTIVADO) Then
            oMessageBox.MostrarError("La tabla no está vacía.", "MOVIMIENTOS > PRESTADORES > Copiar del mes pasado.")
            Exit Sub
        End If
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlCommand("
                                    INSERT PRESTADORES_931 (
                                    ANIO,
                                    MES,
                                    CUIT,
                                    NOMBRE,
                                    IMPORTE) 
                                    SELECT
                                    @ANIO_ACTUAL,
                                    @MES_ACTUAL,
                                    CUIT,
                                    NOMBRE,
                                    IMPORTE 
                                    FROM TABLA_PRESTADORES 
                                    WHERE
                                    ACTIVO = 1", cn)
                cm.Parameters.AddWithValue("@ANIO_ACTUAL", ANIO_ACTIVADO)
                cm.Parameters.AddWithValue("@MES_ACTUAL", MES_ACTIVADO)
                cm.ExecuteNonQuery()
            End Using
        End Using
        MostrarDataGridView()
        oMessageBox.MostrarInformacion("Los registros han sido copiados.")
    End Sub

    Private Sub NuevoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuevoToolStripMenuItem.Click
        With frmMovimientosPrestadoresGrabar
            ' An empty PARAMETRO_CUIT is passed to the dialog for a new record, while Modificar
            ' passes the selected CUIT.
            .PARAMETRO_CUIT = ""
            .ShowDialog()
            If .CANCELADO = False Then
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    ' Reads back the row the dialog saved, keyed by the CUIT typed in the dialog.
                    ' Rows(0) requires that row to exist for the active month.
                    Using da As New SqlDataAdapter("SELECT * FROM PRESTADORES_931 WHERE ANIO = @ANIO AND MES = @MES AND CUIT = @CUIT", cn)
                        da.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                        da.SelectCommand.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                        da.SelectCommand.Parameters.AddWithValue("@CUIT", .txtCUIT.Text)
                        Dim dt As New DataTable
                        da.Fill(dt)
                        ' This query has no RENGLON column, so the imported row arrives without a
                        ' number. The loop that follows renumbers every grid row in its sorted
                        ' display order.
                        dtPRESTADORES.ImportRow(dt.Rows(0))
                        For i As Integer = 0 To dg.Rows.Count - 1
                            dg.Rows(i).Cells(dgcRenglon.Name).Value = i + 1
                        Next
                        ' Marks the in-memory changes as accepted, so the table holds no pending
                        ' changes of its own.
                        dtPRESTADORES.AcceptChanges()
                        ' Moves the current row to the new record so the user sees where it
                        ' landed.
                        bs.Position = bs.Find("CUIT", .txtCUIT.Text)
                    End Using
                End Using
                TOTALIZA()
                oMessageBox.MostrarInformacion("El registro ha sido grabado.")
            End If
            ' Disposes the dialog after each use, so the next menu action works with a fresh
            ' instance.
            .Dispose()
        End With
    End Sub

    Private Sub ModificarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarToolStripMenuItem.Click
        If dg.CurrentRow Is Nothing Then Exit Sub
        Dim renglon As Integer
        ' Saves the row's display number before the row is removed, so the refreshed row can keep
        ' the same position number.
        renglon = dg.CurrentRow.Cells(dgcRenglon.Name).Value
        With frmMovimientosPrestadoresGrabar
            .PARAMETRO_CUIT = dg.CurrentRow.Cells(dgcCuit.Name).Value.ToString
            .ShowDialog()
            If .CANCELADO = False Then
                ' Removing the bound grid row marks its DataRow deleted. AcceptChanges then drops
                ' it from the table before the fresh copy is imported.
                dg.Rows.Remove(dg.CurrentRow)
                dtPRESTADORES.AcceptChanges()
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using da As New SqlDataAdapter("SELECT *, 0 AS RENGLON FROM PRESTADORES_931 WHERE ANIO = @ANIO AND MES = @MES AND CUIT = @CUIT", cn)
                        da.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                        da.SelectCommand.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                        da.SelectCommand.Parameters.AddWithValue("@CUIT", .PARAMETRO_CUIT)
                        Dim dt As New DataTable
                        da.Fill(dt)
                        ' Puts the saved number back on the re-read row. The other rows keep their
                        ' numbers, so no renumbering pass is needed.
                        dt.Rows(0)("RENGLON") = renglon
                        dtPRESTADORES.ImportRow(dt.Rows(0))
                        bs.Position = bs.Find("CUIT", .PARAMETRO_CUIT)
                    End Using
                End Using
                TOTALIZA()
                oMessageBox.MostrarInformacion("El registro ha sido grabado.")
            End If
            .Dispose()
        End With
    End Sub

    Private Sub BorrarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BorrarToolStripMenuItem.Click
        ' With nothing selected, the current row is selected instead, so the delete always acts on
        ' SelectedRows.
        If dg.SelectedRows.Count = 0 Then
            If dg.CurrentRow Is Nothing Then
                Exit Sub
            Else
                dg.CurrentRow.Selected = True
            End If
        End If
        ' The default button is No, so pressing Enter cancels the delete.
        If MessageBox.Show("Está seguro que desea eliminar el registro ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim tr As SqlClient.SqlTransaction
            ' All deletes run in one transaction. If any DELETE throws, Commit is never reached,
            ' disposing the connection rolls back the open transaction, and the grid is left
            ' untouched.
            tr = cn.BeginTransaction
            For i As Integer = 0 To dg.SelectedRows.Count - 1
                oPRESTADORES_931.DELETE(tr, ANIO_ACTIVADO, MES_ACTIVADO, dg.SelectedRows(i).Cells(dgcCuit.Name).Value.ToString)
            Next
            tr.Commit()
            ' The rows leave the grid only once the deletes are committed. Each removal shrinks
            ' SelectedRows, so index 0 is taken until none is left.
            Do While dg.SelectedRows.Count > 0
                dg.Rows.Remove(dg.SelectedRows(0))
            Loop
        End Using
        ' Renumbers the remaining rows 1..n in display order to close the gaps the deleted rows
        ' leave.
        For i As Integer = 0 To dg.Rows.Count - 1
            dg.Rows(i).Cells(dgcRenglon.Name).Value = i + 1
        Next
        ' Drops the deleted rows from the table before TOTALIZA reads it.
        dtPRESTADORES.AcceptChanges()
        TOTALIZA()
        oMessageBox.MostrarInformacion("El registro ha sido borrado.")
    End Sub
End Class
