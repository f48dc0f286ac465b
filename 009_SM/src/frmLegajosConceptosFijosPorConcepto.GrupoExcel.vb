Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmLegajosConceptosFijosPorConcepto
    Inherits System.Windows.Forms.Form

#Region "AGREGAR GRUPO"

    ''' <summary>
    ''' Adds the concept to every employee of a group, as the group adds of the variable concepts
    ''' do: the employees come from frmBuscarGrupoLegajos1, the value and the comment from the
    ''' tab's dialog (hidden, not closed, so its fields are still read here). An employee who
    ''' already has the concept keeps his value and is counted as rejected.
    ''' </summary>
    Private Sub AgregarGrupo(ByVal dialogo As Form, ByVal existe As Func(Of Long, Boolean), ByVal grabar As Action(Of Long), ByVal relleno As Action)
        ' The picker is used through its default instance. After ShowDialog returns, its cancelado
        ' flag and dtLegajos table are read from the closed but undisposed form, and it is
        ' disposed only at the end of the With block.
        With frmBuscarGrupoLegajos1
            .ShowDialog()
            ' If the picker is cancelled, neither the value dialog nor any insert runs, but both
            ' forms are still disposed below.
            If .cancelado = False Then
                ' Each row of dtLegajos must have a legajo column, and each row becomes one insert
                ' attempt for the current concept.
                Dim dt As DataTable = .dtLegajos
                ' The dialog is held as Object so that cancelado can be read late-bound from any
                ' of the dialog types the callers pass in. That late binding works only with
                ' Option Strict Off.
                Dim d As Object = dialogo
                d.ShowDialog()
                ' Cancelling the value dialog ends the process with nothing written and no summary
                ' shown.
                If d.cancelado = False Then
                    Me.Cursor = Cursors.WaitCursor
                    ' While this stays True, every duplicate legajo gets its own prompt.
                    Dim pregunta As Boolean = True
                    Dim contador1 As Integer = 0
                    Dim contador2 As Integer = 0
                    ' No transaction surrounds the loop, so rows written before a failing grabar
                    ' call stay written.
                    For Each row As DataRow In dt.Rows
                        ' Both callbacks are closures built by the caller, and they parse
                        ' txtCodigo on every call. For a group of 5 legajos where 2 already have
                        ' the concept, contador1 ends at 3 and contador2 ends at 2.
                        If existe(CLng(row.Item("legajo"))) = False Then
                            grabar(CLng(row.Item("legajo")))
                            contador1 = contador1 + 1
                        Else
                            contador2 = contador2 + 1
                            ' Answering No only silences the later prompts; duplicates are still
                            ' counted.
                            If pregunta = True Then
                                ' The prompt shows the legajo number and the name returned by
                                ' oLEGAJOS.SELECT_NOMBRE.
                                If MessageBox.Show("El legajo " & row.Item("legajo").ToString & " - " & oLEGAJOS.SELECT_NOMBRE(CLng(row.Item("legajo"))) & " está duplicado." & vbCrLf & vbCrLf & "Desea recibir esta notificación en los demás casos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                    pregunta = False
                                End If
                            End If
                        End If
                    Next
                    ' relleno reloads the grid of the tab that started the add, so the new rows
                    ' appear at once.
                    relleno()
                    Me.Cursor = Cursors.Default
                    ' The summary reports both counters, for example 3 saved and 2 rejected in the
                    ' case above.
                    MessageBox.Show("Proceso concluído." & vbCrLf & vbCrLf & contador1 & " registros ha sido grabados" & vbCrLf & contador2 & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
            ' Once the default instance is disposed, the next access to frmBuscarGrupoLegajos1
            ' creates a fresh form, so the next group starts with no selection from this run.
            .Dispose()
        End With
        ' Disposed also when no group was chosen, so a dialog titled for another tab is not reused.
        dialogo.Dispose()
    End Sub

    ''' <summary>
    ''' The vigencia dialog supplies desde, hasta and mensaje as text, and they reach the insert
    ''' unchanged.
    ''' </summary>
    Private Sub cmdAgregarGrupoVigencia_Click(sender As Object, e As EventArgs) Handles cmdAgregarGrupoVigencia.Click
        ' Permission is checked before ValidaDatos runs, so a user without add rights stops here
        ' first.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub
        If ValidaDatos() = False Then Exit Sub
        ' f refers to the default instance. The closures below capture f and read its text boxes
        ' only when AgregarGrupo calls them, which is after the dialog has been shown and hidden.
        Dim f As frmLegajosConceptosFijosPorConcepto_agregar_grupo_vigencia = frmLegajosConceptosFijosPorConcepto_agregar_grupo_vigencia
        ' Date.Now is evaluated inside the insert closure, so each legajo gets its own timestamp.
        AgregarGrupo(f, Function(legajo) oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(legajo, Integer.Parse(txtCodigo.Text)),
                     Sub(legajo) oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(legajo, Integer.Parse(txtCodigo.Text), f.txtDesde.Text, f.txtHasta.Text, f.txtMensaje.Text, f.txtComentarios.Text, Date.Now),
                     AddressOf FillGridVigencia)
    End Sub

    ''' <summary>
    ''' The amount, percentage and price groups use the amount dialog of the group adds, titled for
    ''' their field.
    ''' </summary>
    Private Sub cmdAgregarGrupoImporte_Click(sender As Object, e As EventArgs) Handles cmdAgregarGrupoImporte.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub
        If ValidaDatos() = False Then Exit Sub
        Dim f As frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto = frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto
        ' One monto dialog serves importe, porcentaje, precio and monto. Only its caption and
        ' label change, and its txtMonto box supplies the value.
        f.Text = "Importe del Concepto" : f.Label4.Text = "Importe"
        ' Decimal.Parse reads txtMonto in the current culture, so the decimal separator depends on
        ' the machine's regional settings.
        AgregarGrupo(f, Function(legajo) oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE(legajo, Integer.Parse(txtCodigo.Text)),
                     Sub(legajo) oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE(legajo, Integer.Parse(txtCodigo.Text), Decimal.Parse(f.txtMonto.Text), f.txtComentarios.Text, Date.Now),
                     AddressOf FillGridImporte)
    End Sub

    Private Sub cmdAgregarGrupoPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdAgregarGrupoPorcentaje.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub
        If ValidaDatos() = False Then Exit Sub
        Dim f As frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto = frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto
        f.Text = "Porcentaje del Concepto" : f.Label4.Text = "Porcentaje"
        ' The percentage is stored as parsed, so an entry of 15 stays 15 and is not divided here.
        AgregarGrupo(f, Function(legajo) oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE(legajo, Integer.Parse(txtCodigo.Text)),
                     Sub(legajo) oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE(legajo, Integer.Parse(txtCodigo.Text), Decimal.Parse(f.txtMonto.Text), f.txtComentarios.Text, Date.Now),
                     AddressOf FillGridPorcentaje)
    End Sub

    Private Sub cmdAgregarGrupoPrecio_Click(sender As Object, e As EventArgs) Handles cmdAgregarGrupoPrecio.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub
        If ValidaDatos() = False Then Exit Sub
        Dim f As frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto = frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto
        ' Only the caption and label differ from the importe group. The value is still read from
        ' txtMonto.
        f.Text = "Precio del Concepto" : f.Label4.Text = "Precio"
        AgregarGrupo(f, Function(legajo) oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_PRECIO(legajo, Integer.Parse(txtCodigo.Text)),
                     Sub(legajo) oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_PRECIO(legajo, Integer.Parse(txtCodigo.Text), Decimal.Parse(f.txtMonto.Text), f.txtComentarios.Text, Date.Now),
                     AddressOf FillGridPrecio)
    End Sub

    Private Sub cmdAgregarGrupoCantidad_Click(sender As Object, e As EventArgs) Handles cmdAgregarGrupoCantidad.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub
        If ValidaDatos() = False Then Exit Sub
        ' Cantidad has its own dialog and reads txtCantidad, also parsed as Decimal.
        Dim f As frmLegajosConceptosFijosPorConcepto_agregar_grupo_Cantidad = frmLegajosConceptosFijosPorConcepto_agregar_grupo_Cantidad
        AgregarGrupo(f, Function(legajo) oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD(legajo, Integer.Parse(txtCodigo.Text)),
                     Sub(legajo) oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD(legajo, Integer.Parse(txtCodigo.Text), Decimal.Parse(f.txtCantidad.Text), f.txtComentarios.Text, Date.Now),
                     AddressOf FillGridCantidad)
    End Sub

    Private Sub cmdAgregarGrupoMonto_Click(sender As Object, e As EventArgs) Handles cmdAgregarGrupoMonto.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub
        If ValidaDatos() = False Then Exit Sub
        ' Nothing is retitled here, so the dialog shows its designer caption and label.
        Dim f As frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto = frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto
        AgregarGrupo(f, Function(legajo) oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_MONTO(legajo, Integer.Parse(txtCodigo.Text)),
                     Sub(legajo) oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_MONTO(legajo, Integer.Parse(txtCodigo.Text), Decimal.Parse(f.txtMonto.Text), f.txtComentarios.Text, Date.Now),
                     AddressOf FillGridMonto)
    End Sub

    ''' <summary>
    ''' Only the first listed choice stores True, as in the single include and valid dialogs.
    ''' </summary>
    Private Sub cmdAgregarGrupoIncluir_Click(sender As Object, e As EventArgs) Handles cmdAgregarGrupoIncluir.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub
        If ValidaDatos() = False Then Exit Sub
        Dim f As frmLegajosConceptosFijosPorConcepto_agregar_grupo_incluir = frmLegajosConceptosFijosPorConcepto_agregar_grupo_incluir
        ' The boolean is True only when SelectedIndex is exactly 1. Index 0, any later index and
        ' -1 (nothing selected) all give False.
        AgregarGrupo(f, Function(legajo) oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR(legajo, Integer.Parse(txtCodigo.Text)),
                     Sub(legajo) oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR(legajo, Integer.Parse(txtCodigo.Text), CBool(IIf(f.txtIncluir.SelectedIndex = 1, True, False)), f.txtComentarios.Text, Date.Now),
                     AddressOf FillGridIncluir)
    End Sub

    ''' <summary>
    ''' The valid group uses the include dialog of the group adds, with the choices of the single
    ''' valid dialog.
    ''' </summary>
    Private Sub cmdAgregarGrupoValido_Click(sender As Object, e As EventArgs) Handles cmdAgregarGrupoValido.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub
        If ValidaDatos() = False Then Exit Sub
        Dim f As frmLegajosConceptosFijosPorConcepto_agregar_grupo_incluir = frmLegajosConceptosFijosPorConcepto_agregar_grupo_incluir
        ' The include dialog is reused with its caption and label changed to Valido.
        f.Text = "Valido" : f.Label2.Text = "Valido"
        ' The list is replaced before the dialog is shown. Index 0 is an empty entry, index 1 is
        ' the always-valid choice and index 2 is the never-valid choice.
        f.txtIncluir.Items.Clear() : f.txtIncluir.Items.AddRange(New Object() {"", "1 - Siempre válido", "2 - Nunca válido"})
        ' With the list above, choosing "1 - Siempre válido" (index 1) stores True, while "2 -
        ' Nunca válido" (index 2) or the empty entry stores False.
        AgregarGrupo(f, Function(legajo) oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_VALIDO(legajo, Integer.Parse(txtCodigo.Text)),
                     Sub(legajo) oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_VALIDO(legajo, Integer.Parse(txtCodigo.Text), CBool(IIf(f.txtIncluir.SelectedIndex = 1, True, False)), f.txtComentarios.Text, Date.Now),
                     AddressOf FillGridValido)
    End Sub

#End Region

#Region "COPIAR"

    ''' <summary>
    ''' Replaces the whole VIGENCIA set of the current concept with the source's, in the same order
    ''' as the INCLUIR and VALIDO copies: delete first, then insert.
    ''' </summary>
    Private Sub cmdCopiarVigencia_Click(sender As Object, e As EventArgs) Handles cmdCopiarVigencia.Click

        ' Without add permission the copy leaves silently, before any dialog opens.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then
            Exit Sub
        End If

        ' The Integer.Parse calls on txtCodigo below depend on this check having passed.
        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' f is the default instance of the copy dialog. Its txtCodigo holds the source concept
        ' after the dialog closes.
        Dim f As frmLegajosConceptosFijosPorConcepto_DialogoCopiar_vigencia = My.Forms.frmLegajosConceptosFijosPorConcepto_DialogoCopiar_vigencia
        f.ShowDialog()

        ' A cancelled dialog is still disposed, so the next copy starts from a fresh instance.
        If f.cancelado Then
            f.Dispose()
            f = Nothing
            Exit Sub
        End If

        ' Copying a concept onto itself would delete its only source rows before the INSERT reads
        ' them.
        If Integer.Parse(f.txtCodigo.Text) = Integer.Parse(txtCodigo.Text) Then
            MessageBox.Show("El concepto no puede copiarse a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            f.Dispose()
            f = Nothing
            Exit Sub
        End If

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            ' The delete and the insert share one transaction. If the insert throws, leaving the
            ' Using block disposes the uncommitted transaction and the deleted rows return.
            Using tr As SqlTransaction = cn.BeginTransaction()
            ' This removes every vigencia row of the target concept, for all legajos, not only
            ' those present in the source.
            Using cm As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE CODIGO = @CODIGO", cn, tr)
                cm.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                cm.ExecuteNonQuery()
            End Using
            ' With the target already emptied, NOT EXISTS matches nothing and every source row is
            ' copied. For example, if source 10 has legajos 1, 2 and 3 and target 20 has legajo 4,
            ' target 20 ends with 1, 2 and 3, and legajo 4's row is gone.
            Using cm As New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA (LEGAJO, CODIGO, DESDE, HASTA, MENSAJE, COMENTARIOS, F_ALTA, F_MODI, USUARIO) " &
                                           "SELECT LEGAJO, @CODIGO, DESDE, HASTA, MENSAJE, COMENTARIOS, @F_ALTA, NULL, @USUARIO " &
                                           "FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA LCFV " &
                                           "WHERE CODIGO = @CODIGO_DESDE AND NOT EXISTS (SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE CODIGO = @CODIGO AND LEGAJO = LCFV.LEGAJO)", cn, tr)
                cm.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                cm.Parameters.AddWithValue("@CODIGO_DESDE", Integer.Parse(f.txtCodigo.Text))
                ' One timestamp, taken once, is shared by every copied row. F_MODI is set to NULL.
                cm.Parameters.AddWithValue("@F_ALTA", Date.Now)
                ' When USUARIO is Nothing, an empty string is stored instead.
                cm.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                cm.ExecuteNonQuery()
            End Using
            ' Nothing is visible to other connections until this commit. The grid is refreshed
            ' only after it succeeds.
            tr.Commit()
            End Using
            Call FillGridVigencia()
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Using

        ' Disposing the dialog means the next copy gets a new default instance with empty fields.
        f.Dispose()
        f = Nothing

    End Sub

#End Region

#Region "EXPORTAR A EXCEL"

    ''' <summary>
    ''' Exports the grid of one tab under its title (mListadosExcel). Export needs the same
    ''' print permission as the printed lists of this screen.
    ''' </summary>
    Private Sub ExportarExcel(ByVal titulo As String, ByVal dt As DataTable, ByVal dg As DataGridView)
        ' Without print permission the export leaves silently.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then
            Exit Sub
        End If
        ' An empty table is refused with a message, so no file dialog opens for it.
        If dt.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' With titulo MONTO, code 15 and description ADICIONAL, the two strings are "MONTO 15 -
        ' ADICIONAL.XLSX" and "MONTO 15 - ADICIONAL". Both go to ExportarGrilla together with the
        ' grid, its table and SaveDlg.
        ExportarGrilla(dg, dt, SaveDlg, titulo & " " & txtCodigo.Text & " - " & txtDescripcion.Text & ".XLSX", titulo & " " & txtCodigo.Text & " - " & txtDescripcion.Text, "")
    End Sub

    Private Sub cmdExportarExcelVigencia_Click(sender As Object, e As EventArgs) Handles cmdExportarExcelVigencia.Click
        ' Each export button pairs its tab's title with that tab's table and grid, and
        ' ExportarExcel does the rest.
        ExportarExcel("VIGENCIA", dtVigencia, dgVigencia)
    End Sub

    Private Sub cmdExportarExcelImporte_Click(sender As Object, e As EventArgs) Handles cmdExportarExcelImporte.Click
        ExportarExcel("IMPORTE", dtImporte, dgImporte)
    End Sub

    Private Sub cmdExportarExcelPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdExportarExcelPorcentaje.Click
        ExportarExcel("PORCENTAJE", dtPorcentaje, dgPorcentaje)
    End Sub

    Private Sub cmdExportarExcelPrecio_Click(sender As Object, e As EventArgs) Handles cmdExportarExcelPrecio.Click
        ExportarExcel("PRECIO", dtPrecio, dgPrecio)
    End Sub

    Private Sub cmdExportarExcelCantidad_Click(sender As Object, e As EventArgs) Handles cmdExportarExcelCantidad.Click
        ExportarExcel("CANTIDAD", dtCantidad, dgCantidad)
    End Sub

    Private Sub cmdExportarExcelMonto_Click(sender As Object, e As EventArgs) Handles cmdExportarExcelMonto.Click
        ExportarExcel("MONTO", dtMonto, dgMonto)
    End Sub

    Private Sub cmdExportarExcelIncluir_Click(sender As Object, e As EventArgs) Handles cmdExportarExcelIncluir.Click
        ExportarExcel("INCLUIR", dtIncluir, dgIncluir)
    End Sub

    Private Sub cmdExportarExcelValido_Click(sender As Object, e As EventArgs) Handles cmdExportarExcelValido.Click
        ExportarExcel("VALIDO", dtValido, dgValido)
    End Sub

#End Region

#Region "IMPORTAR DESDE EXCEL"

    ''' <summary>
    ''' The spreadsheet import of the Incluir and Valido tabs, for the tabs whose values are
    ''' amounts (tipo Decimal) or the validity texts (tipo String): the sheet's first row names the
    ''' columns legajo, the value columns and, optionally, comentarios. A cell that cannot be read
    ''' stops the import before anything is written; each row is checked, shown in the preview and
    ''' inserted only when it passed every check.
    ''' </summary>
    Private Sub ImportarExcel(ByVal campos As String(), ByVal tipo As Type, ByVal existe As Func(Of Long, Boolean), ByVal grabar As Action(Of DataRow), ByVal vista As Func(Of Form), ByVal relleno As Action)
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If txtDescripcion.Text = "" Then MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand) : txtCodigo.Focus() : Exit Sub
        Dim dtExcel As New DataTable
        Dim dt As New DataTable
        ' The preview table is built as LEGAJO, NOMBRE, one column per campo typed by tipo, then
        ' COMENTARIOS, OK and ERROR. For vigencia that gives LEGAJO, NOMBRE, DESDE, HASTA,
        ' MENSAJE, COMENTARIOS, OK, ERROR, and the previews bind to these names.
        dt.Columns.Add("LEGAJO", GetType(Long))
        dt.Columns.Add("NOMBRE")
        For Each campo As String In campos
            dt.Columns.Add(campo, tipo)
        Next
        dt.Columns.Add("COMENTARIOS")
        dt.Columns.Add("OK", GetType(Boolean))
        dt.Columns.Add("ERROR")
        ' Rows.Find below searches by this key.
        dt.PrimaryKey = New DataColumn() {dt.Columns("LEGAJO")}
        ' Constraints off, so a repeated legajo can be added and shown as "Legajo duplicado."
        Dim ds As New DataSet : ds.Tables.Add(dt) : ds.EnforceConstraints = False
        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' Cancelling the file dialog ends the import before anything is read.
        If OpenDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Dim archivoXLS As String = OpenDlg.FileName
        Dim vlibro As String = QueLibro(archivoXLS)
        ' An empty name from QueLibro ends the import with no message.
        If vlibro = "" Then Exit Sub
        Dim oles As New System.Data.OleDb.OleDbConnectionStringBuilder
        oles.DataSource = archivoXLS
        ' Any extension other than .XLS, including .XLSX, goes through ACE with the Excel 12.0 Xml
        ' properties. HDR=YES makes the first sheet row the column names.
        If UCase(System.IO.Path.GetExtension(archivoXLS)) = ".XLS" Then
            oles.Provider = "Microsoft.Jet.OLEDB.4.0"
            oles.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
        Else
            oles.Provider = "Microsoft.ACE.OLEDB.12.0"
            oles.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
        End If
        Using Conexion As New System.Data.OleDb.OleDbConnection(oles.ConnectionString)
            Try
                ' A failure to open, for example when the provider is not installed on the
                ' machine, is reported and the import stops.
                Conexion.Open()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit Sub
            End Try
            ' The sheet name is uppercased and addressed as [NAME$], which covers the worksheet's
            ' used range.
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
        ' The bar counts sheet rows, so with 40 rows it reaches 40 on the last one.
        ToolStripProgressBar.Maximum = dtExcel.Rows.Count
        ' This is cleared when a row cannot be read. The loop then stops, and no preview or insert
        ' follows.
        Dim vMail As Boolean = True
        For I As Integer = 0 To dtExcel.Rows.Count - 1
            Dim dr As DataRow = dt.NewRow()
            Try
                ' CLng throws on an empty cell and on a missing legajo column. It rounds fractions
                ' with banker's rounding, so 12.5 becomes 12 and 13.5 becomes 14.
                dr("legajo") = CLng(dtExcel.Rows(I).Item("legajo"))
                ' CDec and CStr throw on an empty cell, as the Boolean reads of the sibling imports
                ' do.
                For Each campo As String In campos
                    ' For String fields, a cell the provider returns as a date or number is turned
                    ' into text in the current culture's format. For Decimal fields, the text form
                    ' depends on the regional decimal separator.
                    If tipo Is GetType(Decimal) Then dr(campo) = CDec(dtExcel.Rows(I).Item(campo)) Else dr(campo) = CStr(dtExcel.Rows(I).Item(campo))
                Next
                ' Column names are looked up without regard to case, so a header written
                ' COMENTARIOS or Comentarios also matches.
                If dtExcel.Columns.Contains("comentarios") Then dr("comentarios") = dtExcel.Rows(I).Item("comentarios").ToString Else dr("comentarios") = ""
            Catch ex As Exception
                vMail = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit For
            End Try
            ' All lookups below use this value, so NOMBRE and the checks describe the same legajo
            ' that will be inserted.
            Dim vLegajo As Long = CLng(dr("legajo"))
            dr("nombre") = oLEGAJOS.SELECT_NOMBRE(vLegajo)
            dr("OK") = True
            dr("ERROR") = ""
            ' The search runs before this row is added, so it finds only earlier sheet rows with
            ' the same legajo.
            Dim RegistrosEncontrados As DataRow = dt.Rows.Find(vLegajo)
            ' For example, an active legajo that appears twice passes on its first line if no
            ' record exists yet, and its second line gets "Legajo duplicado.".
            If oLEGAJOS.EXISTE(vLegajo) = False Then
                dr("ok") = False
                dr("error") = "Legajo inexistente."
            ElseIf oLEGAJOS.SELECT_ACTIVO(vLegajo) = False Then
                dr("ok") = False
                dr("error") = "Está en el histórico."
            ElseIf IsNothing(RegistrosEncontrados) = False Then
                dr("ok") = False
                dr("error") = "Legajo duplicado."
            ElseIf existe(vLegajo) Then
                dr("ok") = False
                dr("error") = "Registro existente."
            End If
            dt.Rows.Add(dr)
            ' The bar advances only for rows that were read, so an early stop leaves it part way
            ' before it is hidden.
            ToolStripProgressBar.Value = I + 1
        Next
        ToolStripProgressBar.Visible = False
        If vMail = True Then
            ' The preview is made only now, so an import left earlier never leaves it rebound.
            Dim v As Object = vista()
            ' dt is set late-bound on whichever preview vista returned. The preview shows every
            ' row with its OK flag and error.
            v.dt = dt
            v.ShowDialog()
            ' After a cancel nothing is written, but the preview is still disposed and the grid
            ' reloaded.
            If v.cancelado = False Then
                Cursor = Cursors.WaitCursor
                For Each rows As DataRow In dt.Rows
                    ' The OK value is held as an Object and converted to Boolean implicitly.
                    If rows("ok") Then
                        Try
                            ' grabar receives the preview row itself, so the caller's closure
                            ' reads its columns by the names built above.
                            grabar(rows)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                            ' Inserting stops at the first failure. Rows inserted before it stay,
                            ' because no transaction surrounds the loop.
                            Exit For
                        End Try
                    End If
                Next
            End If
            ' Disposing the default instance means a later access creates a new preview with its
            ' designer bindings.
            v.Dispose()
            Cursor = Cursors.Default
            ' The tab's grid is reloaded whether or not anything was written.
            relleno()
        End If
    End Sub

    ''' <summary>
    ''' Shows the preview of the amount import with its value column bound to another field.
    ''' </summary>
    Private Function VistaImporte(ByVal campo As String) As frmLegajosConceptosFijosPorConcepto_importar_importe_xlsx
        ' This is the default instance of the amount preview. Its value column is rebound before
        ' dt is assigned.
        Dim f As frmLegajosConceptosFijosPorConcepto_importar_importe_xlsx = frmLegajosConceptosFijosPorConcepto_importar_importe_xlsx
        ' For PORCENTAJE, the importe column reads dt's PORCENTAJE column and its header shows
        ' PORCENTAJE.
        f.dgcImporteImporte.DataPropertyName = campo
        f.dgcImporteImporte.HeaderText = campo
        Return f
    End Function

    Private Sub cmdImportarExcelImporte_Click(sender As Object, e As EventArgs) Handles cmdImportarExcelImporte.Click
        ' The amount import uses the preview with its designer binding. The row's legajo and
        ' importe pass as Objects and are converted implicitly at the call.
        ImportarExcel({"IMPORTE"}, GetType(Decimal), Function(legajo) oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE(legajo, Integer.Parse(txtCodigo.Text)),
                      Sub(r) oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE(r("legajo"), Integer.Parse(txtCodigo.Text), r("importe"), r("comentarios").ToString(), DateTime.Now()),
                      Function() frmLegajosConceptosFijosPorConcepto_importar_importe_xlsx, AddressOf FillGridImporte)
    End Sub

    Private Sub cmdImportarExcelPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdImportarExcelPorcentaje.Click
        ' The percentage import reuses the amount preview, rebound to the PORCENTAJE column.
        ImportarExcel({"PORCENTAJE"}, GetType(Decimal), Function(legajo) oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE(legajo, Integer.Parse(txtCodigo.Text)),
                      Sub(r) oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE(r("legajo"), Integer.Parse(txtCodigo.Text), r("porcentaje"), r("comentarios").ToString(), DateTime.Now()),
                      Function() VistaImporte("PORCENTAJE"), AddressOf FillGridPorcentaje)
    End Sub

    Private Sub cmdImportarExcelPrecio_Click(sender As Object, e As EventArgs) Handles cmdImportarExcelPrecio.Click
        ' The price import reuses the amount preview, rebound to the PRECIO column.
        ImportarExcel({"PRECIO"}, GetType(Decimal), Function(legajo) oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_PRECIO(legajo, Integer.Parse(txtCodigo.Text)),
                      Sub(r) oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_PRECIO(r("legajo"), Integer.Parse(txtCodigo.Text), r("precio"), r("comentarios").ToString(), DateTime.Now()),
                      Function() VistaImporte("PRECIO"), AddressOf FillGridPrecio)
    End Sub

    Private Sub cmdImportarExcelCantidad_Click(sender As Object, e As EventArgs) Handles cmdImportarExcelCantidad.Click
        ' The quantity import has its own preview and reads the CANTIDAD column, typed Decimal.
        ImportarExcel({"CANTIDAD"}, GetType(Decimal), Function(legajo) oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD(legajo, Integer.Parse(txtCodigo.Text)),
                      Sub(r) oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD(r("legajo"), Integer.Parse(txtCodigo.Text), r("cantidad"), r("comentarios").ToString(), DateTime.Now()),
                      Function() frmLegajosConceptosFijosPorConcepto_importar_cantidad_xlsx, AddressOf FillGridCantidad)
    End Sub

    Private Sub cmdImportarExcelMonto_Click(sender As Object, e As EventArgs) Handles cmdImportarExcelMonto.Click
        ' The monto import has its own preview and reads the MONTO column, typed Decimal.
        ImportarExcel({"MONTO"}, GetType(Decimal), Function(legajo) oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_MONTO(legajo, Integer.Parse(txtCodigo.Text)),
                      Sub(r) oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_MONTO(r("legajo"), Integer.Parse(txtCodigo.Text), r("monto"), r("comentarios").ToString(), DateTime.Now()),
                      Function() frmLegajosConceptosFijosPorConcepto_importar_monto_xlsx, AddressOf FillGridMonto)
    End Sub

    ''' <summary>
    ''' The validity sheet carries desde, hasta and mensaje; the preview shows desde in its value
    ''' column and hasta beside it.
    ''' </summary>
    Private Sub cmdImportarExcelVigencia_Click(sender As Object, e As EventArgs) Handles cmdImportarExcelVigencia.Click
        ' All three vigencia fields are read as text, and desde and hasta reach the insert as
        ' strings.
        ImportarExcel({"DESDE", "HASTA", "MENSAJE"}, GetType(String), Function(legajo) oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(legajo, Integer.Parse(txtCodigo.Text)),
                      Sub(r) oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(r("legajo"), Integer.Parse(txtCodigo.Text), r("desde").ToString(), r("hasta").ToString(), r("mensaje").ToString(), r("comentarios").ToString(), DateTime.Now()),
                      Function()
                          Dim f As frmLegajosConceptosFijosPorConcepto_importar_importe_xlsx = VistaImporte("DESDE")
                          ' The HASTA column goes right after the DESDE-bound column. If that
                          ' column has index 2, the new column takes index 3.
                          f.dg.Columns.Insert(f.dgcImporteImporte.Index + 1, New DataGridViewTextBoxColumn With {.DataPropertyName = "HASTA", .HeaderText = "HASTA"})
                          Return f
                      End Function, AddressOf FillGridVigencia)
    End Sub

#End Region

End Class
