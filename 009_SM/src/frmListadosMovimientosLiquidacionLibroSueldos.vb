' Builds the salary book listing for one payroll liquidation period, shown on screen, printed
' through Crystal Reports, or saved as an XLSX file. When the period is valid, CargarLV queries
' SQL Server for the areas, categories and situations that have receipts in that period with at
' least one concept of TIPO up to 7, and fills three list views with every item checked. The
' caption of the selected tab decides which grouping is produced. Screen previews copy the checked
' items into a secondary form's list, while printing builds a report document whose record
' selection formula is narrowed to the checked codes. Every action reads the year, month and
' liquidation from txtPeriodo when it runs, and leaving that box clears the three lists and
' refills them only for a valid period.
Imports BrimeLin
Imports QuaneVan

''' <summary>
''' Nothing about the period is cached in fields; each handler parses txtPeriodo again, so editing
''' the box between two actions changes what the next listing uses.
''' </summary>
Public Class frmListadosMovimientosLiquidacionLibroSueldos

    ''' <summary>
    ''' Docks the form at the top-left corner and, when an active year is set, prefills the period
    ''' and loads the lists at once, so the user can print without typing anything.
    ''' </summary>
    Private Sub frmListadosMovimientosLibroSueldos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0

        ' With no active year the box stays empty and the three lists stay empty until a period is
        ' typed or picked and the box loses focus.
        If ANIO_ACTIVADO <> 0 AndAlso ANIO_ACTIVADO <> 0 Then
            ' The active period text gets a dash and the liquidation number padded to two digits,
            ' e.g. LIQUIDACION_ACTIVADO 1 appends "-01".
            txtPeriodo.Text = PERIODO_ACTIVO() & "-" & _
                            Format(LIQUIDACION_ACTIVADO, "00")
            CargarLV()
        End If
    End Sub
    ''' <summary>
    ''' Fills the three filter lists for the period in txtPeriodo: each query groups by code and
    ''' description so each code appears once, sorted by code, and the EXISTS clause keeps only
    ''' receipts whose employee has at least one concept row with TIPO up to 7 in the same year,
    ''' month and liquidation.
    ''' </summary>
    Private Sub CargarLV()
        ' Clearing first keeps a reload from appending a second copy of every item.
        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        ' With As New, each of the three variables gets its own new DataTable.
        Dim dtAreas, dtCategorias, dtSituacion As New DataTable
        ' Set only by the Catch block; when any query fails none of the lists is filled, even if
        ' an earlier table was already filled.
        Dim ocurrio_error As Boolean = False

        ' The cursor reset sits after the Try block, so it runs whether the queries succeed or
        ' fail.
        Me.Cursor = Cursors.WaitCursor
        Try
            ' One connection is opened once and shared by the three adapters; Using closes it even
            ' when a Fill throws.
            Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cnn.Open()

                ' The period parts are concatenated into the SQL as bare numbers. Each query
                ' aliases its code column as CODIGO, so the fill loops below read the same column
                ' names from all three tables.
                Using da As New SqlClient.SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_AREA AS CODIGO, AREAS.DESCRIPCION FROM LIQUIDACIONES_RECIBOS INNER JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA WHERE LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " " & _
                                                                                  "AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) " & _
                                                                                  "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION " & _
                                                                                  "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_AREA", cnn)
                    da.Fill(dtAreas)
                End Using

                Using da As New SqlClient.SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA AS CODIGO, CATEGORIAS.DESCRIPCION FROM LIQUIDACIONES_RECIBOS INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA WHERE LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " " & _
                                                                                  "AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) " & _
                                                                                  "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, CATEGORIAS.DESCRIPCION " & _
                                                                                  "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA", cnn)
                    da.Fill(dtCategorias)
                End Using

                Using da As New SqlClient.SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_SITUACION AS CODIGO, SITUACIONES_REVISTA.DESCRIPCION FROM LIQUIDACIONES_RECIBOS INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_SITUACION WHERE LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " " & _
                                                                                  "AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) " & _
                                                                                  "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SITUACIONES_REVISTA.DESCRIPCION " & _
                                                                                  "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_SITUACION", cnn)
                    da.Fill(dtSituacion)
                End Using

            End Using

        Catch ex As Exception
            ' Any query or connection error is shown to the user and not rethrown.
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ocurrio_error = True
        End Try
        Me.Cursor = Cursors.Default

        'Recorremos los resultados

        If Not ocurrio_error Then

            ' Each item's own text is empty, so the code lands in SubItems(1) and the description
            ' in SubItems(2); the report methods read the code back from SubItems(1).
            For Each dr As DataRow In dtAreas.Rows
                With lvAreas.Items.Add("")
                    .SubItems.Add(dr("codigo").ToString)
                    .SubItems.Add(dr("descripcion").ToString)
                    ' Everything starts checked so that printing without touching the lists covers
                    ' the whole period and no filter is added.
                    .Checked = True
                End With
            Next

            For Each dr As DataRow In dtCategorias.Rows
                With lvCategorias.Items.Add("")
                    .SubItems.Add(dr("codigo").ToString)
                    .SubItems.Add(dr("descripcion").ToString)
                    .Checked = True
                End With
            Next

            For Each dr As DataRow In dtSituacion.Rows
                With lvSituacion.Items.Add("")
                    .SubItems.Add(dr("codigo").ToString)
                    .SubItems.Add(dr("descripcion").ToString)
                    .Checked = True
                End With
            Next

        End If

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Its Handles clause names cmdSalir.Click, and it forwards to cmdSalir_Click.
    ''' </summary>
    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        cmdSalir_Click(sender, e)
    End Sub

    ''' <summary>
    ''' On-screen preview: requires the print permission for the salary book listing, then a valid
    ''' period, then dispatches on the selected tab's caption. The captions must match these literal
    ''' strings exactly; a tab whose caption matches no case does nothing.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR MES - LIBRO DE SUELDOS") = True Then

            If Not PeriodoOk(txtPeriodo.Text) Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Exit Sub
            End If

            Select Case tc.TabPages.Item(tc.SelectedIndex).Text
                Case "Agrupado por Legajo"
                    ' The by-employee preview receives only the year, month and liquidation, with
                    ' no filter list.
                    With My.Forms.frmListadosMovimientosLiquidacionLibroSueldos_pantalla_no_agrupado
                        .anio = GetAnioPeriodo(txtPeriodo.Text)
                        .mes = GetMesPeriodo(txtPeriodo.Text)
                        .liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)

                        .ShowDialog()
                        ' Disposing after the modal dialog makes the next My.Forms access create a
                        ' fresh instance, so its lv starts empty and items copied on earlier runs
                        ' do not pile up.
                        .Dispose()
                    End With
                Case "Agrupado por Area"
                    ' At least one checked area is required; with none checked the preview form is
                    ' never opened.
                    If lvAreas.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    With My.Forms.frmListadosMovimientosLiquidacionLibroSueldos_pantalla_area
                        .anio = GetAnioPeriodo(txtPeriodo.Text)
                        .mes = GetMesPeriodo(txtPeriodo.Text)
                        .liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)

                        Dim lvi As ListViewItem
                        ' Items are cloned because a ListViewItem can belong to only one ListView;
                        ' adding the original would throw.
                        For Each lvi In lvAreas.CheckedItems
                            .lv.Items.Add(CType(lvi.Clone, ListViewItem))
                        Next

                        .ShowDialog()
                        .Dispose()
                    End With

                Case "Agrupado por Categoria"
                    If lvCategorias.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    With My.Forms.frmListadosMovimientosLiquidacionLibroSueldos_pantalla_categoria
                        .anio = GetAnioPeriodo(txtPeriodo.Text)
                        .mes = GetMesPeriodo(txtPeriodo.Text)
                        .liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)

                        Dim lvi As ListViewItem
                        ' Same copy rule as for areas: the clone carries the code in SubItems(1)
                        ' and the description in SubItems(2).
                        For Each lvi In lvCategorias.CheckedItems
                            .lv.Items.Add(CType(lvi.Clone, ListViewItem))
                        Next

                        .ShowDialog()
                        .Dispose()
                    End With

                Case "Agrupado por Situación de Revista"
                    If lvSituacion.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    With My.Forms.frmListadosMovimientosLiquidacionLibroSueldos_pantalla_situacion
                        .anio = GetAnioPeriodo(txtPeriodo.Text)
                        .mes = GetMesPeriodo(txtPeriodo.Text)
                        .liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)

                        ' Situation items are cloned into the preview form's list in the order
                        ' they are checked.
                        For Each lvi As ListViewItem In lvSituacion.CheckedItems
                            .lv.Items.Add(CType(lvi.Clone, ListViewItem))
                        Next

                        .ShowDialog()
                        .Dispose()
                    End With
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Acts only on the three filter tabs; on the by-employee tab no case matches and nothing
    ''' happens.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click

        Select Case tc.TabPages.Item(tc.SelectedIndex).Text
            Case "Agrupado por Area"
                For Each lvi As ListViewItem In lvAreas.Items
                    lvi.Checked = True
                Next

            Case "Agrupado por Categoria"
                For Each lvi As ListViewItem In lvCategorias.Items
                    lvi.Checked = True
                Next

            Case "Agrupado por Situación de Revista"
                For Each lvi As ListViewItem In lvSituacion.Items
                    lvi.Checked = True
                Next

        End Select

    End Sub

    ''' <summary>
    ''' Printing: same permission and period checks as the preview, then the same caption-based
    ''' dispatch to one print routine per grouping.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR MES - LIBRO DE SUELDOS") = True Then

            If Not PeriodoOk(txtPeriodo.Text) Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Exit Sub
            End If

            Select Case tc.TabPages.Item(tc.SelectedIndex).Text
                Case "Agrupado por Legajo"
                    ImprimirAgrupadoPorLegajo()
                Case "Agrupado por Area"
                    ImprimirAgrupadoArea()
                Case "Agrupado por Categoria"
                    ImprimirAgrupadoCategoria()
                Case "Agrupado por Situación de Revista"
                    ImprimirAgrupadoSituacion()
            End Select

        End If

    End Sub

    ''' <summary>
    ''' The by-employee report is shown in a modal viewer and disposed when it closes, so the wait
    ''' cursor stays until the user closes the viewer.
    ''' </summary>
    Private Sub ImprimirAgrupadoPorLegajo()

        Me.Cursor = Cursors.WaitCursor

        '***********************************************************************************************************************
        'Creamos el documento
        '***********************************************************************************************************************
        Dim crReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' The whole report setup, including the database logon and parameters, happens inside
        ' CrearReportDocumentPorLegajo before the viewer sees it.
        crReportDocument = CrearReportDocumentPorLegajo()

        '***********************************************************************************************************************
        'Fuente de Datos
        '***********************************************************************************************************************
        frmReportesViewer.crv.ReportSource = crReportDocument

        'Parámetros
        With frmReportesViewer
            .WindowState = FormWindowState.Maximized
            .Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
            .ShowDialog()
            .Dispose()
        End With


        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Creates the by-employee report, points its first data source connection at the configured
    ''' server and payroll database with the configured credentials, then fills the parameters.
    ''' </summary>
    Private Function CrearReportDocumentPorLegajo() As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Dim crReportDocument As New crLibro_sueldos_liquidacion_no_agrupado

        '***********************************************************************************************************************
        'Fuente de Datos
        '***********************************************************************************************************************
        crReportDocument.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        crReportDocument.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        ' Parameters are set after Refresh and VerifyDatabase, since Refresh discards parameter
        ' values assigned before it.
        crReportDocument.Refresh()
        crReportDocument.VerifyDatabase()

        'Parámetros
        crReportDocument.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        crReportDocument.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        crReportDocument.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        crReportDocument.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        crReportDocument.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        crReportDocument.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        ' Every grouping passes True here, so the month total is always printed.
        crReportDocument.SetParameterValue("IMPRIMIR_TOTAL_MES", True)
        ' Inverts the check box: with "include letterhead" unchecked, SUPRIMIR_MEMBRETE is True.
        ' Only the by-employee report receives this parameter.
        crReportDocument.SetParameterValue("SUPRIMIR_MEMBRETE", chkIncluir_membrete.Checked = False)

        Return crReportDocument

    End Function

    ''' <summary>
    ''' Prints the by-area report after requiring at least one checked area. The viewer is opened
    ''' modeless with Show, so the cursor returns to normal right away and the viewer is not
    ''' disposed here.
    ''' </summary>
    Private Sub ImprimirAgrupadoArea()

        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim crReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Dim strFormulaCheck As String = ""
        Dim strFormulaSeleccion As String = ""

        ' A filter is built only when some areas are unchecked; with all checked both strings stay
        ' empty.
        If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then

            strFormulaCheck = " AND ("
            strFormulaSeleccion = "AREAS: "

            For Each item As ListViewItem In lvAreas.CheckedItems
                strFormulaCheck += "{LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & item.SubItems(1).Text & " OR "
                strFormulaSeleccion += item.SubItems(1).Text & ", "
            Next

            ' Removes the trailing " OR " (4 characters) before closing the parenthesis, and the
            ' trailing ", " (2 characters) from the caption text.
            strFormulaCheck = Strings.Left(strFormulaCheck, strFormulaCheck.Length - 4) & ")"
            strFormulaSeleccion = Strings.Left(strFormulaSeleccion, strFormulaSeleccion.Length - 2)

        End If

        '***********************************************************************************************************************
        'Creamos el documento
        '***********************************************************************************************************************
        crReportDocument = CrearReportDocumentPorArea()

        '***********************************************************************************************************************
        'Fuente de Datos
        '***********************************************************************************************************************
        frmReportesViewer.crv.ReportSource = crReportDocument
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds the by-area report. With areas 3 and 7 checked out of more, the loop yields " AND
    ''' ({LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 3 OR {LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 7 OR ",
    ''' and trimming gives " AND ({...} = 3 OR {...} = 7)".
    ''' </summary>
    Private Function CrearReportDocumentPorArea() As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Dim strFormulaCheck As String = ""
        Dim strFormulaSeleccion As String = ""

        ' The condition relies on CheckedItems and Items being counted on the same list, so
        ' unchecking any single area switches the filter on.
        If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then

            strFormulaCheck = " AND ("
            strFormulaSeleccion = "AREAS: "

            For Each item As ListViewItem In lvAreas.CheckedItems
                ' Codes are inserted without quotes, so the formula compares the area column
                ' against numeric literals taken from the list text.
                strFormulaCheck += "{LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & item.SubItems(1).Text & " OR "
                strFormulaSeleccion += item.SubItems(1).Text & ", "
            Next

            strFormulaCheck = Strings.Left(strFormulaCheck, strFormulaCheck.Length - 4) & ")"
            strFormulaSeleccion = Strings.Left(strFormulaSeleccion, strFormulaSeleccion.Length - 2)

        End If

        ' Connection, logon, Refresh and VerifyDatabase follow the same order as in the
        ' by-employee report.
        Dim crReportDocument As New crLibro_sueldos_liquidacion_agrupado_area

        '***********************************************************************************************************************
        'Fuente de Datos
        '***********************************************************************************************************************
        crReportDocument.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        crReportDocument.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        crReportDocument.Refresh()
        crReportDocument.VerifyDatabase()

        'Parámetros
        crReportDocument.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        crReportDocument.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        crReportDocument.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        crReportDocument.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        crReportDocument.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        crReportDocument.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        crReportDocument.SetParameterValue("IMPRIMIR_TOTAL_MES", True)
        ' Appends to the selection formula already stored in the report; the leading " AND ("
        ' joins onto that formula, and when every area is checked an empty string is appended and
        ' the formula is left as designed.
        crReportDocument.RecordSelectionFormula &= strFormulaCheck

        Return crReportDocument

    End Function

    ''' <summary>
    ''' Prints the by-category report; the same checked-item guard and modeless viewer as the
    ''' by-area print.
    ''' </summary>
    Private Sub ImprimirAgrupadoCategoria()

        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim crReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Dim strFormulaCheck As String = ""
        Dim strFormulaSeleccion As String = ""

        ' With all categories checked no filter is built, so the report covers every category of
        ' the period.
        If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then

            strFormulaCheck = " AND ("
            strFormulaSeleccion = "CATEGORIAS: "

            For Each item As ListViewItem In lvCategorias.CheckedItems
                strFormulaCheck += "{LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = " & item.SubItems(1).Text & " OR "
                strFormulaSeleccion += item.SubItems(1).Text & ", "
            Next

            strFormulaCheck = Strings.Left(strFormulaCheck, strFormulaCheck.Length - 4) & ")"
            strFormulaSeleccion = Strings.Left(strFormulaSeleccion, strFormulaSeleccion.Length - 2)

        End If

        '***********************************************************************************************************************
        'Creamos el documento
        '***********************************************************************************************************************
        crReportDocument = CrearReportDocumentPorCategoria()

        '***********************************************************************************************************************
        'Fuente de Datos
        '***********************************************************************************************************************
        frmReportesViewer.crv.ReportSource = crReportDocument
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds the by-category report; the formula compares CODIGO_CATEGORIA with each checked code,
    ''' joined by OR, inside an AND group appended to the stored formula.
    ''' </summary>
    Private Function CrearReportDocumentPorCategoria() As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Dim strFormulaCheck As String = ""
        Dim strFormulaSeleccion As String = ""

        If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then

            strFormulaCheck = " AND ("
            strFormulaSeleccion = "CATEGORIAS: "

            For Each item As ListViewItem In lvCategorias.CheckedItems
                strFormulaCheck += "{LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = " & item.SubItems(1).Text & " OR "
                strFormulaSeleccion += item.SubItems(1).Text & ", "
            Next

            ' Same trimming as for areas: 4 characters for " OR " and 2 for ", ".
            strFormulaCheck = Strings.Left(strFormulaCheck, strFormulaCheck.Length - 4) & ")"
            strFormulaSeleccion = Strings.Left(strFormulaSeleccion, strFormulaSeleccion.Length - 2)

        End If

        ' The typed category report gets the same connection, logon and parameter sequence as the
        ' other groupings.
        Dim crReportDocument As New crLibro_sueldos_liquidacion_agrupado_categoria

        '***********************************************************************************************************************
        'Fuente de Datos
        '***********************************************************************************************************************
        crReportDocument.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        crReportDocument.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        crReportDocument.Refresh()
        crReportDocument.VerifyDatabase()

        'Parámetros
        crReportDocument.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        crReportDocument.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        crReportDocument.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        crReportDocument.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        crReportDocument.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        crReportDocument.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        crReportDocument.SetParameterValue("IMPRIMIR_TOTAL_MES", True)
        ' An empty strFormulaCheck (all categories checked) leaves the stored selection formula
        ' unchanged.
        crReportDocument.RecordSelectionFormula &= strFormulaCheck

        Return crReportDocument

    End Function

    ''' <summary>
    ''' Prints the by-situation report; unlike the area and category prints, the filter is built
    ''' only inside CrearReportDocumentPorSituacion.
    ''' </summary>
    Private Sub ImprimirAgrupadoSituacion()

        If lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' The document is created while the wait cursor is showing, since logon and VerifyDatabase
        ' run inside the call.
        Dim crReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument = CrearReportDocumentPorSituacion()

        '***********************************************************************************************************************
        'Fuente de Datos
        '***********************************************************************************************************************
        frmReportesViewer.crv.ReportSource = crReportDocument
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds the by-situation report, narrowing it to the checked situation codes when some but
    ''' not all are checked.
    ''' </summary>
    Private Function CrearReportDocumentPorSituacion() As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Dim strFormulaCheck As String = ""
        Dim strFormulaSeleccion As String = ""

        If lvSituacion.CheckedItems.Count <> lvSituacion.Items.Count Then

            strFormulaCheck = " AND ("
            strFormulaSeleccion = "SITUACION DE REVISTA: "

            For Each item As ListViewItem In lvSituacion.CheckedItems
                ' Each checked code adds one equality on CODIGO_SITUACION followed by " OR ",
                ' which is trimmed after the loop.
                strFormulaCheck += "{LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = " & item.SubItems(1).Text & " OR "
                strFormulaSeleccion += item.SubItems(1).Text & ", "
            Next

            strFormulaCheck = Strings.Left(strFormulaCheck, strFormulaCheck.Length - 4) & ")"
            strFormulaSeleccion = Strings.Left(strFormulaSeleccion, strFormulaSeleccion.Length - 2)

        End If

        ' Same connection, logon, Refresh and verification order as the other three reports.
        Dim crReportDocument As New crLibro_sueldos_liquidacion_agrupado_situacion

        '***********************************************************************************************************************
        'Fuente de Datos
        '***********************************************************************************************************************
        crReportDocument.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        crReportDocument.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        crReportDocument.Refresh()
        crReportDocument.VerifyDatabase()

        'Parámetros
        crReportDocument.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        crReportDocument.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        crReportDocument.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        crReportDocument.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        crReportDocument.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        crReportDocument.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        crReportDocument.SetParameterValue("IMPRIMIR_TOTAL_MES", True)
        ' Appended to the formula stored in the report; no filter is added when all situations are
        ' checked.
        crReportDocument.RecordSelectionFormula &= strFormulaCheck

        Return crReportDocument

    End Function

    ''' <summary>
    ''' Unchecks every item on the active filter tab; printing or previewing that grouping then
    ''' stops with "Seleccione el contenido." until something is checked again.
    ''' </summary>
    Private Sub DeseleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeseleccionarTodoToolStripButton.Click

        Select Case tc.TabPages.Item(tc.SelectedIndex).Text
            Case "Agrupado por Area"
                For Each lvi As ListViewItem In lvAreas.Items
                    lvi.Checked = False
                Next

            Case "Agrupado por Categoria"
                For Each lvi As ListViewItem In lvCategorias.Items
                    lvi.Checked = False
                Next

            Case "Agrupado por Situación de Revista"
                For Each lvi As ListViewItem In lvSituacion.Items
                    lvi.Checked = False
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Opens the liquidation search dialog and, unless it was cancelled, writes the chosen period
    ''' into txtPeriodo.
    ''' </summary>
    Private Sub cmdBuscarPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarPeriodo.Click

        With My.Forms.frmBuscarLiquidacion
            .ShowDialog()

            If Not .cancelado Then
                ' Builds the period as year, slash, two-digit month, dash, two-digit liquidation;
                ' e.g. month 3 and liquidation 1 give ".../03-01".
                txtPeriodo.Text = .anio.ToString & "/" & Format(.mes, "00") & "-" & Format(.liquidacion, "00")
                ' Focusing the box before SendTab means a later focus change out of it runs
                ' txtPeriodo_LostFocus1, which reloads the lists for the new period.
                txtPeriodo.Focus()
                SendTab()
            End If

            ' Disposed here so the next search opens a fresh dialog with its own cancelado state.
            .Dispose()
        End With


    End Sub

    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        ' Selecting the whole text lets a new period overwrite the old one as it is typed.
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPeriodo.KeyDown
        ' F3 in the period box opens the same search dialog as the button.
        If e.KeyCode = Keys.F3 Then cmdBuscarPeriodo_Click(sender, e)
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Every keystroke goes through KeyPressed with KeyPressedEnum.Entero.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Clears the three lists before validating, so an invalid period leaves them empty instead of
    ''' showing items from the previous period.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        ' Only a period that passes PeriodoOk triggers the three database queries.
        If PeriodoOk(txtPeriodo.Text) Then
            CargarLV()
        End If
    End Sub

    Private Sub SalirToolStripButton_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' XLSX export for the whole period. It passes only the year, month, liquidation and file path
    ''' to GenerarXLSx, so the selected tab and the checked items do not affect it; without
    ''' permission it returns with no message.
    ''' </summary>
    Private Sub ExcelToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton1.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR MES - LIBRO DE SUELDOS") = False Then Exit Sub

        ' The dialog suggests a workbook named "LIBRO DE SUELDOS" in the user's Documents folder,
        ' with XLSX as the only filter and default extension.
        Dim SaveDlg As New SaveFileDialog
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = "LIBRO DE SUELDOS"
        SaveDlg.InitialDirectory = Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)

        Dim strArchivo As String

        ' Any dialog result other than Cancel proceeds to export.
        If (SaveDlg.ShowDialog) <> Windows.Forms.DialogResult.Cancel Then

            strArchivo = SaveDlg.FileName()

            oListados_movimientos_liquidacion_libro_sueldos.GenerarXLSx(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), strArchivo)
            ' The generated file is opened right after GenerarXLSx returns, with the same path the
            ' user chose.
            AbrirArchivo(strArchivo)

        End If

    End Sub
End Class
