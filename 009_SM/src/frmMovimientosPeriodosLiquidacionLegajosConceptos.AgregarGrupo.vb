Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

#Region "SUB DE BOTON IMPRIMIR"

    ''' <summary>
    ''' Prints the list of one tab for the period and concept, with the checks and parameters of
    ''' the amount list.
    ''' </summary>
    Private Sub Imprimir(ByVal mReportes As CrystalDecisions.CrystalReports.Engine.ReportClass, ByVal titulo As String)

        ' Printing needs the print permission for the variable concepts screen. When it is
        ' missing, the call returns before the report object passed in is touched.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If

        ' ValidaDatos decides whether a period and code are ready. When it returns False, no
        ' report is loaded or shown.
        If ValidaDatos() = False Then
            Exit Sub
        End If

        ' Every print button passes a newly created report, so the connection and logon are set on
        ' each call. The order is the same as in cmdImprimirActivo_Click.
        mReportes.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        mReportes.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        mReportes.Refresh()
        mReportes.VerifyDatabase()

        ' The five parameters match those of the Activo report. CODIGO is passed as the raw text
        ' of txtCodigo and is not parsed to a number.
        mReportes.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        mReportes.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        mReportes.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        mReportes.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        mReportes.SetParameterValue("CODIGO", txtCodigo.Text)

        ' The viewer is used through its default instance, so each print replaces the report
        ' source and caption of that one window.
        frmReportesViewer.crv.ReportSource = mReportes
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & titulo
        frmReportesViewer.Show()

    End Sub

    ''' <summary>
    ''' Each print button creates its own report class and passes a title that ends the viewer
    ''' caption. For example, this one gives "&lt;form text&gt; - Porcentaje".
    ''' </summary>
    Private Sub cmdImprimirPorcentaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirPorcentaje.Click
        Imprimir(New crPeriodosLiquidacionLegajosConceptos_porcentaje, "Porcentaje")
    End Sub

    Private Sub cmdImprimirPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirPrecio.Click
        Imprimir(New crPeriodosLiquidacionLegajosConceptos_precio, "Precio")
    End Sub

    Private Sub cmdImprimirCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirCantidad.Click
        Imprimir(New crPeriodosLiquidacionLegajosConceptos_cantidad, "Cantidad")
    End Sub

    Private Sub cmdImprimirMonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirMonto.Click
        Imprimir(New crPeriodosLiquidacionLegajosConceptos_monto, "Monto")
    End Sub

    Private Sub cmdImprimirValido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirValido.Click
        Imprimir(New crPeriodosLiquidacionLegajosConceptos_valido, "Valido")
    End Sub

#End Region

    ''' <summary>
    ''' Exporting checks the print permission, not the add permission.
    ''' </summary>
    Private Sub cmdExportarExcelImporte_Click(sender As Object, e As EventArgs) Handles cmdExportarExcelImporte.Click
        '****************************************************************************
        'CONTROLO SEGURIDAD
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If
        '****************************************************************************
        'PROCESO
        If dtImporte.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The export title joins the code and its description. For example, code 120 with
        ' description "Horas extra" gives "IMPORTE 120 - Horas extra".
        ExportarExcel("IMPORTE " & txtCodigo.Text & " - " & txtDescripcion.Text, dtImporte, dgImporte)
        '****************************************************************************
    End Sub

#Region "AGREGAR GRUPO"

    ''' <summary>
    ''' The group add of every tab, as cmdAgregarGrupoActivo does it for the Activo tab: the
    ''' employees come from frmBuscarGrupoLegajos1, the value and the comment from the tab's dialog
    ''' (hidden, not closed, so its fields are still read here). Employees who already have the code
    ''' are never overwritten and are counted as rejected; each one is saved in its own transaction.
    ''' </summary>
    Private Sub AgregarGrupo(ByVal dialogo As Form, ByVal existe As Func(Of Long, Boolean), ByVal grabar As Action(Of SqlTransaction, Long), ByVal relleno As Action)

        'VALIDA SEGURIDAD
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then dialogo.Dispose() : Exit Sub

        'VALIDA PERIODO CERRADO
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
            ' Each early exit also disposes the dialog passed in, because the caller may already
            ' have set its captions and items.
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dialogo.Dispose() : Exit Sub
        End If

        ' Here ValidaDatos covers the period and code checks that cmdAgregarGrupoActivo_Click
        ' makes one by one.
        If Not ValidaDatos() Then dialogo.Dispose() : Exit Sub

        'ABRE EL DIALOGO DE GRUPOS
        With frmBuscarGrupoLegajos1
            ' The group dialog is shown first. If it is cancelled, the value dialog never opens.
            .ShowDialog()
            If .cancelado = False Then
                ' The table is read before the group dialog is disposed at the end of the With.
                ' Every row needs a legajo column that CLng can convert.
                Dim dt As DataTable = .dtLegajos

                'ABRE EL DIALOGO
                Dim d As Object = dialogo
                ' The dialog is held as Object, so ShowDialog and cancelado are resolved at run
                ' time. Any form passed in must expose a cancelado member, or this line throws a
                ' MissingMemberException.
                d.ShowDialog()

                ' Past this point the dialog is only hidden, so the grabar lambdas can still read
                ' its text boxes for every employee.
                If d.cancelado = False Then

                    Me.Cursor = Cursors.WaitCursor

                    ' pregunta controls only the duplicate prompt. contador1 counts saved
                    ' employees and contador2 counts rejected ones.
                    Dim pregunta As Boolean = True
                    Dim contador1, contador2 As Integer

                    contador1 = 0
                    contador2 = 0
                    'RECORRE EL GRUPO
                    For Each row As DataRow In dt.Rows

                        ' The existence check runs on its own, outside the transaction opened
                        ' below. It uses the period and code as the text boxes hold them at this
                        ' moment.
                        If existe(CLng(row.Item("legajo"))) = False Then

                            Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                                cnn.Open()
                                Dim trn As SqlTransaction
                                trn = cnn.BeginTransaction()
                                ' grabar receives the open transaction and the employee number.
                                ' Any exception it raises leaves the loop and the method, and the
                                ' employees already committed keep their rows.
                                grabar(trn, CLng(row.Item("legajo")))
                                trn.Commit()
                            End Using

                            ' An employee is counted as saved only after its Commit has returned.
                            contador1 = contador1 + 1

                        Else

                            ' Rejected employees are counted whether or not the prompt below is
                            ' shown.
                            contador2 = contador2 + 1

                            If pregunta = True Then
                                ' The prompt names the employee by number and name. Answering Yes
                                ' keeps the prompts for the next duplicates.
                                If MessageBox.Show("El legajo " & row.Item("legajo").ToString & " - " & oLEGAJOS.SELECT_NOMBRE(CLng(row.Item("legajo"))) & " está duplicado." & vbCrLf & vbCrLf & "Desea recibir esta notificación en los demás casos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                    pregunta = False
                                End If
                            End If

                        End If

                    Next

                    ' The tab's grid is reloaded once, after the whole group has been processed,
                    ' and not after each insert.
                    relleno()
                    Me.Cursor = Cursors.Default
                    ' When the loop ends normally, the two counts add up to the group's row count.
                    ' For example, 8 employees with 5 new give 5 saved and 3 rejected.
                    MessageBox.Show("Proceso concluído." & vbCrLf & vbCrLf & contador1 & " registros ha sido grabados" & vbCrLf & contador2 & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

            'libera el formulario de la memoria
            .Dispose()

        End With

        ' Disposed also when no group was chosen, so a dialog titled for another tab is not reused.
        dialogo.Dispose()

    End Sub

    ''' <summary>
    ''' The amount, percentage and price groups use the amount dialog of the group adds, titled for
    ''' their field.
    ''' </summary>
    Private Sub cmdAgregarGrupoImporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregarGrupoImporte.Click
        ' f is the default instance of the amount dialog. Its caption and label are set before
        ' AgregarGrupo shows it.
        Dim f As frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto = frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto
        f.Text = "Importe del Concepto" : f.Label4.Text = "Importe"
        ' Both lambdas read the period and code when they run for each employee. The value is
        ' parsed from f.txtMonto at insert time, after the dialog has closed.
        AgregarGrupo(f, Function(legajo) oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text)),
                     Sub(trn, legajo) oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(trn, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text), Decimal.Parse(f.txtMonto.Text), f.txtComentarios.Text, Date.Now),
                     AddressOf FillGridImporte)
    End Sub

    Private Sub cmdAgregarGrupoPorcentaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregarGrupoPorcentaje.Click
        ' This is the same amount dialog, captioned for a percentage. The value is stored through
        ' the PORCENTAJE existence check and insert.
        Dim f As frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto = frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto
        f.Text = "Porcentaje del Concepto" : f.Label4.Text = "Porcentaje"
        AgregarGrupo(f, Function(legajo) oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text)),
                     Sub(trn, legajo) oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE(trn, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text), Decimal.Parse(f.txtMonto.Text), f.txtComentarios.Text, Date.Now),
                     AddressOf FillGridPorcentaje)
    End Sub

    Private Sub cmdAgregarGrupoPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregarGrupoPrecio.Click
        ' This is the same amount dialog again, captioned for a price, with the PRECIO check and
        ' insert.
        Dim f As frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto = frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto
        f.Text = "Precio del Concepto" : f.Label4.Text = "Precio"
        AgregarGrupo(f, Function(legajo) oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text)),
                     Sub(trn, legajo) oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO(trn, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text), Decimal.Parse(f.txtMonto.Text), f.txtComentarios.Text, Date.Now),
                     AddressOf FillGridPrecio)
    End Sub

    Private Sub cmdAgregarGrupoCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregarGrupoCantidad.Click
        ' The quantity tab has its own dialog and its own data object,
        ' oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD. The value is parsed from txtCantidad.
        Dim f As frmLegajosConceptosFijosPorConcepto_agregar_grupo_Cantidad = frmLegajosConceptosFijosPorConcepto_agregar_grupo_Cantidad
        AgregarGrupo(f, Function(legajo) oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text)),
                     Sub(trn, legajo) oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.INSERT(trn, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text), Decimal.Parse(f.txtCantidad.Text), f.txtComentarios.Text, Date.Now),
                     AddressOf FillGridCantidad)
    End Sub

    Private Sub cmdAgregarGrupoMonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregarGrupoMonto.Click
        ' No captions are set here, so the amount dialog shows its own. AgregarGrupo disposes the
        ' instance after each use, so an earlier caption does not carry over.
        Dim f As frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto = frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto
        AgregarGrupo(f, Function(legajo) oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text)),
                     Sub(trn, legajo) oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO(trn, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text), Decimal.Parse(f.txtMonto.Text), f.txtComentarios.Text, Date.Now),
                     AddressOf FillGridMonto)
    End Sub

    ''' <summary>
    ''' Only the first listed choice stores True, as in the single include and valid dialogs.
    ''' </summary>
    Private Sub cmdAgregarGrupoIncluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregarGrupoIncluir.Click
        Dim f As frmLegajosConceptosFijosPorConcepto_agregar_grupo_incluir = frmLegajosConceptosFijosPorConcepto_agregar_grupo_incluir
        ' SelectedIndex 1 stores True. Every other index stores False, including -1 when nothing
        ' is chosen.
        AgregarGrupo(f, Function(legajo) oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text)),
                     Sub(trn, legajo) oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR(trn, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text), CBool(IIf(f.txtIncluir.SelectedIndex = 1, True, False)), f.txtComentarios.Text, Date.Now),
                     AddressOf FillGridIncluir)
    End Sub

    ''' <summary>
    ''' The valid group uses the include dialog of the group adds, with the choices of the single
    ''' valid dialog.
    ''' </summary>
    Private Sub cmdAgregarGrupoValido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregarGrupoValido.Click
        Dim f As frmLegajosConceptosFijosPorConcepto_agregar_grupo_incluir = frmLegajosConceptosFijosPorConcepto_agregar_grupo_incluir
        f.Text = "Valido" : f.Label2.Text = "Valido"
        ' The list is rebuilt with a blank entry first. Index 1 ("1 - Siempre válido") stores
        ' True, while index 2 ("2 - Nunca válido") and the blank entry store False.
        f.txtIncluir.Items.Clear() : f.txtIncluir.Items.AddRange(New Object() {"", "1 - Siempre válido", "2 - Nunca válido"})
        AgregarGrupo(f, Function(legajo) oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text)),
                     Sub(trn, legajo) oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO(trn, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text), CBool(IIf(f.txtIncluir.SelectedIndex = 1, True, False)), f.txtComentarios.Text, Date.Now),
                     AddressOf FillGridValido)
    End Sub

#End Region

#Region "IMPORTAR DESDE EXCEL"

    ''' <summary>
    ''' The spreadsheet import of the price tab for another amount field: the sheet's first row
    ''' names the columns legajo, the field and, optionally, comentarios. An unreadable cell stops
    ''' the import before anything is written; an empty value is shown as "Valor nulo." and not
    ''' saved. Each accepted row is saved in its own transaction.
    ''' </summary>
    Private Sub ImportarExcel(ByVal campo As String, ByVal existe As Func(Of Long, Boolean), ByVal grabar As Action(Of SqlTransaction, DataRow), ByVal vista As Func(Of Form), ByVal relleno As Action)

        ' This import checks the add permission of "PERSONAL" / "CONCEPTOS FIJOS", not the
        ' movimientos permission used by the other handlers in this form.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' An empty code description is taken as no code chosen. Only the description is tested,
        ' not the code text.
        If txtDescripcion.Text = "" Then
            MessageBox.Show("No indicó el código.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' dt_excel holds the sheet as read. dt is the preview table, and its OK and ERROR columns
        ' decide which rows grabar later receives.
        Dim dt_excel As New DataTable
        Dim dt As New DataTable

        dt.Columns.Add("LEGAJO", GetType(Long))
        dt.Columns.Add("NOMBRE", GetType(String))
        ' The value column is named after campo and typed Decimal. The grabar lambdas read it back
        ' by that name, which can differ in case because DataRow column lookup ignores case.
        dt.Columns.Add(campo, GetType(Decimal))
        dt.Columns.Add("COMENTARIOS", GetType(String))
        dt.Columns.Add("OK", GetType(Boolean))
        dt.Columns.Add("ERROR", GetType(String))

        ' The key on LEGAJO lets Rows.Find detect an employee number that appears more than once
        ' in the sheet.
        dt.PrimaryKey = {dt.Columns("LEGAJO")}
        ' Constraints off, so a repeated legajo can be added and shown as "Legajo duplicado."
        Dim ds As New DataSet
        ds.Tables.Add(dt)
        ds.EnforceConstraints = False

        OpenDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX|Archivo de Microsoft Excel (*.XLS)|*.XLS"
        OpenDlg.DefaultExt = "*.XLSX"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Cancelling the file dialog leaves before any connection is opened.
        If (OpenDlg.ShowDialog = DialogResult.Cancel) Then Exit Sub
        Dim archivoEXCEL As String = OpenDlg.FileName
        ' The sheet name comes from QueLibro. An empty name ends the import.
        Dim hoja As String = QueLibro(archivoEXCEL)
        If hoja = "" Then Exit Sub

        Dim connBuilder As New System.Data.OleDb.OleDbConnectionStringBuilder
        connBuilder.DataSource = archivoEXCEL
        ' The extension is compared in upper case, so ".xls" also selects Jet. Any other extension
        ' falls to the ACE provider. HDR=YES makes the first row supply the column names.
        If UCase(System.IO.Path.GetExtension(archivoEXCEL)) = ".XLS" Then
            connBuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
            connBuilder.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
        Else ' Ends with .XLSX
            connBuilder.Provider = "Microsoft.ACE.OLEDB.12.0"
            connBuilder.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
        End If

        Using oledbConn As New System.Data.OleDb.OleDbConnection(connBuilder.ConnectionString)
            Try
                ' An open failure, such as a missing provider or a locked file, is shown and ends
                ' the import before anything is read.
                oledbConn.Open()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            ' The sheet name is upper-cased and written as a bracketed name with "$". For example,
            ' sheet "Hoja1" becomes [HOJA1$].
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
        ' Maximum equals the number of sheet rows. After row i the bar is set to i + 1, so it
        ' reaches Maximum on the last row.
        BarraToolStripProgressBar.Maximum = dt_excel.Rows.Count
        ' estaBien becomes False on the first unreadable row. Then neither the preview nor any
        ' insert takes place.
        Dim estaBien As Boolean = True
        For i = 0 To dt_excel.Rows.Count - 1
            Dim dato_legajo As Long
            Dim dato_valor As Decimal
            Dim dato_comentarios As String

            Try
                ' The cell is converted to Long implicitly, so a text or empty legajo cell throws.
                ' That reaches the Catch and stops the whole import.
                dato_legajo = dt_excel.Rows(i).Item("legajo")
                ' An empty value is stored as 0 in the preview row. The row is marked "Valor
                ' nulo." further down, so it is never saved.
                If Not dt_excel.Rows(i).Item(campo) Is DBNull.Value Then
                    dato_valor = dt_excel.Rows(i).Item(campo)
                Else
                    dato_valor = 0
                End If
                ' Without a comentarios column, every row gets an empty comment.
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
            dr.Item(campo) = dato_valor
            dr.Item("comentarios") = dato_comentarios
            ' Each row starts as OK, and at most one of the checks below marks it as failed.
            dr.Item("OK") = True
            dr.Item("ERROR") = ""

            ' Find runs before the current row is added, so the first occurrence of an employee
            ' number passes. For example, legajo 15 in sheet rows 2 and 5 marks only row 5 as
            ' "Legajo duplicado.".
            Dim dr1 As DataRow = dt.Rows.Find(dato_legajo)

            ' The checks run in this order and only the first failing reason is recorded. For
            ' example, an unknown legajo with an empty value shows "Legajo inexistente.".
            If Not oLEGAJOS.EXISTE(dato_legajo) Then
                dr.Item("ok") = False
                dr.Item("error") = "Legajo inexistente."
            ElseIf Not oLEGAJOS.SELECT_ACTIVO(dato_legajo) Then
                dr.Item("ok") = False
                dr.Item("error") = "Está en el histórico."
            ElseIf Not IsNothing(dr1) Then
                dr.Item("ok") = False
                dr.Item("error") = "Legajo duplicado."
            ElseIf existe(dato_legajo) Then
                dr.Item("ok") = False
                dr.Item("error") = "Registro existente."
            ElseIf dt_excel.Rows(i).Item(campo) Is DBNull.Value Then
                dr.Item("ok") = False
                dr.Item("error") = "Valor nulo."
            End If
            ' Rows that failed are added too, so the preview lists every sheet row with its
            ' reason.
            dt.Rows.Add(dr)
            BarraToolStripProgressBar.Value = i + 1
        Next
        BarraToolStripProgressBar.Visible = False

        If estaBien Then
            ' The preview is made only now, so an import left earlier never leaves it rebound.
            Dim v As Object = vista()
            ' The preview is late-bound, so the form returned by vista must expose dt and
            ' cancelado members.
            v.dt = dt
            v.ShowDialog()

            If Not v.cancelado Then
                Me.Cursor = Cursors.WaitCursor
                For Each dr As DataRow In dt.Rows
                    ' Only rows still marked OK are saved, each with its own connection and
                    ' transaction.
                    If dr.Item("ok") Then
                        Try
                            Using sqlcn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                                sqlcn.Open()
                                Dim sqlTran As SqlTransaction = sqlcn.BeginTransaction
                                grabar(sqlTran, dr)
                                sqlTran.Commit()
                            End Using
                        Catch ex As Exception
                            ' A failed insert is shown and stops the remaining rows. Rows
                            ' committed before it stay saved.
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For
                        End Try
                    End If
                Next
            End If
            ' The preview is disposed whether it was accepted or cancelled.
            v.Dispose()

            Me.Cursor = Cursors.Default
            ' The grid is reloaded even after a cancel or a stopped save, so it always shows what
            ' the database holds.
            relleno()
        End If

    End Sub

    Private Sub cmdImportarExcelImporte_Click(sender As Object, e As EventArgs) Handles cmdImportarExcelImporte.Click
        ' The IMPORTE column filled by the import is read back here as "importe", which is allowed
        ' because column names are case-insensitive.
        ImportarExcel("IMPORTE", Function(legajo) oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text)),
                      Sub(trn, dr) oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(trn, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), dr.Item("legajo"), Integer.Parse(txtCodigo.Text), dr.Item("importe"), dr.Item("comentarios").ToString, Date.Now),
                      Function() frmLegajosConceptosFijosPorConcepto_importar_importe_xlsx, AddressOf FillGridImporte)
    End Sub

    ''' <summary>
    ''' The amount preview shows the percentage in its value column.
    ''' </summary>
    Private Sub cmdImportarExcelPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdImportarExcelPorcentaje.Click
        ImportarExcel("PORCENTAJE", Function(legajo) oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), legajo, Integer.Parse(txtCodigo.Text)),
                      Sub(trn, dr) oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE(trn, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), dr.Item("legajo"), Integer.Parse(txtCodigo.Text), dr.Item("porcentaje"), dr.Item("comentarios").ToString, Date.Now),
                      Function()
                          ' The default preview instance has its value column rebound to
                          ' PORCENTAJE so that it matches the column ImportarExcel builds for this
                          ' field.
                          Dim f As frmLegajosConceptosFijosPorConcepto_importar_importe_xlsx = frmLegajosConceptosFijosPorConcepto_importar_importe_xlsx
                          f.dgcImporteImporte.DataPropertyName = "PORCENTAJE"
                          f.dgcImporteImporte.HeaderText = "PORCENTAJE"
                          Return f
                      End Function, AddressOf FillGridPorcentaje)
    End Sub

#End Region

End Class
