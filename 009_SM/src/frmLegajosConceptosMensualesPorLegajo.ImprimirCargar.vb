' Prints, validates, looks up and loads data for a form that works on one legajo number and one
' concept code, both typed into text boxes. ValidaDatos sits in front of every print button and of
' the add action, so reports and inserts only run for a numeric, existing, active legajo and a
' numeric, existing code. Each of the six print handlers builds a Crystal report, connects it to
' the configured server and passes the two values as parameters. It then hands the report to the
' shared viewer form, freeing the report that viewer held before. The Fill procedures reload eight
' in-memory tables from matching database tables and update tab captions and totals. The add
' handler writes one row per month of a chosen range to both the database and dtActivo.
Imports System.Data.SqlClient
Imports BrimeLin
Partial Public Class frmLegajosConceptosMensualesPorLegajo
    Inherits System.Windows.Forms.Form

#Region " VARIABLES "

#End Region

#Region " IMPRIMIR "

    ''' <summary>
    ''' The six print handlers differ only in the report class and the caption suffix. Each one
    ''' first checks the user's print permission, then validates, so a user without permission never
    ''' sees the validation messages.
    ''' </summary>
    Private Sub cmdImprimirPorcentaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirPorcentaje.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            If ValidaDatos() Then
                Dim oReport As New crLegajosConceptosMensualesPorLegajoPorcentaje
                ' The report's first data source is pointed at the configured server instance and
                ' payroll database before logging on. The False argument is passed straight to
                ' SetConnection as its third argument.
                oReport.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
                oReport.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
                oReport.Refresh()
                oReport.VerifyDatabase()
                ' Parameters are set only after Refresh and VerifyDatabase, because a Refresh
                ' clears parameter values already given to the report. LEGAJO and CODIGO are
                ' passed as the raw text that ValidaDatos has just checked.
                oReport.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
                oReport.SetParameterValue("LEGAJO", Me.txtLegajo.Text)
                oReport.SetParameterValue("CODIGO", Me.txtCodigo.Text)
                ' The previous report is released only once the new one is fully prepared, and
                ' just before the viewer's source is replaced.
                LiberaReporteAnterior()
                frmReportesViewer.crv.ReportSource = oReport
                ' The viewer is used through its default instance, so every print button reuses
                ' the same window. The caption suffix tells which of the six reports is showing.
                frmReportesViewer.WindowState = FormWindowState.Maximized
                frmReportesViewer.Text = Me.Text & " - Porcentaje"
                frmReportesViewer.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints the Cantidad report, in the same order of steps as the Porcentaje handler.
    ''' </summary>
    Private Sub cmdImprimirCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirCantidad.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            If ValidaDatos() Then
                Dim oReport As New crLegajosConceptosMensualesPorLegajoCantidad
                oReport.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
                oReport.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
                oReport.Refresh()
                oReport.VerifyDatabase()
                oReport.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
                oReport.SetParameterValue("LEGAJO", Me.txtLegajo.Text)
                oReport.SetParameterValue("CODIGO", Me.txtCodigo.Text)
                LiberaReporteAnterior()
                frmReportesViewer.crv.ReportSource = oReport
                frmReportesViewer.WindowState = FormWindowState.Maximized
                frmReportesViewer.Text = Me.Text & " - Cantidad"
                frmReportesViewer.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints the Incluir report, in the same order of steps as the Porcentaje handler.
    ''' </summary>
    Private Sub cmdImprimirIncluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirIncluir.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            If ValidaDatos() Then
                Dim oReport As New crLegajosConceptosMensualesPorLegajoIncluir
                oReport.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
                oReport.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
                oReport.Refresh()
                oReport.VerifyDatabase()
                oReport.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
                oReport.SetParameterValue("LEGAJO", Me.txtLegajo.Text)
                oReport.SetParameterValue("CODIGO", Me.txtCodigo.Text)
                LiberaReporteAnterior()
                frmReportesViewer.crv.ReportSource = oReport
                frmReportesViewer.WindowState = FormWindowState.Maximized
                frmReportesViewer.Text = Me.Text & " - Incluir"
                frmReportesViewer.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints the Monto report, in the same order of steps as the Porcentaje handler.
    ''' </summary>
    Private Sub cmdImprimirMonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirMonto.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            If ValidaDatos() Then
                Dim oReport As New crLegajosConceptosMensualesPorLegajoMonto
                oReport.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
                oReport.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
                oReport.Refresh()
                oReport.VerifyDatabase()
                oReport.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
                oReport.SetParameterValue("LEGAJO", Me.txtLegajo.Text)
                oReport.SetParameterValue("CODIGO", Me.txtCodigo.Text)
                LiberaReporteAnterior()
                frmReportesViewer.crv.ReportSource = oReport
                frmReportesViewer.WindowState = FormWindowState.Maximized
                frmReportesViewer.Text = Me.Text & " - Monto"
                frmReportesViewer.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints the Precio report, in the same order of steps as the Porcentaje handler.
    ''' </summary>
    Private Sub cmdImprimirPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirPrecio.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            If ValidaDatos() Then
                Dim oReport As New crLegajosConceptosMensualesPorLegajopPrecio
                oReport.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
                oReport.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
                oReport.Refresh()
                oReport.VerifyDatabase()
                oReport.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
                oReport.SetParameterValue("LEGAJO", Me.txtLegajo.Text)
                oReport.SetParameterValue("CODIGO", Me.txtCodigo.Text)
                LiberaReporteAnterior()
                frmReportesViewer.crv.ReportSource = oReport
                frmReportesViewer.WindowState = FormWindowState.Maximized
                frmReportesViewer.Text = Me.Text & " - Precio"
                frmReportesViewer.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints the Valido report, in the same order of steps as the Porcentaje handler.
    ''' </summary>
    Private Sub cmdImprimirValido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirValido.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            If ValidaDatos() Then
                Dim oReport As New crLegajosConceptosMensualesPorLegajoValido
                oReport.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
                oReport.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
                oReport.Refresh()
                oReport.VerifyDatabase()
                oReport.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
                oReport.SetParameterValue("LEGAJO", Me.txtLegajo.Text)
                oReport.SetParameterValue("CODIGO", Me.txtCodigo.Text)
                LiberaReporteAnterior()
                frmReportesViewer.crv.ReportSource = oReport
                frmReportesViewer.WindowState = FormWindowState.Maximized
                frmReportesViewer.Text = Me.Text & " - Valido"
                frmReportesViewer.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Frees the report the shared viewer is showing before a new one replaces it. TryCast yields
    ''' Nothing when the viewer is empty or holds something other than a ReportDocument, and then
    ''' nothing is done.
    ''' </summary>
    Private Sub LiberaReporteAnterior()
        Dim anterior As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(frmReportesViewer.crv.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        If anterior IsNot Nothing Then
            ' The viewer is detached first, so it never keeps a reference to a document that has
            ' already been closed and disposed.
            frmReportesViewer.crv.ReportSource = Nothing
            anterior.Close()
            anterior.Dispose()
        End If
    End Sub

#End Region

#Region " VALIDA DATOS "

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure, showing its message and
    ''' focusing the box to fix. For example, legajo "12a" fails the first check. A valid but
    ''' unknown legajo fails the second one, and the code is never looked at until the legajo passes
    ''' all three of its checks.
    ''' </summary>
    Private Function ValidaDatos() As Boolean
        ' TryParse is used only as a test, so its parsed value is thrown away. Later branches
        ' parse the text again, which cannot fail once this check has passed.
        If Not Long.TryParse(Me.txtLegajo.Text, Nothing) Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtLegajo.Focus()
            Return False
        ElseIf Not BrimeLin.oLEGAJOS.EXISTE(Long.Parse(Me.txtLegajo.Text)) Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtLegajo.Focus()
            Return False
        ElseIf Not BrimeLin.oLEGAJOS.SELECT_ACTIVO(Long.Parse(Me.txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtLegajo.Focus()
            Return False
        ElseIf Not Integer.TryParse(Me.txtCodigo.Text, Nothing) Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtCodigo.Focus()
            Return False
        ElseIf Not oCONCEPTOS.EXISTE(Integer.Parse(Me.txtCodigo.Text)) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtCodigo.Focus()
            Return False
        Else
            Return True
        End If
    End Function

#End Region

#Region " BUSCAR "

    ''' <summary>
    ''' A return value of 0 from BuscarLegajo is treated as "nothing chosen", and the form is then
    ''' left unchanged.
    ''' </summary>
    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim valor As Long

        valor = BuscarLegajo(True, False)
        If valor <> 0 Then
            ' Fills in both the number and the name, then focuses the legajo box before calling
            ' SendTab.
            Me.txtLegajo.Text = valor.ToString
            Me.txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(valor)
            Me.txtLegajo.Focus()
            SendTab()
        End If
    End Sub

#End Region

#Region " FILL GRILLAS "

    ''' <summary>
    ''' Reloads dtActivo with every period stored for the current legajo and code. The other seven
    ''' Fill procedures follow the same pattern against their own table, grid table, tab page and
    ''' totals routine.
    ''' </summary>
    Private Sub FillActivo()
        ' Existing rows are cleared first, so repeated loads do not pile up duplicates in the
        ' bound table.
        Me.dtActivo.Rows.Clear()

        ' Each Fill opens and closes its own connection. The Using blocks dispose of the adapter
        ' and the connection even when Fill throws.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            ' PERIODO is built as the year, a slash and a two-digit month. STR pads the month with
            ' spaces, LTRIM removes them, and RIGHT('00'+...,2) turns month 3 into "03". This
            ' matches the "yyyy/MM" text that the add handler writes, so Find can locate loaded
            ' rows and new rows alike.
            Using da As New SqlDataAdapter("SELECT LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) AS PERIODO, * FROM LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
                ' The text box values are bound as parameters instead of being concatenated into
                ' the SQL.
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Me.txtLegajo.Text)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", Me.txtCodigo.Text)
                da.Fill(dtActivo)
            End Using
        End Using

        ' The tab caption shows the row count only when there are rows. For example, 5 rows give
        ' "Activo (5)" and 0 rows give a plain "Activo".
        If dtActivo.Rows.Count > 0 Then
            Me.TabControl1.TabPages("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"
        Else
            Me.TabControl1.TabPages("TabPageActivo").Text = "Activo"
        End If
        ' Totals are refreshed after the caption so they reflect the table as just reloaded.
        MuestraTotalesActivo()
    End Sub

    ''' <summary>
    ''' Same pattern as FillActivo, reading the IMPORTE table into dtImporte and the Importe tab.
    ''' </summary>
    Private Sub FillImporte()
        Me.dtImporte.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using da As New SqlDataAdapter("SELECT LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) AS PERIODO, * FROM LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Me.txtLegajo.Text)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", Me.txtCodigo.Text)
                da.Fill(dtImporte)
            End Using
        End Using

        If dtImporte.Rows.Count > 0 Then
            Me.TabControl1.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
        Else
            Me.TabControl1.TabPages("TabPageImporte").Text = "Importe"
        End If
        MuestraTotalesImporte()
    End Sub

    ''' <summary>
    ''' Same pattern as FillActivo, reading the PRECIO table into dtPrecio and the Precio tab.
    ''' </summary>
    Private Sub FillPrecio()
        Me.dtPrecio.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using da As New SqlDataAdapter("SELECT LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) AS PERIODO, * FROM LEGAJOS_CONCEPTOS_MENSUALES_PRECIO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Me.txtLegajo.Text)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", Me.txtCodigo.Text)
                da.Fill(dtPrecio)
            End Using
        End Using

        If dtPrecio.Rows.Count > 0 Then
            Me.TabControl1.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
        Else
            Me.TabControl1.TabPages("TabPagePrecio").Text = "Precio"
        End If
        MuestraTotalesPrecio()
    End Sub

    ''' <summary>
    ''' Same pattern as FillActivo, reading the PORCENTAJE table into dtPorcentaje and the
    ''' Porcentaje tab.
    ''' </summary>
    Private Sub FillPorcentaje()
        Me.dtPorcentaje.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using da As New SqlDataAdapter("SELECT LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) AS PERIODO, * FROM LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Me.txtLegajo.Text)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", Me.txtCodigo.Text)
                da.Fill(dtPorcentaje)
            End Using
        End Using

        If dtPorcentaje.Rows.Count > 0 Then
            Me.TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
        Else
            Me.TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        End If
        MuestraTotalesPorcentaje()
    End Sub

    ''' <summary>
    ''' Same pattern as FillActivo, reading the INCLUIR table into dtIncluir and the Incluir tab.
    ''' </summary>
    Private Sub FillIncluir()
        Me.dtIncluir.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using da As New SqlDataAdapter("SELECT LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) AS PERIODO, * FROM LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Me.txtLegajo.Text)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", Me.txtCodigo.Text)
                da.Fill(dtIncluir)
            End Using
        End Using

        If dtIncluir.Rows.Count > 0 Then
            Me.TabControl1.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
        Else
            Me.TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
        End If
        MuestraTotalesIncluir()
    End Sub

    ''' <summary>
    ''' Same pattern as FillActivo, reading the CANTIDAD table into dtCantidad and the Cantidad tab.
    ''' </summary>
    Private Sub FillCantidad()
        Me.dtCantidad.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using da As New SqlDataAdapter("SELECT LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) AS PERIODO, * FROM LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Me.txtLegajo.Text)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", Me.txtCodigo.Text)
                da.Fill(dtCantidad)
            End Using
        End Using

        If dtCantidad.Rows.Count > 0 Then
            Me.TabControl1.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
        Else
            Me.TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
        End If
        MuestraTotalesCantidad()
    End Sub

    ''' <summary>
    ''' Same pattern as FillActivo, reading the MONTO table into dtMonto and the Monto tab.
    ''' </summary>
    Private Sub FillMonto()
        Me.dtMonto.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using da As New SqlDataAdapter("SELECT LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) AS PERIODO, * FROM LEGAJOS_CONCEPTOS_MENSUALES_MONTO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Me.txtLegajo.Text)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", Me.txtCodigo.Text)
                da.Fill(dtMonto)
            End Using
        End Using

        If dtMonto.Rows.Count > 0 Then
            Me.TabControl1.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
        Else
            Me.TabControl1.TabPages("TabPageMonto").Text = "Monto"
        End If
        MuestraTotalesMonto()
    End Sub

    ''' <summary>
    ''' Same pattern as FillActivo, reading the VALIDO table into dtValido and the Valido tab.
    ''' </summary>
    Private Sub FillValido()
        Me.dtValido.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using da As New SqlDataAdapter("SELECT LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) AS PERIODO, * FROM LEGAJOS_CONCEPTOS_MENSUALES_VALIDO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Me.txtLegajo.Text)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", Me.txtCodigo.Text)
                da.Fill(dtValido)
            End Using
        End Using

        If dtValido.Rows.Count > 0 Then
            Me.TabControl1.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
        Else
            Me.TabControl1.TabPages("TabPageValido").Text = "Valido"
        End If
        MuestraTotalesValido()
    End Sub

#End Region

#Region " ACTIVO "

    ''' <summary>
    ''' Lets the Cantidad grid act as a keyboard shortcut: Insert calls the new handler and Delete
    ''' calls the delete handler. The KeyEventArgs is passed on as their EventArgs.
    ''' </summary>
    Private Sub dgCantidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgCantidad.KeyDown
        If e.KeyCode = Keys.Insert Then
            Me.cmdNuevoCantidad_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            Me.cmdBorrarCantidad_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Needs add permission and valid data before the dialog opens. The dialog's own values are
    ''' read only after ShowDialog returns and before Close and Dispose.
    ''' </summary>
    Private Sub cmdNuevoActivar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoActivo.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            If ValidaDatos() Then
                ' The dialog is reached through its default instance. After Dispose the next
                ' access creates a fresh form, so legajo and codigo are set again on every use.
                With frmLegajosConceptosMensualesPorLegajoActivo
                    .legajo = Long.Parse(Me.txtLegajo.Text)
                    .codigo = Integer.Parse(Me.txtCodigo.Text)
                    .ShowDialog()

                    If Not .cancelado Then
                        Try
                            ' One timestamp is taken once and used for every month, so the
                            ' database rows and the grid rows all carry the same f_alta.
                            Dim ahora As Date = Date.Now
                            Dim D_ANIO As Short = BrimeLin.GetAnioPeriodo(.txtDesde.Text)
                            Dim D_MES As Short = BrimeLin.GetMesPeriodo(.txtDesde.Text)
                            Dim H_ANIO As Short = BrimeLin.GetAnioPeriodo(.txtHasta.Text)
                            Dim H_MES As Short = BrimeLin.GetMesPeriodo(.txtHasta.Text)

                            Dim dr As DataRow
                            ' The count includes both ends of the range. For example, from month
                            ' 11 of one year to month 2 of the next, DateDiff gives 3 and the
                            ' count is 4.
                            Dim cantidad_meses As Integer = DateDiff(DateInterval.Month, DateSerial(D_ANIO, D_MES, 1), DateSerial(H_ANIO, H_MES, 1)) + 1
                            For i As Integer = 1 To cantidad_meses
                                ' DateSerial carries a month past 12 into the next year. With the
                                ' range above, i = 3 gives month 13, which becomes month 1 of the
                                ' following year.
                                Dim anio As Short = Year(DateSerial(D_ANIO, D_MES + i - 1, 1))
                                Dim mes As Short = Month(DateSerial(D_ANIO, D_MES + i - 1, 1))

                                ' The database insert runs before the matching grid row is added.
                                ' If an insert throws, the months already written stay in both the
                                ' table and the grid, and the Catch shows the message.
                                BrimeLin.oLEGAJOS_CONCEPTOS_MENSUALES_ACTIVO.INSERT_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO(Long.Parse(Me.txtLegajo.Text), anio, mes, Integer.Parse(Me.txtCodigo.Text), IIf(.txtActivo.SelectedIndex = 1, True, False), .txtComentarios.Text, ahora)
                                dr = dtActivo.NewRow()
                                ' The period is written in the same "yyyy/MM" form that the SQL
                                ' builds for PERIODO, so new rows and loaded rows sort and search
                                ' alike.
                                dr("periodo") = Format(DateSerial(anio, mes, 1), "yyyy/MM")
                                dr("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(Me.txtCodigo.Text))
                                dr("activo") = CBool(IIf(.txtActivo.SelectedIndex = 1, True, False))
                                dr("comentarios") = .txtComentarios.Text
                                dr("f_alta") = ahora
                                ' A newly added row has no modification date yet, so f_modi is
                                ' left empty.
                                dr("f_modi") = DBNull.Value
                                dtActivo.Rows.Add(dr)
                            Next
                            ' Moves the grid's current row to the first month of the range just
                            ' added.
                            Me.bsActivo.Position = Me.bsActivo.Find("PERIODO", Format(DateSerial(D_ANIO, D_MES, 1), "yyyy/MM"))

                            ' Sets the caption directly from the new count, without reloading from
                            ' the database.
                            Me.TabControl1.TabPages("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"
                            MuestraTotalesActivo()
                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If

                    ' The dialog is closed and disposed whether it was cancelled or the save
                    ' failed, because the Try covers only the saving part.
                    .Close()
                    .Dispose()
                End With
            End If
        End If
    End Sub

#End Region

End Class
