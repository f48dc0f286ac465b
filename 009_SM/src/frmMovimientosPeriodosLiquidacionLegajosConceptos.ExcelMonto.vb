' Imports per-employee values for one concept of the open payroll period from an Excel sheet, as
' amounts in one handler and as include flags in the other. Each handler checks permission, the
' closed period and the concept, asks for a file, and calls QueLibro to pick the sheet. It reads
' the sheet through OleDb into a raw table, then copies each line into a typed review table marked
' OK or given an ERROR text. The review table goes to a preview form; unless that form reports
' cancelado, each OK row is written to SQL Server in its own transaction and the grid is reloaded.
' Period and concept are read again from txtPeriodo and txtCodigo at each use rather than being
' held in variables.
Imports QuaneVan.oSeguridad
Imports BrimeLin
Imports BrimeLin.Module1
Imports BrimeLin.DBHelper
Imports BrareTor.FuncionesCadenas
Imports BrareTor.Animaciones
Imports System.Data.OleDb
Imports System.Data.OleDbDataAdapter
Imports System.Data.OleDbConnection
Imports System.Data.OleDbConnectionStringBuilder
Imports System.IO
Imports System.Data.SqlClient
Imports System.Xml
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Net.NetworkInformation

Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

    ' --------------------------------------------------------------
    ' MARK: Funciones para importar pantallas en Excel
    ' --------------------------------------------------------------
    Private Sub cmdImportarExcelMonto_Click(sender As Object, e As System.EventArgs) Handles cmdImportarExcelMonto.Click
        ' A user without add rights on this area leaves the handler silently; no message is shown
        ' here.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(BrimeLin.USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then
            Exit Sub
        End If

        ' The period text is split by GetAnioPeriodo, GetMesPeriodo and GetLiquidacionPeriodo into
        ' year, month and run; a closed run accepts no imports.
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' An empty description box is taken as no concept chosen, and focus moves to the code box
        ' so one can be entered.
        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' dtImportar receives the sheet as read, with column names from its header row;
        ' dtImportado holds the typed, checked rows shown in the preview and later inserted.
        Dim dtImportar As DataTable = New DataTable
        Dim dtImportado As DataTable = New DataTable

        dtImportado.Columns.Add("LEGAJO", GetType(Long))
        dtImportado.Columns.Add("NOMBRE", GetType(String))
        dtImportado.Columns.Add("MONTO", GetType(Decimal))
        dtImportado.Columns.Add("COMENTARIOS", GetType(String))
        dtImportado.Columns.Add("OK", GetType(Boolean))
        dtImportado.Columns.Add("ERROR", GetType(String))

        ' The key on LEGAJO is what lets Rows.Find below spot an employee number already taken by
        ' an earlier sheet row.
        dtImportado.PrimaryKey = {dtImportado.Columns("LEGAJO")}
        ' The table sits in a DataSet with constraints off so repeated rows can be listed for
        ' review.
        Dim dsImportado As DataSet = New DataSet
        dsImportado.Tables.Add(dtImportado)
        dsImportado.EnforceConstraints = False

        Dim ArchivoParaImportar As String = ""

        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Cancelling the dialog ends the handler with nothing changed.
        If OpenDlg.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then

            ArchivoParaImportar = OpenDlg.FileName
            ' QueLibro gives the sheet name to read; an empty result ends the import without a
            ' message.
            Dim Libro As String = QueLibro(ArchivoParaImportar)

            If Libro <> "" Then

                Dim connBuilder As OleDbConnectionStringBuilder = New OleDbConnectionStringBuilder()

                connBuilder.DataSource = ArchivoParaImportar
                ' Only an .XLS extension, in any letter case, uses the Jet provider; every other
                ' extension, including .XLSX, goes to the ACE provider. HDR=YES makes the first
                ' sheet row the column names, so the sheet needs columns named legajo and MONTO,
                ' with comentarios optional.
                If UCase(Path.GetExtension(ArchivoParaImportar)) = ".XLS" Then
                    connBuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
                    connBuilder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
                Else
                    connBuilder.Provider = "Microsoft.ACE.OLEDB.12.0"
                    connBuilder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
                End If

                ' Any failure to open the workbook shows the error text and stops before any row
                ' is read, with the Using block closing the connection.
                Using dbConnection As OleDbConnection = New OleDbConnection(connBuilder.ConnectionString)
                    Try
                        dbConnection.Open()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    ' The sheet name is upper-cased and given the trailing $ that the Excel OleDb
                    ' providers use to address a whole worksheet.
                    Using MiOleDbDataAdapter As OleDbDataAdapter = New OleDbDataAdapter("SELECT * FROM [" & UCase(Libro) & "$]", dbConnection)
                        Try
                            MiOleDbDataAdapter.Fill(dtImportar)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                    End Using
                End Using

                ' The bar counts sheet rows: Maximum is the row count and Value becomes i + 1
                ' after each row, so it reaches Maximum on the last one.
                BarraToolStripProgressBar.Visible = True
                BarraToolStripProgressBar.Minimum = 0
                BarraToolStripProgressBar.Maximum = dtImportar.Rows.Count
                Dim sePuedeSeguir As Boolean = True

                ' Lookups such as "legajo" match the sheet header regardless of case, since a
                ' DataTable resolves a column name case-insensitively when only one column fits.
                For i As Integer = 0 To dtImportar.Rows.Count - 1
                    Dim NUEVO_LEGAJO As Long
                    Dim NUEVO_MONTO As Decimal
                    Dim NUEVO_COMENTARIO As String

                    ' Any conversion error, such as an empty or non-numeric legajo cell or a
                    ' missing MONTO column, aborts the whole import: sePuedeSeguir goes False, the
                    ' loop ends and no preview or insert happens.
                    Try
                        NUEVO_LEGAJO = CLng(dtImportar.Rows(i)("legajo"))

                        If dtImportar.Rows(i)("MONTO") IsNot DBNull.Value Then
                            NUEVO_MONTO = CDec(dtImportar.Rows(i)("MONTO"))
                        Else
                            ' Nothing assigns 0 to a Decimal, so a blank amount shows as 0 in the
                            ' preview; the row is still marked failed below by the DBNull check.
                            NUEVO_MONTO = Nothing
                        End If

                        If dtImportar.Columns.Contains("comentarios") Then
                            NUEVO_COMENTARIO = dtImportar.Rows(i)("comentarios").ToString
                        Else
                            NUEVO_COMENTARIO = ""
                        End If

                    Catch ex As Exception
                        sePuedeSeguir = False
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    End Try

                    Dim fila As DataRow = dtImportado.NewRow
                    fila("legajo") = NUEVO_LEGAJO
                    ' The name is looked up before the checks run, so it is fetched even for a
                    ' legajo that does not exist.
                    fila("nombre") = oLEGAJOS.SELECT_NOMBRE(NUEVO_LEGAJO)
                    fila("monto") = NUEVO_MONTO
                    fila("comentarios") = NUEVO_COMENTARIO
                    fila("OK") = True
                    fila("ERROR") = ""
                    ' Find runs before this row is added, so it only sees earlier rows; the first
                    ' occurrence of a repeated legajo stays valid and each later one is marked
                    ' duplicate. Example: legajo 120 on sheet rows 2 and 5 leaves row 2 OK and
                    ' flags row 5.
                    Dim importado As DataRow = dtImportado.Rows.Find(NUEVO_LEGAJO)

                    ' The checks run in this order and only the first match sets the error, so a
                    ' row that is both repeated and blank reports only "Legajo duplicado.".
                    If oLEGAJOS.EXISTE(NUEVO_LEGAJO) = False Then
                        fila("ok") = False
                        fila("error") = "Legajo inexistente."
                    ElseIf oLEGAJOS.SELECT_ACTIVO(NUEVO_LEGAJO) = False Then
                        fila("ok") = False
                        fila("error") = "Está en el histórico."
                    ElseIf Not IsNothing(importado) Then
                        fila("ok") = False
                        fila("error") = "Legajo duplicado."
                    ElseIf oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO(GetAnioPeriodo(txtPeriodo.Text),
                                                                                                         GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text),
                                                                                                         NUEVO_LEGAJO, Integer.Parse(txtCodigo.Text)) = True Then
                        ' An amount already stored for this legajo, period and concept code blocks
                        ' the row, so this import only inserts and never updates an existing
                        ' record.
                        fila("ok") = False
                        fila("error") = "Registro existente."
                    ElseIf dtImportar.Rows(i)("MONTO") Is DBNull.Value Then
                        fila("ok") = False
                        fila("error") = "Valor de dato nulo."
                    End If

                    ' Failed rows are added too, so the preview lists every sheet row with its OK
                    ' flag and error text.
                    dtImportado.Rows.Add(fila)
                    BarraToolStripProgressBar.Value = i + 1
                Next

                BarraToolStripProgressBar.Visible = False

                ' When a row failed to convert, the rows gathered so far are dropped and nothing
                ' is shown or saved.
                If sePuedeSeguir = True Then
                    ' The preview is the My.Forms default instance; dt must be set before
                    ' ShowDialog, and cancelado is read after it closes to decide whether anything
                    ' is saved.
                    Dim frm As frmLegajosConceptosFijosPorConcepto_importar_monto_xlsx = My.Forms.frmLegajosConceptosFijosPorConcepto_importar_monto_xlsx
                    frm.dt = dtImportado
                    frm.ShowDialog()
                    If Not frm.cancelado Then
                        Me.Cursor = Cursors.WaitCursor
                        ' Only rows whose OK value is still True once the preview has closed are
                        ' inserted.
                        For i As Integer = 0 To dtImportado.Rows.Count - 1
                            Dim row As DataRow = dtImportado.Rows(i)
                            If row("ok") Then
                                Try

                                    ' Each row gets its own connection and transaction, committed
                                    ' at once, so rows are saved one by one. Example: if the
                                    ' fourth OK row fails, the first three stay saved, the error
                                    ' is shown and the remaining rows are skipped.
                                    Using conn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                                        conn.Open()
                                        Dim tr As SqlTransaction = conn.BeginTransaction
                                        ' Legajo and amount go in as the review table's values,
                                        ' and DateTime.Now is taken anew for each row, so stamps
                                        ' can differ slightly across one import.
                                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO(
                                        tr,
                                        GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text),
                                        row("legajo"), Integer.Parse(txtCodigo.Text), row("monto"), row("comentarios").ToString, DateTime.Now)
                                        tr.Commit()
                                    End Using

                                Catch ex As Exception
                                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit For
                                End Try
                            End If
                        Next
                    End If
                    ' Disposing the default instance makes the next My.Forms access build a fresh
                    ' preview form; clearing frm only drops this local reference.
                    frm.Dispose()
                    frm = Nothing
                    Me.Cursor = Cursors.Default
                    ' The grid is reloaded whether the preview was cancelled or not, so it shows
                    ' whatever rows were committed.
                    FillGridMonto()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the amount import step for step, but reads an INCLUIR column as a Boolean flag,
    ''' checks and inserts through the INCLUIR variants of the concept calls, and reloads the
    ''' include grid at the end.
    ''' </summary>
    Private Sub cmdImportarExcelIncluir_Click(sender As Object, e As System.EventArgs) Handles cmdImportarExcelIncluir.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(BrimeLin.USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        Dim dtImportar As DataTable = New DataTable
        Dim dtImportado As DataTable = New DataTable

        dtImportado.Columns.Add("LEGAJO", GetType(Long))
        dtImportado.Columns.Add("NOMBRE", GetType(String))
        dtImportado.Columns.Add("INCLUIR", GetType(Boolean))
        dtImportado.Columns.Add("COMENTARIOS", GetType(String))
        dtImportado.Columns.Add("OK", GetType(Boolean))
        dtImportado.Columns.Add("ERROR", GetType(String))

        ' As with the amount table, the LEGAJO key serves Rows.Find, while the DataSet with
        ' constraints off lets repeated keys still be added for review.
        dtImportado.PrimaryKey = {dtImportado.Columns("LEGAJO")}
        Dim dsImportado As DataSet = New DataSet
        dsImportado.Tables.Add(dtImportado)
        dsImportado.EnforceConstraints = False

        Dim ArchivoParaImportar As String = ""

        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        If OpenDlg.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then

            ArchivoParaImportar = OpenDlg.FileName
            Dim Libro As String = QueLibro(ArchivoParaImportar)

            If Libro <> "" Then

                Dim connBuilder As OleDbConnectionStringBuilder = New OleDbConnectionStringBuilder()

                connBuilder.DataSource = ArchivoParaImportar
                ' The same provider rule applies: .XLS goes to Jet, anything else to ACE, and the
                ' header row must name legajo and INCLUIR, with comentarios optional.
                If UCase(Path.GetExtension(ArchivoParaImportar)) = ".XLS" Then
                    connBuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
                    connBuilder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
                Else
                    connBuilder.Provider = "Microsoft.ACE.OLEDB.12.0"
                    connBuilder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
                End If

                Using dbConnection As OleDbConnection = New OleDbConnection(connBuilder.ConnectionString)
                    Try
                        dbConnection.Open()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    Using MiOleDbDataAdapter As OleDbDataAdapter = New OleDbDataAdapter("SELECT * FROM [" & UCase(Libro) & "$]", dbConnection)
                        Try
                            MiOleDbDataAdapter.Fill(dtImportar)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                    End Using
                End Using

                BarraToolStripProgressBar.Visible = True
                BarraToolStripProgressBar.Minimum = 0
                BarraToolStripProgressBar.Maximum = dtImportar.Rows.Count
                Dim sePuedeSeguir As Boolean = True

                For i As Integer = 0 To dtImportar.Rows.Count - 1
                    Dim NUEVO_LEGAJO As Long
                    Dim NUEVO_INCLUIR As Boolean
                    Dim NUEVO_COMENTARIO As String

                    Try
                        ' A blank or non-numeric legajo, a missing INCLUIR column, or an INCLUIR
                        ' cell that CBool cannot convert ends the loop and cancels the whole
                        ' import.
                        NUEVO_LEGAJO = CLng(dtImportar.Rows(i)("legajo"))

                        If dtImportar.Rows(i)("INCLUIR") IsNot DBNull.Value Then
                            NUEVO_INCLUIR = CBool(dtImportar.Rows(i)("INCLUIR"))
                        Else
                            ' Nothing gives False for a Boolean, so a blank INCLUIR cell shows as
                            ' False in the preview while the DBNull check below marks the row
                            ' failed.
                            NUEVO_INCLUIR = Nothing
                        End If

                        If dtImportar.Columns.Contains("comentarios") Then
                            NUEVO_COMENTARIO = dtImportar.Rows(i)("comentarios").ToString
                        Else
                            NUEVO_COMENTARIO = ""
                        End If

                    Catch ex As Exception
                        sePuedeSeguir = False
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    End Try

                    Dim fila As DataRow = dtImportado.NewRow
                    fila("legajo") = NUEVO_LEGAJO
                    fila("nombre") = oLEGAJOS.SELECT_NOMBRE(NUEVO_LEGAJO)
                    fila("incluir") = NUEVO_INCLUIR
                    fila("comentarios") = NUEVO_COMENTARIO
                    fila("OK") = True
                    fila("ERROR") = ""
                    ' Only earlier rows are searched, so the first occurrence of a legajo stays
                    ' valid and later repeats are flagged.
                    Dim importado As DataRow = dtImportado.Rows.Find(NUEVO_LEGAJO)

                    ' Same order as the amount import: unknown legajo, legajo in the history,
                    ' repeat, include record already stored for this period and concept, then
                    ' blank flag; the first match sets the error.
                    If oLEGAJOS.EXISTE(NUEVO_LEGAJO) = False Then
                        fila("ok") = False
                        fila("error") = "Legajo inexistente."
                    ElseIf oLEGAJOS.SELECT_ACTIVO(NUEVO_LEGAJO) = False Then
                        fila("ok") = False
                        fila("error") = "Está en el histórico."
                    ElseIf Not IsNothing(importado) Then
                        fila("ok") = False
                        fila("error") = "Legajo duplicado."
                    ElseIf oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR(GetAnioPeriodo(txtPeriodo.Text),
                                                                                                           GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text),
                                                                                                           NUEVO_LEGAJO, Integer.Parse(txtCodigo.Text)) = True Then
                        fila("ok") = False
                        fila("error") = "Registro existente."
                    ElseIf dtImportar.Rows(i)("INCLUIR") Is DBNull.Value Then
                        fila("ok") = False
                        fila("error") = "Valor de dato nulo."
                    End If

                    dtImportado.Rows.Add(fila)
                    BarraToolStripProgressBar.Value = i + 1
                Next

                BarraToolStripProgressBar.Visible = False

                ' A conversion failure skips both preview and saving, dropping the rows checked so
                ' far.
                If sePuedeSeguir = True Then
                    Dim frm As frmLegajosConceptosFijosPorConcepto_importar_incluir_xlsx = My.Forms.frmLegajosConceptosFijosPorConcepto_importar_incluir_xlsx
                    frm.dt = dtImportado
                    frm.ShowDialog()
                    If Not frm.cancelado Then
                        Me.Cursor = Cursors.WaitCursor
                        For i As Integer = 0 To dtImportado.Rows.Count - 1
                            Dim row As DataRow = dtImportado.Rows(i)
                            If row("ok") Then
                                Try

                                    ' One connection and transaction per row: rows commit
                                    ' individually, and the first failing insert shows its error
                                    ' and stops the rest, leaving earlier rows saved.
                                    Using conn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                                        conn.Open()
                                        Dim tr As SqlTransaction = conn.BeginTransaction
                                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR(
                                        tr,
                                        GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text),
                                        row("legajo"), Integer.Parse(txtCodigo.Text), row("incluir"), row("comentarios").ToString, DateTime.Now)
                                        tr.Commit()
                                    End Using

                                Catch ex As Exception
                                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit For
                                End Try
                            End If
                        Next
                    End If
                    ' The default preview instance is disposed so a later import gets a new one,
                    ' and the include grid is reloaded even after a cancel.
                    frm.Dispose()
                    frm = Nothing
                    Me.Cursor = Cursors.Default
                    FillGridIncluir()
                End If
            End If
        End If
    End Sub

End Class
