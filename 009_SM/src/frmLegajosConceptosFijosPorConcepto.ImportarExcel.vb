' Reads a worksheet the user picks into one row per legajo for the concept whose code is in
' txtCodigo. Each row is classified against the legajo data and the records already stored, the
' result is shown in a preview form, and on confirmation only the rows marked OK are inserted. The
' INCLUIR and VALIDO imports share this flow and differ only in the flag column, the existence
' check, the insert call, the preview form and the grid they reload. The three copy handlers
' instead run a single SQL INSERT…SELECT that copies another concept's values, read from the table
' named after the chosen field, into the IMPORTE, PORCENTAJE or PRECIO table for the current code.
' Every handler first checks the add permission and that txtDescripcion is filled.
Imports System.IO
Partial Public Class frmLegajosConceptosFijosPorConcepto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports the INCLUIR flag per legajo. Nothing is written until the whole sheet has been read,
    ''' every row classified and the preview confirmed.
    ''' </summary>
    Private Sub cmdImportarExcelIncluir_Click(sender As Object, e As EventArgs) Handles cmdImportarExcelIncluir.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        ' An empty description is taken as no concept chosen, and focus goes to txtCodigo so the
        ' user can enter one.
        If txtDescripcion.Text = "" Then MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand) : txtCodigo.Focus() : Exit Sub
        Dim dtExcel As New DataTable
        ' dt gets one classified row per sheet row and is both what the preview form shows and
        ' what the save loop reads; OK and ERROR hold each row's verdict.
        Dim dt As New DataTable
        dt.Columns.Add("LEGAJO", GetType(Long))
        dt.Columns.Add("NOMBRE")
        dt.Columns.Add("INCLUIR", GetType(Boolean))
        dt.Columns.Add("COMENTARIOS")
        dt.Columns.Add("OK", GetType(Boolean))
        dt.Columns.Add("ERROR")
        ' LEGAJO is the key so that dt.Rows.Find can spot a legajo already seen earlier in the
        ' same sheet.
        dt.PrimaryKey = New DataColumn() {dt.Columns("LEGAJO")}
        ' Constraints off, so a repeated legajo can be added and shown as "Legajo duplicado."
        Dim ds As New DataSet : ds.Tables.Add(dt) : ds.EnforceConstraints = False
        Dim vlibro As String = ""
        Dim archivoXLS As String = ""
        ' .XLSX is listed first, so that type is preselected when the dialog opens.
        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If Not (OpenDlg.ShowDialog = Windows.Forms.DialogResult.Cancel) Then
            archivoXLS = OpenDlg.FileName
            ' QueLibro receives the chosen file and returns the sheet name to read; an empty
            ' result ends the import with nothing changed.
            vlibro = QueLibro(archivoXLS)
            If vlibro = "" Then Exit Sub
            Dim oles As New System.Data.OleDb.OleDbConnectionStringBuilder
            oles.DataSource = archivoXLS
            ' Only a .XLS extension, in any case since it is upper-cased, uses Jet 4.0 with Excel
            ' 8.0; every other extension goes to ACE 12.0 with Excel 12.0 Xml. HDR=YES makes the
            ' first sheet row the column names, which is how legajo, incluir and comentarios are
            ' found below.
            If UCase(System.IO.Path.GetExtension(archivoXLS)) = ".XLS" Then
                oles.Provider = "Microsoft.Jet.OLEDB.4.0"
                oles.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
            Else
                oles.Provider = "Microsoft.ACE.OLEDB.12.0"
                oles.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
            End If
            Using Conexion As New System.Data.OleDb.OleDbConnection(oles.ConnectionString)
                Try
                    ' A failed open shows the provider's message and leaves; the Using block still
                    ' disposes the connection.
                    Conexion.Open()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Exit Sub
                End Try
                ' The sheet name is upper-cased, suffixed with $ and bracketed, the form the Excel
                ' OLE DB providers use for a whole worksheet: a sheet Hoja1 becomes SELECT * FROM
                ' [HOJA1$].
                Using AdaptadorExcel As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM [" + UCase(vlibro) + "$]", Conexion)
                    Try
                        AdaptadorExcel.Fill(dtExcel)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Exit Sub
                    End Try
                End Using
            End Using
            ' The bar's range is the sheet's row count and each row sets Value to I + 1, so the
            ' last row fills it. With an empty sheet the loop does not run and the preview opens
            ' with no rows.
            ToolStripProgressBar.Visible = True
            ToolStripProgressBar.Minimum = 0
            ToolStripProgressBar.Maximum = dtExcel.Rows.Count
            ' vMail stays True unless a row cannot be read. When it is False, the preview and the
            ' save are both skipped, so one bad cell means nothing from the file is saved.
            Dim vMail As Boolean = True
            For I As Integer = 0 To dtExcel.Rows.Count - 1
                Dim vLegajo As Long
                Dim vIncluir As Boolean
                Dim vComentarios As String = ""
                Try
                    ' Column lookup by name ignores case, so a LEGAJO or Legajo header matches.
                    ' The values are converted implicitly to Long and Boolean, so an empty cell
                    ' (DBNull), a missing column or text that does not convert throws and stops
                    ' the loop at that row.
                    vLegajo = dtExcel.Rows(I).Item("legajo")
                    vIncluir = dtExcel.Rows(I).Item("incluir")
                    ' comentarios is optional; without that column every row gets an empty
                    ' comment.
                    If dtExcel.Columns.Contains("comentarios") Then vComentarios = dtExcel.Rows(I).Item("comentarios").ToString
                Catch ex As Exception
                    vMail = False
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Exit For
                End Try
                Dim dr As DataRow = dt.NewRow()
                dr("legajo") = vLegajo
                ' The name is looked up for every row, before and regardless of the checks below.
                dr("nombre") = oLEGAJOS.SELECT_NOMBRE(vLegajo)
                dr("incluir") = vIncluir
                dr("comentarios") = vComentarios
                dr("OK") = True
                dr("ERROR") = ""
                ' Find runs before this row is added, so it only sees earlier rows. For legajos
                ' 10, 25, 10 the third row is the one flagged as a duplicate, while the first 10
                ' keeps its own verdict.
                Dim RegistrosEncontrados As DataRow = dt.Rows.Find(vLegajo)
                ' The checks are ordered and only the first failing one sets the error, so a row
                ' carries at most one message. A legajo that does not exist is reported as
                ' inexistente even when it is also repeated.
                If oLEGAJOS.EXISTE(vLegajo) = False Then
                    dr("ok") = False
                    dr("error") = "Legajo inexistente."
                ElseIf oLEGAJOS.SELECT_ACTIVO(vLegajo) = False Then
                    dr("ok") = False
                    dr("error") = "Está en el histórico."
                ElseIf IsNothing(RegistrosEncontrados) = False Then
                    dr("ok") = False
                    dr("error") = "Legajo duplicado."
                ElseIf oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR(vLegajo, Integer.Parse(txtCodigo.Text)) Then
                    dr("ok") = False
                    dr("error") = "Registro existente."
                End If
                ' Failing rows are still added, so the preview lists every sheet row with its
                ' error instead of dropping it.
                dt.Rows.Add(dr)
                ToolStripProgressBar.Value = I + 1
            Next
            ToolStripProgressBar.Visible = False
            If vMail = True Then
                ' The preview form is used through its default instance: it receives dt, and its
                ' cancelado flag decides whether anything is saved.
                With frmLegajosConceptosFijosPorConcepto_importar_incluir_xlsx
                    .dt = dt
                    .ShowDialog()
                    If .cancelado = False Then
                        Cursor = Cursors.WaitCursor
                        ' Only rows still marked ok are inserted, each with the current code and
                        ' its own DateTime.Now; txtCodigo is parsed again for every row.
                        For I As Integer = 0 To dt.Rows.Count - 1
                            Dim rows As DataRow = dt.Rows(I)
                            If rows("ok") Then
                                Try
                                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR(
                                    rows("legajo"),
                                    Integer.Parse(txtCodigo.Text),
                                    rows("incluir"),
                                    rows("comentarios").ToString(),
                                    DateTime.Now())
                                Catch ex As Exception
                                    ' An insert error stops the loop, but rows inserted before it
                                    ' are not undone here.
                                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                    Exit For
                                End Try
                            End If
                        Next
                    End If
                    ' Disposing the default instance makes the next import get a fresh form,
                    ' without the previous dt or cancelado.
                    .Dispose()
                End With
                Cursor = Cursors.Default
                ToolStripProgressBar.Visible = False
                ' The grid is reloaded whether the preview was confirmed or cancelled.
                FillGridIncluir()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the INCLUIR import, but reads a valido column, checks and inserts VALIDO
    ''' records, and reloads the VALIDO grid. A change to one of these two handlers usually needs
    ''' the same change in the other.
    ''' </summary>
    Private Sub cmdImportarExcelValido_Click(sender As Object, e As EventArgs) Handles cmdImportarExcelValido.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If txtDescripcion.Text = "" Then MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand) : txtCodigo.Focus() : Exit Sub
        Dim dtExcel As New DataTable
        Dim dt As New DataTable
        dt.Columns.Add("LEGAJO", GetType(Long))
        dt.Columns.Add("NOMBRE")
        dt.Columns.Add("VALIDO", GetType(Boolean))
        dt.Columns.Add("COMENTARIOS")
        dt.Columns.Add("OK", GetType(Boolean))
        dt.Columns.Add("ERROR")
        dt.PrimaryKey = New DataColumn() {dt.Columns("LEGAJO")}
        ' Constraints off, so a repeated legajo can be added and shown as "Legajo duplicado."
        Dim ds As New DataSet : ds.Tables.Add(dt) : ds.EnforceConstraints = False
        Dim vlibro As String = ""
        Dim archivoXLS As String = ""
        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If Not (OpenDlg.ShowDialog = Windows.Forms.DialogResult.Cancel) Then
            archivoXLS = OpenDlg.FileName
            vlibro = QueLibro(archivoXLS)
            If vlibro = "" Then Exit Sub
            Dim oles As New System.Data.OleDb.OleDbConnectionStringBuilder
            oles.DataSource = archivoXLS
            If UCase(System.IO.Path.GetExtension(archivoXLS)) = ".XLS" Then
                oles.Provider = "Microsoft.Jet.OLEDB.4.0"
                oles.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
            Else
                oles.Provider = "Microsoft.ACE.OLEDB.12.0"
                oles.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
            End If
            Using Conexion As New System.Data.OleDb.OleDbConnection(oles.ConnectionString)
                Try
                    Conexion.Open()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Exit Sub
                End Try
                Using AdaptadorExcel As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM [" + UCase(vlibro) + "$]", Conexion)
                    Try
                        AdaptadorExcel.Fill(dtExcel)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Exit Sub
                    End Try
                End Using
            End Using
            ToolStripProgressBar.Visible = True
            ToolStripProgressBar.Minimum = 0
            ToolStripProgressBar.Maximum = dtExcel.Rows.Count
            Dim vMail As Boolean = True
            For I As Integer = 0 To dtExcel.Rows.Count - 1
                Dim vLegajo As Long
                Dim vValido As Boolean
                Dim vComentarios As String = ""
                Try
                    vLegajo = dtExcel.Rows(I).Item("legajo")
                    ' valido is required like legajo: a sheet made for the INCLUIR import, which
                    ' has incluir instead, fails on its first row and nothing is saved.
                    vValido = dtExcel.Rows(I).Item("valido")
                    If dtExcel.Columns.Contains("comentarios") Then vComentarios = dtExcel.Rows(I).Item("comentarios").ToString
                Catch ex As Exception
                    vMail = False
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Exit For
                End Try
                Dim dr As DataRow = dt.NewRow()
                dr("legajo") = vLegajo
                dr("nombre") = oLEGAJOS.SELECT_NOMBRE(vLegajo)
                dr("valido") = vValido
                dr("comentarios") = vComentarios
                dr("OK") = True
                dr("ERROR") = ""
                ' As in the INCLUIR import, only earlier rows are seen, so the second and later
                ' occurrences of a legajo are the ones flagged.
                Dim RegistrosEncontrados As DataRow = dt.Rows.Find(vLegajo)
                If oLEGAJOS.EXISTE(vLegajo) = False Then
                    dr("ok") = False
                    dr("error") = "Legajo inexistente."
                ElseIf oLEGAJOS.SELECT_ACTIVO(vLegajo) = False Then
                    dr("ok") = False
                    dr("error") = "Está en el histórico."
                ElseIf IsNothing(RegistrosEncontrados) = False Then
                    dr("ok") = False
                    dr("error") = "Legajo duplicado."
                ElseIf oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_VALIDO(vLegajo, Integer.Parse(txtCodigo.Text)) Then
                    dr("ok") = False
                    dr("error") = "Registro existente."
                End If
                dt.Rows.Add(dr)
                ToolStripProgressBar.Value = I + 1
            Next
            ToolStripProgressBar.Visible = False
            If vMail = True Then
                ' The VALIDO preview form gets the same dt and cancelado contract as the INCLUIR
                ' one.
                With frmLegajosConceptosFijosPorConcepto_importar_valido_xlsx
                    .dt = dt
                    .ShowDialog()
                    If .cancelado = False Then
                        Cursor = Cursors.WaitCursor
                        For I As Integer = 0 To dt.Rows.Count - 1
                            Dim rows As DataRow = dt.Rows(I)
                            If rows("ok") Then
                                Try
                                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_VALIDO(
                                    rows("legajo"),
                                    Integer.Parse(txtCodigo.Text),
                                    rows("valido"),
                                    rows("comentarios").ToString(),
                                    DateTime.Now())
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                    Exit For
                                End Try
                            End If
                        Next
                    End If
                    .Dispose()
                End With
                Cursor = Cursors.Default
                ToolStripProgressBar.Visible = False
                ' Reloaded whether the preview was confirmed or cancelled.
                FillGridValido()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies into LEGAJOS_CONCEPTOS_FIJOS_IMPORTE, under the current code, the values of another
    ''' concept chosen in a dialog.
    ''' </summary>
    Private Sub cmdCopiarImporte_Click(sender As Object, e As EventArgs) Handles cmdCopiarImporte.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If txtDescripcion.Text = "" Then MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand) : txtCodigo.Focus() : Exit Sub
        ' The dialog is prefilled with the field IMPORTE and the current code and description. Its
        ' txtCodigo gives the source code, and txtCampo picks both the source table and the source
        ' column.
        With frmLegajosConceptosFijosPorConcepto_DialogoCopiar_campo
            .txtCampo.Text = "IMPORTE"
            .txtCodigo.Text = txtCodigo.Text
            .txtDescripcion.Text = txtDescripcion.Text
            .ShowDialog()
            If .cancelado = False Then
                ' The copy is refused only when the source code equals the current code and the
                ' field is still IMPORTE, because that would read and write the same rows. The
                ' same code with PRECIO copies this concept's PRECIO values into its IMPORTE
                ' table.
                If (Integer.Parse(.txtCodigo.Text) = Integer.Parse(txtCodigo.Text) And .txtCampo.Text = "IMPORTE") Then
                    MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Else
                    Dim vCodigoOrigen As Integer = Integer.Parse(.txtCodigo.Text)
                    Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        con.Open()
                        ' The field goes into the SQL as a bracketed identifier with any ]
                        ' doubled, so it cannot end the bracket early; for PRECIO the source is
                        ' [LEGAJOS_CONCEPTOS_FIJOS_PRECIO] and the column is [PRECIO]. NOT EXISTS
                        ' skips legajos that already have a row for the target code, so running
                        ' the copy twice only adds the ones still missing.
                        Using cmd As New SqlClient.SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_FIJOS_IMPORTE (LEGAJO, CODIGO, IMPORTE, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT LEGAJO, @CODIGO, [" + Replace(.txtCampo.Text, "]", "]]") + "], COMENTARIOS, @F_ALTA, NULL, @USUARIO FROM [LEGAJOS_CONCEPTOS_FIJOS_" + Replace(.txtCampo.Text, "]", "]]") + "] AS LCF WHERE CODIGO = @CODIGO_ORIGEN AND NOT EXISTS (SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE CODIGO = @CODIGO AND LEGAJO = LCF.LEGAJO)", con)
                            cmd.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                            cmd.Parameters.AddWithValue("@CODIGO_ORIGEN", vCodigoOrigen)
                            ' F_ALTA is sent as text in the yyyyMMdd HH:mm:ss pattern (year, month
                            ' and day digits, a space, then 24-hour time), not as a DateTime.
                            cmd.Parameters.AddWithValue("@F_ALTA", Format(DateTime.Now(), "yyyyMMdd HH:mm:ss"))
                            ' A Nothing USUARIO is sent as an empty string, because a parameter
                            ' whose value is Nothing is not sent to the server at all.
                            cmd.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                            cmd.ExecuteNonQuery()
                        End Using
                        ' The grid is reloaded and the message shown only on this path; a
                        ' cancelled dialog or a refused self-copy leaves the grid as it was.
                        FillGridImporte()
                        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Using
                End If
            End If
            ' Disposing the default instance means the next copy opens a fresh dialog.
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same copy into LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE. This handler presets only the field in
    ''' the dialog, not the code or description.
    ''' </summary>
    Private Sub cmdCopiarPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdCopiarPorcentaje.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If txtDescripcion.Text = "" Then MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand) : txtCodigo.Focus() : Exit Sub
        With frmLegajosConceptosFijosPorConcepto_DialogoCopiar_campo
            .txtCampo.Text = "PORCENTAJE"
            .ShowDialog()
            If .cancelado = False Then
                ' Refused only for the same code with the field still PORCENTAJE; any other field
                ' of the same concept is copied.
                If (Integer.Parse(.txtCodigo.Text) = Integer.Parse(txtCodigo.Text) And .txtCampo.Text = "PORCENTAJE") Then
                    MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Else
                    Dim vCodigoOrigen As Integer = Integer.Parse(.txtCodigo.Text)
                    Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        con.Open()
                        ' The target table and column are fixed to PORCENTAJE, while the source
                        ' comes from the chosen field; NOT EXISTS keeps legajos already holding
                        ' the current code untouched.
                        Using cmd As New SqlClient.SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE (LEGAJO, CODIGO, PORCENTAJE, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT LEGAJO, @CODIGO, [" + Replace(.txtCampo.Text, "]", "]]") + "], COMENTARIOS, @F_ALTA, NULL, @USUARIO FROM [LEGAJOS_CONCEPTOS_FIJOS_" + Replace(.txtCampo.Text, "]", "]]") + "] AS LCF WHERE CODIGO = @CODIGO_ORIGEN AND NOT EXISTS (SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE CODIGO = @CODIGO AND LEGAJO = LCF.LEGAJO)", con)
                            cmd.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                            cmd.Parameters.AddWithValue("@CODIGO_ORIGEN", vCodigoOrigen)
                            cmd.Parameters.AddWithValue("@F_ALTA", Format(DateTime.Now(), "yyyyMMdd HH:mm:ss"))
                            cmd.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                            cmd.ExecuteNonQuery()
                        End Using
                        ' Only the PORCENTAJE grid is reloaded, since that is the only table this
                        ' insert changes.
                        FillGridPorcentaje()
                        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Using
                End If
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same copy into LEGAJOS_CONCEPTOS_FIJOS_PRECIO, with only the field preset in the dialog.
    ''' </summary>
    Private Sub cmdCopiarPrecio_Click(sender As Object, e As EventArgs) Handles cmdCopiarPrecio.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If txtDescripcion.Text = "" Then MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand) : txtCodigo.Focus() : Exit Sub
        With frmLegajosConceptosFijosPorConcepto_DialogoCopiar_campo
            .txtCampo.Text = "PRECIO"
            .ShowDialog()
            If .cancelado = False Then
                ' Refused only for the same code with the field still PRECIO.
                If (Integer.Parse(.txtCodigo.Text) = Integer.Parse(txtCodigo.Text) And .txtCampo.Text = "PRECIO") Then
                    MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Else
                    Dim vCodigoOrigen As Integer = Integer.Parse(.txtCodigo.Text)
                    Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        con.Open()
                        ' The target is fixed to the PRECIO table and column; the source table and
                        ' column follow the chosen field, with ] doubled as in the other copies.
                        Using cmd As New SqlClient.SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_FIJOS_PRECIO (LEGAJO, CODIGO, PRECIO, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT LEGAJO, @CODIGO, [" + Replace(.txtCampo.Text, "]", "]]") + "], COMENTARIOS, @F_ALTA, NULL, @USUARIO FROM [LEGAJOS_CONCEPTOS_FIJOS_" + Replace(.txtCampo.Text, "]", "]]") + "] AS LCF WHERE CODIGO = @CODIGO_ORIGEN AND NOT EXISTS (SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE CODIGO = @CODIGO AND LEGAJO = LCF.LEGAJO)", con)
                            cmd.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                            cmd.Parameters.AddWithValue("@CODIGO_ORIGEN", vCodigoOrigen)
                            cmd.Parameters.AddWithValue("@F_ALTA", Format(DateTime.Now(), "yyyyMMdd HH:mm:ss"))
                            cmd.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                            cmd.ExecuteNonQuery()
                        End Using
                        ' Only the PRECIO grid is reloaded, since that is the only table this
                        ' insert changes.
                        FillGridPrecio()
                        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Using
                End If
            End If
            ' The dialog is disposed on every path through the With block, including cancel and
            ' the self-copy refusal.
            .Dispose()
        End With
    End Sub

End Class
