' Lets the user load a spreadsheet that gives a price or a quantity per legajo for the concept and
' period on the form, and stores the accepted rows. Both click handlers follow the same path. They
' check permission and whether the period is closed, open a file dialog, and read one sheet
' through OLE DB into a raw table. They then build a preview table that marks each row OK or gives
' it an error text, show that table in a modal confirmation form, and insert each OK row into SQL
' Server. The period parts are read from txtPeriodo and the concept from txtCodigo on every use,
' so those boxes must not change while an import runs. The handlers differ only in the value
' column, the preview form, the data object used for the existence check and insert, and the grid
' refreshed at the end.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports a price per legajo. If any sheet row cannot be read, nothing is previewed or saved;
    ''' otherwise the user confirms in the preview form and each OK row is inserted in its own
    ''' transaction.
    ''' </summary>
    Private Sub cmdImportarExcelPrecio_Click(sender As Object, e As EventArgs) Handles cmdImportarExcelPrecio.Click

        ' Without add permission on the fixed-concepts screen the handler returns here and shows
        ' no message of its own.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub

        ' A closed liquidation period blocks the import before any file is chosen.
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' An empty description stops the import before the file dialog opens and moves focus to
        ' the code box.
        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' dt_excel receives the sheet as read; dt is the preview table handed to the confirmation
        ' form, with OK and ERROR holding each row's verdict.
        Dim dt_excel As New DataTable
        Dim dt As New DataTable

        dt.Columns.Add("LEGAJO", GetType(Long))
        dt.Columns.Add("NOMBRE", GetType(String))
        dt.Columns.Add("PRECIO", GetType(Decimal))
        dt.Columns.Add("COMENTARIOS", GetType(String))
        dt.Columns.Add("OK", GetType(Boolean))
        dt.Columns.Add("ERROR", GetType(String))

        Dim archivoEXCEL As String = ""

        ' The XLSX entry is listed first, so it is the filter selected when the dialog opens.
        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If (OpenDlg.ShowDialog <> DialogResult.Cancel) Then
            archivoEXCEL = OpenDlg.FileName
            ' QueLibro yields the sheet name to read; an empty result ends the handler with no
            ' message.
            Dim hoja As String = QueLibro(archivoEXCEL)
            If Not hoja = "" Then

                Dim connBuilder As New System.Data.OleDb.OleDbConnectionStringBuilder

                connBuilder.DataSource = archivoEXCEL

                ' Only a .XLS extension, in any letter case, uses the Jet provider; any other
                ' extension goes to ACE. HDR=YES makes the first sheet row the column names, so
                ' the sheet needs legajo and PRECIO headers, with comentarios optional.
                If UCase(System.IO.Path.GetExtension(archivoEXCEL)) = ".XLS" Then
                    connBuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
                    connBuilder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
                Else ' Ends with .XLSX
                    connBuilder.Provider = "Microsoft.ACE.OLEDB.12.0"
                    connBuilder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
                End If

                ' A failure opening or reading the file shows the provider's message and leaves
                ' the handler; the Using blocks close the connection on either exit.
                Using oledbConn As New System.Data.OleDb.OleDbConnection(connBuilder.ConnectionString)
                    Try
                        oledbConn.Open()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    ' These providers address a worksheet as [NAME$]; the name is upper-cased
                    ' before it is put in the query.
                    Using cmd As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM [" & UCase(hoja) & "$]", oledbConn)
                        Try
                            cmd.Fill(dt_excel)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                    End Using
                End Using

                ' The bar counts sheet rows: with 5 rows Maximum is 5 and Value reaches 5 after
                ' the last row.
                BarraToolStripProgressBar.Visible = True
                BarraToolStripProgressBar.Minimum = 0
                BarraToolStripProgressBar.Maximum = dt_excel.Rows.Count
                Dim estaBien As Boolean = True
                For i = 0 To dt_excel.Rows.Count - 1
                    Dim dato_legajo As Long
                    Dim dato_precio As Decimal
                    Dim dato_comentarios As String

                    ' DataTable column lookup falls back to a case-insensitive match, so legajo
                    ' finds a LEGAJO header. A missing legajo or PRECIO column, or a cell that
                    ' cannot convert to Long or Decimal, throws here; estaBien then blocks the
                    ' preview and every insert.
                    Try
                        dato_legajo = dt_excel.Rows(i).Item("legajo")
                        ' A blank price is read as 0 so the row can still be built; it is rejected
                        ' further down as Valor nulo.
                        If Not dt_excel.Rows(i).Item("PRECIO") Is DBNull.Value Then
                            dato_precio = dt_excel.Rows(i).Item("PRECIO")
                        Else
                            dato_precio = 0
                        End If
                        ' Without a comentarios column every row gets an empty comment.
                        If dt_excel.Columns.Contains("comentarios") Then
                            dato_comentarios = dt_excel.Rows(i).Item("comentarios").ToString
                        Else
                            dato_comentarios = ""
                        End If
                    Catch ex As Exception
                        estaBien = False
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    End Try

                    Dim dr As DataRow
                    dr = dt.NewRow
                    dr.Item("legajo") = dato_legajo
                    dr.Item("nombre") = oLEGAJOS.SELECT_NOMBRE(dato_legajo)
                    dr.Item("PRECIO") = dato_precio
                    dr.Item("comentarios") = dato_comentarios
                    dr.Item("OK") = True
                    dr.Item("ERROR") = ""

                    ' The lookup runs before this row is added, so it finds only an earlier sheet
                    ' row with the same legajo. Repeated legajos stay in dt so the preview can
                    ' show them as rejected.
                    Dim duplicados As DataRow() = dt.Select("LEGAJO = " & dato_legajo.ToString)
                    ' Example: with legajo 120 on sheet rows 1 and 3, row 3 finds row 1 and is
                    ' marked Legajo duplicado, even when row 1 was itself rejected for another
                    ' reason such as Registro existente.
                    Dim dr1 As DataRow = If(duplicados.Length > 0, duplicados(0), Nothing)

                    ' The checks run in order and only the first failure is recorded. A legajo
                    ' that does not exist and is also repeated shows Legajo inexistente, not
                    ' Legajo duplicado. A null price is reported only after the legajo passes
                    ' every other check.
                    If Not oLEGAJOS.EXISTE(dato_legajo) Then
                        dr.Item("ok") = False
                        dr.Item("error") = "Legajo inexistente."
                    ElseIf Not oLEGAJOS.SELECT_ACTIVO(dato_legajo) Then
                        dr.Item("ok") = False
                        dr.Item("error") = "Está en el histórico."
                    ElseIf Not IsNothing(dr1) Then
                        dr.Item("ok") = False
                        dr.Item("error") = "Legajo duplicado."
                    ElseIf oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), dato_legajo, Integer.Parse(txtCodigo.Text)) Then
                        dr.Item("ok") = False
                        dr.Item("error") = "Registro existente."
                    ElseIf dt_excel.Rows(i).Item("PRECIO") Is DBNull.Value Then
                        dr.Item("ok") = False
                        dr.Item("error") = "Valor nulo."
                    End If
                    ' Rejected rows are added too, so the preview lists every sheet row with its
                    ' verdict.
                    dt.Rows.Add(dr)
                    BarraToolStripProgressBar.Value = i + 1
                Next
                BarraToolStripProgressBar.Visible = False

                If estaBien Then
                    ' The preview form receives dt and reports through cancelado whether the user
                    ' confirmed; rows are written only when it is False.
                    With frmLegajosConceptosFijosPorConcepto_importar_importe_xlsx
                        .dt = dt
                        .ShowDialog()

                        If Not .cancelado Then
                            Me.Cursor = Cursors.WaitCursor

                            ' The OK flag is read after the dialog closes, so the inserts follow
                            ' dt as the preview form leaves it.
                            For Each dr As DataRow In dt.Rows
                                If dr.Item("ok") Then
                                    Try
                                        ' Each row opens its own connection and transaction, so
                                        ' rows committed before a failure stay saved. If the
                                        ' insert throws, Commit is skipped and the loop stops at
                                        ' that row, so later OK rows are not saved.
                                        Using sqlcn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                                            sqlcn.Open()
                                            Dim sqlTran As SqlTransaction = sqlcn.BeginTransaction
                                            oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO(sqlTran, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), dr.Item("legajo"), Integer.Parse(txtCodigo.Text), dr.Item("precio"), dr.Item("comentarios").ToString, Date.Now)
                                            sqlTran.Commit()
                                        End Using
                                    Catch ex As Exception
                                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit For
                                    End Try
                                End If
                            Next
                        End If
                        ' Dispose runs whether the user confirmed or cancelled.
                        .Dispose()
                    End With

                    ' The cursor is reset and the grid refreshed even after a cancel or a failed
                    ' insert, so the grid shows whatever was committed.
                    Me.Cursor = Cursors.Default

                    FillGridImporte()

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Imports a quantity per legajo, following the same flow as the price import but using the
    ''' quantity data object and its own preview form.
    ''' </summary>
    Private Sub cmdImportarCantidad_Click(sender As Object, e As EventArgs) Handles cmdImportarCantidad.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        Dim dt_excel As New DataTable
        Dim dt As New DataTable

        dt.Columns.Add("LEGAJO", GetType(Long))
        dt.Columns.Add("NOMBRE", GetType(String))
        dt.Columns.Add("CANTIDAD", GetType(Decimal))
        dt.Columns.Add("COMENTARIOS", GetType(String))
        dt.Columns.Add("OK", GetType(Boolean))
        dt.Columns.Add("ERROR", GetType(String))

        Dim archivoEXCEL As String = ""

        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If (OpenDlg.ShowDialog <> DialogResult.Cancel) Then
            archivoEXCEL = OpenDlg.FileName
            Dim hoja As String = QueLibro(archivoEXCEL)
            If Not hoja = "" Then

                Dim connBuilder As New System.Data.OleDb.OleDbConnectionStringBuilder

                connBuilder.DataSource = archivoEXCEL

                If UCase(System.IO.Path.GetExtension(archivoEXCEL)) = ".XLS" Then
                    connBuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
                    connBuilder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
                Else ' Ends with .XLSX
                    connBuilder.Provider = "Microsoft.ACE.OLEDB.12.0"
                    connBuilder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
                End If

                Using oledbConn As New System.Data.OleDb.OleDbConnection(connBuilder.ConnectionString)
                    Try
                        oledbConn.Open()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    Using cmd As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM [" & UCase(hoja) & "$]", oledbConn)
                        Try
                            cmd.Fill(dt_excel)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                    End Using
                End Using

                BarraToolStripProgressBar.Visible = True
                BarraToolStripProgressBar.Minimum = 0
                BarraToolStripProgressBar.Maximum = dt_excel.Rows.Count
                Dim estaBien As Boolean = True
                For i = 0 To dt_excel.Rows.Count - 1
                    Dim dato_legajo As Long
                    Dim dato_cantidad As Decimal
                    Dim dato_comentarios As String

                    ' A missing legajo or CANTIDAD column, or a value that cannot convert, aborts
                    ' the read; then nothing is previewed or saved.
                    Try
                        dato_legajo = dt_excel.Rows(i).Item("legajo")
                        ' A blank quantity becomes 0 for the preview and is rejected later as
                        ' Valor nulo.
                        If Not dt_excel.Rows(i).Item("CANTIDAD") Is DBNull.Value Then
                            dato_cantidad = dt_excel.Rows(i).Item("CANTIDAD")
                        Else
                            dato_cantidad = 0
                        End If
                        If dt_excel.Columns.Contains("comentarios") Then
                            dato_comentarios = dt_excel.Rows(i).Item("comentarios").ToString
                        Else
                            dato_comentarios = ""
                        End If
                    Catch ex As Exception
                        estaBien = False
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    End Try

                    Dim dr As DataRow
                    dr = dt.NewRow
                    dr.Item("legajo") = dato_legajo
                    dr.Item("nombre") = oLEGAJOS.SELECT_NOMBRE(dato_legajo)
                    dr.Item("cantidad") = dato_cantidad
                    dr.Item("comentarios") = dato_comentarios
                    dr.Item("OK") = True
                    dr.Item("ERROR") = ""

                    ' The same earlier-row lookup as in the price import: only a repeat of a
                    ' legajo already added is marked duplicated.
                    Dim duplicados As DataRow() = dt.Select("LEGAJO = " & dato_legajo.ToString)
                    Dim dr1 As DataRow = If(duplicados.Length > 0, duplicados(0), Nothing)

                    If Not oLEGAJOS.EXISTE(dato_legajo) Then
                        dr.Item("ok") = False
                        dr.Item("error") = "Legajo inexistente."
                    ElseIf Not oLEGAJOS.SELECT_ACTIVO(dato_legajo) Then
                        dr.Item("ok") = False
                        dr.Item("error") = "Está en el histórico."
                    ElseIf Not IsNothing(dr1) Then
                        dr.Item("ok") = False
                        dr.Item("error") = "Legajo duplicado."
                    ElseIf oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), dato_legajo, Integer.Parse(txtCodigo.Text)) Then
                        dr.Item("ok") = False
                        dr.Item("error") = "Registro existente."
                    ElseIf dt_excel.Rows(i).Item("CANTIDAD") Is DBNull.Value Then
                        dr.Item("ok") = False
                        dr.Item("error") = "Valor nulo."
                    End If
                    dt.Rows.Add(dr)
                    BarraToolStripProgressBar.Value = i + 1
                Next
                BarraToolStripProgressBar.Visible = False

                If estaBien Then
                    With frmLegajosConceptosFijosPorConcepto_importar_cantidad_xlsx
                        .dt = dt
                        .ShowDialog()

                        If Not .cancelado Then
                            Me.Cursor = Cursors.WaitCursor

                            For Each dr As DataRow In dt.Rows
                                If dr.Item("ok") Then
                                    Try
                                        ' The same per-row transaction as the price import: a
                                        ' failure stops at that row and keeps the earlier commits.
                                        Using sqlcn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                                            sqlcn.Open()
                                            Dim sqlTran As SqlTransaction = sqlcn.BeginTransaction
                                            oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.INSERT(sqlTran, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), dr.Item("legajo"), Integer.Parse(txtCodigo.Text), dr.Item("cantidad"), dr.Item("comentarios").ToString, Date.Now)
                                            sqlTran.Commit()
                                        End Using
                                    Catch ex As Exception
                                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit For
                                    End Try
                                End If
                            Next
                        End If

                        ' Dispose runs on cancel as well.
                        .Dispose()
                    End With

                    Me.Cursor = Cursors.Default

                    ' Refreshes the quantity grid, not the price grid.
                    FillGridCantidad()

                End If

            End If

        End If

    End Sub

End Class
