' Lets the user add and remove per-legajo records for the concept in txtCodigo within the
' liquidation period in txtPeriodo, either one at a time or in bulk from an Excel sheet. Each
' handler first passes a permission check, and each handler that changes data refuses when
' oLIQUIDACIONES reports the period closed. Imports read the sheet through OLE DB into a DataTable
' and build a staging table whose OK and ERROR columns hold the result of the per-row checks. That
' table is shown in a preview form, and only when the preview is not cancelled are the OK rows
' inserted, each in its own connection and transaction. Afterwards the grid is refilled, or for a
' single add or delete, dtActivo, its tab caption and the totals are updated in place.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Linq
Imports BrimeLin
Imports BrimeLin.Module1
Imports QuaneVan

Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports VALIDO entries: checks permission, the closed period and the code, reads the sheet
    ''' the user picks, classifies each row, then inserts the accepted rows after the preview. Any
    ''' exit before the preview leaves the database untouched.
    ''' </summary>
    Private Sub cmdImportarExcelValido_Click(sender As Object, e As EventArgs) Handles cmdImportarExcelValido.Click
        ' The permission triple here is SUELDOS / PERSONAL / CONCEPTOS FIJOS, the same one the
        ' Activo import uses, while the single add and delete check MOVIMIENTOS / CONCEPTOS
        ' VARIABLES POR LEGAJO.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' An empty description is taken as the sign that no concept code has been resolved, so the
        ' user is sent back to the code box; txtCodigo is later parsed with Integer.Parse in the
        ' per-row check and in every insert.
        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        Dim dtExcel As New DataTable
        Dim dtImportado As New DataTable

        ' Staging table handed to the preview form; OK starts True for every row and is cleared by
        ' the first failed check, with ERROR holding that check's message.
        dtImportado.Columns.Add("LEGAJO", GetType(Long))
        dtImportado.Columns.Add("NOMBRE", GetType(String))
        dtImportado.Columns.Add("VALIDO", GetType(Boolean))
        dtImportado.Columns.Add("COMENTARIOS", GetType(String))
        dtImportado.Columns.Add("OK", GetType(Boolean))
        dtImportado.Columns.Add("ERROR", GetType(String))

        ' LEGAJO is not a unique key, so a repeated legajo can be kept and shown in the preview.
        ' The Select below looks up legajos already taken from earlier sheet rows.
        Dim LIBRO As String = ""

        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If OpenDlg.ShowDialog() <> DialogResult.Cancel Then
            Dim ARCHIVO As String = OpenDlg.FileName

            ' QueLibro yields the sheet name to read; an empty result ends the handler silently,
            ' with no message.
            LIBRO = QueLibro(ARCHIVO)

            If LIBRO <> "" Then
                Dim csbuilder As New System.Data.OleDb.OleDbConnectionStringBuilder With {
                    .DataSource = ARCHIVO
                }

                ' The extension picks the provider: .XLS in any letter case uses Jet 4.0 with
                ' Excel 8.0, anything else uses ACE 12.0 with Excel 12.0 Xml. HDR=YES makes the
                ' first sheet row the column names, which is why cells are later read by names
                ' such as legajo and VALIDO.
                If UCase(IO.Path.GetExtension(ARCHIVO)) = ".XLS" Then
                    csbuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
                    csbuilder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
                Else
                    csbuilder.Provider = "Microsoft.ACE.OLEDB.12.0"
                    csbuilder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
                End If

                ' Failing to open the workbook or to read the sheet shows the provider's message
                ' and leaves before the progress bar appears; the Using blocks close the
                ' connection and adapter on both paths.
                Using cn As New System.Data.OleDb.OleDbConnection(csbuilder.ConnectionString)
                    Try
                        cn.Open()
                    Catch oExcepcion As Exception
                        MessageBox.Show(oExcepcion.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    ' The sheet is addressed as [NAME$], the OLE DB form for a whole worksheet,
                    ' with the name upper-cased.
                    Using da As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM [" & UCase(LIBRO) & "$]", cn)
                        Try
                            da.Fill(dtExcel)
                        Catch oExcepcion As Exception
                            MessageBox.Show(oExcepcion.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                    End Using
                End Using

                ' Maximum equals the row count and each pass sets Value to i + 1, so the bar is
                ' full after the last row; an empty sheet gives Maximum 0 and the preview opens on
                ' an empty table.
                BarraToolStripProgressBar.Visible = True
                BarraToolStripProgressBar.Minimum = 0
                BarraToolStripProgressBar.Maximum = dtExcel.Rows.Count

                ' Cleared only when a sheet row cannot be read; the loop then stops and neither
                ' the preview nor any insert happens, not even for rows read before it.
                Dim todobien As Boolean = True

                For i As Integer = 0 To dtExcel.Rows.Count - 1
                    Dim legajo_excel As Long
                    Dim valido_excel As Boolean
                    Dim comentarios_excel As String

                    Try
                        ' DataTable column lookup ignores letter case here, so a header LEGAJO or
                        ' Legajo also matches. An empty cell, a value that cannot become a Long,
                        ' or a missing legajo or VALIDO column throws and aborts the whole import
                        ' through the Catch below.
                        legajo_excel = dtExcel.Rows(i)("legajo")

                        ' An empty VALIDO cell becomes False only so the row can be built; the
                        ' last check below still rejects that row as "Valor nulo.".
                        If dtExcel.Rows(i)("VALIDO") IsNot DBNull.Value Then
                            valido_excel = dtExcel.Rows(i)("VALIDO")
                        Else
                            valido_excel = False
                        End If

                        ' The comentarios column is optional; without it every row gets an empty
                        ' comment.
                        If dtExcel.Columns.Contains("comentarios") Then
                            comentarios_excel = dtExcel.Rows(i)("comentarios").ToString()
                        Else
                            comentarios_excel = ""
                        End If
                    Catch oExcepcion As Exception
                        todobien = False
                        MessageBox.Show(oExcepcion.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Exit For
                    End Try

                    Dim fila As DataRow = dtImportado.NewRow

                    fila("legajo") = legajo_excel
                    fila("nombre") = oLEGAJOS.SELECT_NOMBRE(legajo_excel)
                    fila("valido") = valido_excel
                    fila("comentarios") = comentarios_excel
                    fila("OK") = True
                    fila("ERROR") = ""

                    ' Because this lookup runs before the current row is added, the first
                    ' occurrence of a legajo can pass and each later one fails; sheet rows 15, 15,
                    ' 15 give OK, "Legajo duplicado.", "Legajo duplicado." when 15 passes the
                    ' other checks.
                    Dim drValido As DataRow = dtImportado.Select("LEGAJO = " & legajo_excel).FirstOrDefault()

                    ' Only the first failing check is recorded, in this order: unknown legajo,
                    ' inactive legajo, repeat within the sheet, a VALIDO record already stored for
                    ' this period, legajo and code, and last an empty VALIDO cell. A legajo that
                    ' is both repeated and already stored therefore reports "Legajo duplicado.".
                    If Not oLEGAJOS.EXISTE(legajo_excel) Then
                        fila("ok") = False
                        fila("error") = "Legajo inexistente."
                    ElseIf Not oLEGAJOS.SELECT_ACTIVO(legajo_excel) Then
                        fila("ok") = False
                        fila("error") = "Está en el histórico."
                    ElseIf Not IsNothing(drValido) Then
                        fila("ok") = False
                        fila("error") = "Legajo duplicado."
                    ElseIf oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo_excel, Integer.Parse(txtCodigo.Text)) Then
                        fila("ok") = False
                        fila("error") = "Registro existente."
                    ElseIf dtExcel.Rows(i)("VALIDO") Is DBNull.Value Then
                        fila("ok") = False
                        fila("error") = "Valor nulo."
                    End If

                    ' Rejected rows are kept as well, so the preview can list them with their
                    ' ERROR text.
                    dtImportado.Rows.Add(fila)

                    BarraToolStripProgressBar.Value = i + 1
                Next

                BarraToolStripProgressBar.Visible = False

                If todobien Then
                    ' The preview receives dtImportado itself, and the insert loop reads that
                    ' table after the dialog closes, so it acts on whatever OK values the table
                    ' holds at that point.
                    With frmLegajosConceptosFijosPorConcepto_importar_valido_xlsx
                        .dt = dtImportado
                        .ShowDialog()

                        If Not .cancelado Then
                            Cursor = Cursors.WaitCursor

                            ' Each accepted row is committed on its own; when one insert fails its
                            ' message is shown and the remaining rows are skipped, while rows
                            ' committed before it stay in the database.
                            For i As Integer = 0 To dtImportado.Rows.Count - 1
                                Dim drRow As DataRow = dtImportado.Rows(i)

                                If drRow("ok") Then
                                    Try
                                        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                                            CN.Open()

                                            Dim TR As SqlTransaction

                                            TR = CN.BeginTransaction

                                            ' Year, month and liquidation are split again from
                                            ' txtPeriodo for every row, and Date.Now is taken per
                                            ' row, so rows from one import can carry slightly
                                            ' different timestamps.
                                            oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO(TR, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), drRow("legajo"), Integer.Parse(txtCodigo.Text), drRow("valido"), drRow("comentarios").ToString(), Date.Now)

                                            TR.Commit()
                                        End Using
                                    Catch oExcepcion As Exception
                                        MessageBox.Show(oExcepcion.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit For
                                    End Try
                                End If
                            Next
                        End If

                        ' Disposed whether the preview was confirmed or cancelled.
                        .Dispose()
                    End With

                    Cursor = Cursors.Default

                    ' Called after every completed preview, cancelled or not, and also after an
                    ' import that stopped part way on an insert error.
                    FillGridValido()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one Activo record: after the permission, closed-period and ValidaDatos checks, a dialog
    ''' collects legajo and comment, the record is inserted in a transaction, and a matching row is
    ''' appended to dtActivo so the grid updates without a reload.
    ''' </summary>
    Private Sub cmdNuevoActivo_Click(sender As Object, e As EventArgs) Handles cmdNuevoActivo.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then Exit Sub

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not ValidaDatos() Then Exit Sub

        With frmMovimientosPeriodosLiquidacionLegajosConceptosActivo
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)

            .ShowDialog()

            If Not .cancelado Then
                Try
                    Dim legajo As Long = Long.Parse(.txtLegajo.Text)
                    ' Captured once so the stored alta date and the f_alta shown in the grid row
                    ' are the same value.
                    Dim FECHA_ALTA As DateTime = DateTime.Now

                    Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        CN.Open()

                        Dim TR As SqlTransaction

                        TR = CN.BeginTransaction

                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(TR, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text), .txtComentarios.Text, FECHA_ALTA)

                        TR.Commit()
                    End Using

                    ' The local row is built only after the commit, with CONDICION,
                    ' CODIGO_CATEGORIA and CODIGO_AREA read per legajo; an exception from here on
                    ' is still caught below, but the record already stored in the database stays
                    ' there.
                    Dim drRow As DataRow = dtActivo.NewRow()

                    drRow("legajo") = Long.Parse(.txtLegajo.Text)
                    drRow("nombre") = .txtNombre.Text
                    drRow("CONDICION") = oLEGAJOS.SELECT_CONDICION(legajo)
                    drRow("CODIGO_CATEGORIA") = oLEGAJOS.SELECT_CODIGO_CATEGORIA(legajo)
                    drRow("CODIGO_AREA") = oLEGAJOS.SELECT_CODIGO_AREA(legajo)
                    drRow("comentarios") = .txtComentarios.Text
                    ' f_modi stays DBNull because a freshly added record has not been modified.
                    drRow("f_alta") = FECHA_ALTA
                    drRow("f_modi") = DBNull.Value
                    dtActivo.Rows.Add(drRow)

                    ' Moves the binding source onto the new legajo so it becomes the current grid
                    ' row.
                    bsActivo.Position = bsActivo.Find("LEGAJO", Long.Parse(.txtLegajo.Text))

                    TabControl1.TabPages("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"

                    MuestraTotalesActivo()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Brings this process's window back to the front after the message box.
                    AppActivate(GLOBAL_CURRENT_PROCESS_ID)
                Catch oExcepcion As Exception
                    MessageBox.Show(oExcepcion.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            ' Close and Dispose run on every path, including cancel and error, so the next click
            ' does not reuse this dialog's leftover values.
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Deletes every selected Activo row: each legajo is deleted in the database in its own
    ''' transaction and then removed from dtActivo, after which the current cell, tab caption and
    ''' totals are refreshed.
    ''' </summary>
    Private Sub cmdBorrarActivo_Click(sender As Object, e As EventArgs) Handles cmdBorrarActivo.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then Exit Sub

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not ValidaDatos() Then Exit Sub

        If dgActivo.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Button2 makes No the default answer, so pressing Enter keeps the records.
        If MessageBox.Show("Está seguro que desea eliminar " & dgActivo.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim IndiceRowActual As Integer

        ' Remembered before rows disappear so the cursor can return to the same position
        ' afterwards.
        IndiceRowActual = dgActivo.CurrentRow.Index

        Try
            ' Each database delete is committed before its DataTable row is removed; if any step
            ' throws, the loop stops, rows handled before it stay removed in both places, and the
            ' error message below is shown. Rows.Find requires dtActivo to have a single-column
            ' primary key, which is matched against the legajo.
            For Each dgr As DataGridViewRow In dgActivo.SelectedRows
                'Elimino en la base de datos
                Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    CN.Open()

                    Dim TR As SqlTransaction

                    TR = CN.BeginTransaction

                    ' The legajo comes from the grid's dgcActivoLegajo cell, and CLng turns it
                    ' into a Long for both the delete and the DataTable lookup.
                    oLIQUIDACIONES_LEGAJOS_CONCEPTOS.DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(TR, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(dgr.Cells("dgcActivoLegajo").Value), Integer.Parse(txtCodigo.Text))

                    TR.Commit()
                End Using

                'Elimino en el datatable
                dtActivo.Rows.Remove(dtActivo.Rows.Find(CLng(dgr.Cells("dgcActivoLegajo").Value)))
            Next

            ' The old index is reused if it still exists, otherwise the last row is chosen; with
            ' five rows and the cursor on index 4, deleting two leaves three rows, 2 >= 4 fails,
            ' and the cursor goes to index 2. An empty grid leaves the current cell unset.
            If dgActivo.Rows.Count - 1 >= IndiceRowActual Then
                dgActivo.CurrentCell = dgActivo.Rows(IndiceRowActual).Cells(0)
            ElseIf dgActivo.Rows.Count > 0 Then
                dgActivo.CurrentCell = dgActivo.Rows(dgActivo.Rows.Count - 1).Cells(0)
            End If

            ' The caption shows the count only while rows remain, such as "Activo (3)", and falls
            ' back to plain "Activo" when the table is empty.
            If dtActivo.Rows.Count > 0 Then
                TabControl1.TabPages("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPageActivo").Text = "Activo"
            End If

            MuestraTotalesActivo()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch oExcepcion As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & oExcepcion.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Exports dtActivo through ExportarExcel under a title built from code and description; it
    ''' needs print permission and at least one row, and does not check whether the period is
    ''' closed.
    ''' </summary>
    Private Sub cmdExportarExcelActivo_Click(sender As Object, e As EventArgs) Handles cmdExportarExcelActivo.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then Exit Sub

        If dtActivo.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ExportarExcel(txtCodigo.Text & " - " & txtDescripcion.Text, dtActivo, dgActivo)
    End Sub

    ''' <summary>
    ''' Same flow as the VALIDO import but for Activo records: the sheet needs only a legajo column,
    ''' comentarios stays optional, and there is no VALIDO value or empty-value check.
    ''' </summary>
    Private Sub cmdImportarExcelActivo_Click(sender As Object, e As EventArgs) Handles cmdImportarExcelActivo.Click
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

        Dim dtExcel As New DataTable
        ' The import's staging table. The grid's dtActivo is refreshed by FillGridActivo at the end.
        Dim dtImportado As New DataTable

        ' This table has no VALIDO column; it holds only legajo, name, comment and the OK/ERROR
        ' pair the preview shows.
        dtImportado.Columns.Add("LEGAJO", GetType(Long))
        dtImportado.Columns.Add("NOMBRE", GetType(String))
        dtImportado.Columns.Add("COMENTARIOS", GetType(String))
        dtImportado.Columns.Add("OK", GetType(Boolean))
        dtImportado.Columns.Add("ERROR", GetType(String))

        Dim LIBRO As String = ""

        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If OpenDlg.ShowDialog() <> DialogResult.Cancel Then
            Dim ARCHIVO As String = OpenDlg.FileName

            LIBRO = QueLibro(ARCHIVO)

            If LIBRO <> "" Then
                Dim csbuilder As New System.Data.OleDb.OleDbConnectionStringBuilder With {
                    .DataSource = ARCHIVO
                }

                If UCase(IO.Path.GetExtension(ARCHIVO)) = ".XLS" Then
                    csbuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
                    csbuilder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
                Else
                    csbuilder.Provider = "Microsoft.ACE.OLEDB.12.0"
                    csbuilder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
                End If

                Using cn As New System.Data.OleDb.OleDbConnection(csbuilder.ConnectionString)
                    Try
                        cn.Open()
                    Catch oExcepcion As Exception
                        MessageBox.Show(oExcepcion.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    Using da As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM [" & UCase(LIBRO) & "$]", cn)
                        Try
                            da.Fill(dtExcel)
                        Catch oExcepcion As Exception
                            MessageBox.Show(oExcepcion.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                    End Using
                End Using

                BarraToolStripProgressBar.Visible = True
                BarraToolStripProgressBar.Minimum = 0
                BarraToolStripProgressBar.Maximum = dtExcel.Rows.Count

                Dim todobien As Boolean = True

                For i As Integer = 0 To dtExcel.Rows.Count - 1
                    Dim legajo_excel As Long
                    Dim comentarios_excel As String

                    Try
                        ' A missing legajo column, an empty cell or a value that cannot become a
                        ' Long ends the loop, and then the preview is never shown.
                        legajo_excel = dtExcel.Rows(i)("legajo")

                        If dtExcel.Columns.Contains("comentarios") Then
                            comentarios_excel = dtExcel.Rows(i)("comentarios").ToString()
                        Else
                            comentarios_excel = ""
                        End If
                    Catch oExcepcion As Exception
                        todobien = False
                        MessageBox.Show(oExcepcion.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Exit For
                    End Try

                    Dim fila As DataRow = dtImportado.NewRow

                    fila("legajo") = legajo_excel
                    fila("nombre") = oLEGAJOS.SELECT_NOMBRE(legajo_excel)
                    fila("comentarios") = comentarios_excel
                    fila("OK") = True
                    fila("ERROR") = ""

                    ' Same duplicate rule as the VALIDO import: only rows added earlier are found,
                    ' so the first occurrence can pass and later ones fail.
                    Dim drActivo As DataRow = dtImportado.Select("LEGAJO = " & legajo_excel).FirstOrDefault()

                    ' The first failing check wins, in this order: unknown legajo, inactive
                    ' legajo, repeat in the sheet, then an Activo record already stored for this
                    ' period, legajo and code.
                    If Not oLEGAJOS.EXISTE(legajo_excel) Then
                        fila("ok") = False
                        fila("error") = "Legajo inexistente."
                    ElseIf Not oLEGAJOS.SELECT_ACTIVO(legajo_excel) Then
                        fila("ok") = False
                        fila("error") = "Está en el histórico."
                    ElseIf Not IsNothing(drActivo) Then
                        fila("ok") = False
                        fila("error") = "Legajo duplicado."
                    ElseIf oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo_excel, Integer.Parse(txtCodigo.Text)) Then
                        fila("ok") = False
                        fila("error") = "Registro existente."
                    End If

                    dtImportado.Rows.Add(fila)

                    BarraToolStripProgressBar.Value = i + 1
                Next

                BarraToolStripProgressBar.Visible = False

                If todobien Then
                    With frmMovimientosPeriodosLiquidacionLegajosImportar_activo_xlsx
                        .dt = dtImportado
                        .ShowDialog()

                        ' Each accepted row is inserted and committed separately with its own
                        ' Date.Now; a failure shows its message and skips the rest, leaving
                        ' earlier rows committed.
                        If Not .cancelado Then
                            Cursor = Cursors.WaitCursor

                            For i As Integer = 0 To dtImportado.Rows.Count - 1
                                Dim drRow As DataRow = dtImportado.Rows(i)

                                If drRow("ok") Then
                                    Try
                                        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                                            CN.Open()

                                            Dim TR As SqlTransaction

                                            TR = CN.BeginTransaction

                                            oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(TR, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), drRow("legajo"), Integer.Parse(txtCodigo.Text), drRow("comentarios").ToString(), Date.Now)

                                            TR.Commit()
                                        End Using
                                    Catch oExcepcion As Exception
                                        MessageBox.Show(oExcepcion.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit For
                                    End Try
                                End If
                            Next
                        End If

                        .Dispose()
                    End With

                    Cursor = Cursors.Default

                    ' Reached after the preview whether it was confirmed or cancelled, and also
                    ' after an import cut short by an insert error.
                    FillGridActivo()
                End If
            End If
        End If
    End Sub
End Class
