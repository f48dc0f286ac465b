' Adds per-legajo entries for one concept in the current liquidation period, in five kinds
' (Importe, Porcentaje, Monto, Valido, Incluir), and prints the Importe and Incluir reports. Every
' add handler runs the same sequence: add permission, closed-period check and ValidaDatos, then a
' modal entry dialog, a transactional insert, a new row in the matching DataTable, and a refresh
' of that tab's caption count and totals. The _ultimo_* fields hold the last saved value of each
' kind for the life of this form, with a MinValue sentinel meaning nothing has been saved yet.
' Each print handler points a report at the configured server and database, passes the period and
' concept parameters, and shows it in the shared viewer.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

#Region "DATOS"

#End Region

#Region "SUB DE BOTON NUEVO   "

#Region "SUB DE BOTON NUEVO - IMPORTE"

    ''' <summary>
    ''' Adds an Importe entry. The three guards run in order and each exits before the dialog opens,
    ''' so a refused permission, a closed period or a failed ValidaDatos leaves both the database
    ''' and the grid untouched.
    ''' </summary>
    Private Sub cmdNuevoImporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoImporte.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If

        ' GetAnioPeriodo, GetMesPeriodo and GetLiquidacionPeriodo split the period text into year,
        ' month and liquidation, which together select the period checked here and inserted below.
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The Integer.Parse of txtCodigo.Text that follows runs outside the Try, so it relies on
        ' the code text being numeric by this point.
        If ValidaDatos() = False Then
            Exit Sub
        End If

        ' Uses the form's default instance. periodo and codigo are set before ShowDialog so the
        ' dialog opens already bound to this period and concept.
        With frmMovimientosPeriodosLiquidacionLegajosConceptosImporte
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            ' Decimal.MinValue means no Importe has been saved yet in this form. Otherwise the
            ' last value is pre-filled, e.g. 1234.5 shows as "1,234.50" and 0.125 as "0.125" under
            ' a culture with comma grouping, because the optional # places only appear when
            ' needed.
            If _ultimo_importe <> Decimal.MinValue Then
                .txtImporte.Text = Format(_ultimo_importe, "#,###,##0.00####")
            End If
            ' Blocks until the dialog closes; its cancelado flag decides whether anything is
            ' saved.
            .ShowDialog()
            If .cancelado = False Then
                Try
                    ' The legajo and the timestamp are captured once, so the database insert and
                    ' the grid row get the same legajo and an identical f_alta.
                    Dim current_legajo As Long = Long.Parse(.txtLegajo.Text)
                    Dim current_fecha As Date = Date.Now
                    ' A new connection is opened for each save and released by Using. If the
                    ' insert throws, Commit is never reached and the transaction is discarded when
                    ' the connection is disposed.
                    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()
                        Dim tr As SqlTransaction = cn.BeginTransaction
                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), current_legajo, Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtImporte.Text), .txtComentarios.Text, current_fecha)
                        tr.Commit()
                    End Using

                    ' The grid row is built only after the commit, so a failed insert never
                    ' appears on screen.
                    Dim dr As DataRow = dtImporte.NewRow()

                    dr("legajo") = Long.Parse(.txtLegajo.Text)
                    dr("nombre") = .txtNombre.Text
                    dr("importe") = Decimal.Parse(.txtImporte.Text)
                    ' CONDICION, CODIGO_CATEGORIA and CODIGO_AREA are not entered in the dialog;
                    ' each is read for the legajo through its own call.
                    dr("CONDICION") = oLEGAJOS.SELECT_CONDICION(current_legajo)
                    dr("CODIGO_CATEGORIA") = oLEGAJOS.SELECT_CODIGO_CATEGORIA(current_legajo)
                    dr("CODIGO_AREA") = oLEGAJOS.SELECT_CODIGO_AREA(current_legajo)
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_alta") = current_fecha
                    ' A new record has no modification date yet.
                    dr("f_modi") = DBNull.Value

                    dtImporte.Rows.Add(dr)
                    ' Moves the current position to the first row whose LEGAJO matches, which is
                    ' the new row unless that legajo already appears earlier in the table.
                    bsImporte.Position = bsImporte.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    ' The caption shows the table's row count, e.g. a third row gives "Importe
                    ' (3)".
                    TabControl1.TabPages("TabPageImporte").Text = "Importe" & " (" & dtImporte.Rows.Count & ")"

                    MuestraTotalesImporte()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Brings the application's process back to the foreground after the message
                    ' box closes.
                    AppActivate(GLOBAL_CURRENT_PROCESS_ID)

                    ' Updated only after a successful save, so a failed attempt keeps the previous
                    ' pre-fill value.
                    _ultimo_importe = Decimal.Parse(.txtImporte.Text)
                Catch ex As Exception
                    ' Any error from parsing, the insert or the row building is reported here. The
                    ' dialog is still closed below.
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            ' Runs for both the cancelled and the saved case. Disposing the default instance makes
            ' the next access create a fresh dialog, so only the _ultimo_ field carries a value
            ' over to the next entry.
            .Close()
            .Dispose()
        End With

    End Sub

#End Region

#Region "SUB DE BOTON NUEVO - PORCENTAJE"

    ''' <summary>
    ''' Same sequence as the Importe handler, using the Porcentaje dialog, the porcentaje column,
    ''' dtPorcentaje and bsPorcentaje.
    ''' </summary>
    Private Sub cmdNuevoPorcentaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoPorcentaje.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        With frmMovimientosPeriodosLiquidacionLegajosConceptosPorcentaje
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            ' Decimal.MinValue means no Porcentaje has been saved yet; otherwise the last one is
            ' pre-filled in the same number format as Importe.
            If _ultimo_porcentaje <> Decimal.MinValue Then
                .txtPorcentaje.Text = Format(_ultimo_porcentaje, "#,###,##0.00####")
            End If
            .ShowDialog()
            If .cancelado = False Then
                Try
                    Dim current_legajo As Long = Long.Parse(.txtLegajo.Text)
                    Dim current_fecha As Date = Date.Now
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()
                        Dim tr As SqlTransaction = cn.BeginTransaction
                        ' The porcentaje is parsed from the dialog text here and again for the
                        ' grid row, so both hold the same value.
                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE(tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), current_legajo, Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtPorcentaje.Text), .txtComentarios.Text, current_fecha)
                        tr.Commit()
                    End Using

                    Dim dr As DataRow = dtPorcentaje.NewRow()

                    dr("legajo") = Long.Parse(.txtLegajo.Text)
                    dr("nombre") = .txtNombre.Text
                    dr("porcentaje") = Decimal.Parse(.txtPorcentaje.Text)
                    dr("CONDICION") = oLEGAJOS.SELECT_CONDICION(current_legajo)
                    dr("CODIGO_CATEGORIA") = oLEGAJOS.SELECT_CODIGO_CATEGORIA(current_legajo)
                    dr("CODIGO_AREA") = oLEGAJOS.SELECT_CODIGO_AREA(current_legajo)
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_alta") = current_fecha
                    dr("f_modi") = DBNull.Value

                    dtPorcentaje.Rows.Add(dr)
                    ' Selects the new row by legajo so the grid shows what was just saved.
                    bsPorcentaje.Position = bsPorcentaje.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje" & " (" & dtPorcentaje.Rows.Count & ")"

                    MuestraTotalesPorcentaje()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    AppActivate(GLOBAL_CURRENT_PROCESS_ID)

                    ' Remembered only after the commit and grid update succeed.
                    _ultimo_porcentaje = Decimal.Parse(.txtPorcentaje.Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Close()
            .Dispose()
        End With

    End Sub

#End Region

#Region "SUB DE BOTON NUEVO - MONTO"

    ''' <summary>
    ''' Same sequence as the Importe handler, using the Monto dialog, the monto column, dtMonto and
    ''' bsMonto.
    ''' </summary>
    Private Sub cmdNuevoMonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoMonto.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        With frmMovimientosPeriodosLiquidacionLegajosConceptosMonto
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            ' Decimal.MinValue means no Monto has been saved yet; otherwise the last one is
            ' pre-filled.
            If _ultimo_monto <> Decimal.MinValue Then
                .txtMonto.Text = Format(_ultimo_monto, "#,###,##0.00####")
            End If
            .ShowDialog()
            If .cancelado = False Then
                Try
                    Dim current_legajo As Long = Long.Parse(.txtLegajo.Text)
                    Dim current_fecha As Date = Date.Now
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()
                        Dim tr As SqlTransaction = cn.BeginTransaction
                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO(tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), current_legajo, Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text, current_fecha)
                        tr.Commit()
                    End Using

                    Dim dr As DataRow = dtMonto.NewRow()

                    dr("legajo") = Long.Parse(.txtLegajo.Text)
                    dr("nombre") = .txtNombre.Text
                    dr("monto") = Decimal.Parse(.txtMonto.Text)
                    dr("CONDICION") = oLEGAJOS.SELECT_CONDICION(current_legajo)
                    dr("CODIGO_CATEGORIA") = oLEGAJOS.SELECT_CODIGO_CATEGORIA(current_legajo)
                    dr("CODIGO_AREA") = oLEGAJOS.SELECT_CODIGO_AREA(current_legajo)
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_alta") = current_fecha
                    dr("f_modi") = DBNull.Value

                    dtMonto.Rows.Add(dr)
                    bsMonto.Position = bsMonto.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    TabControl1.TabPages("TabPageMonto").Text = "Monto" & " (" & dtMonto.Rows.Count & ")"

                    ' Totals for the Monto tab are recomputed after the row is added, so they
                    ' include the new entry.
                    MuestraTotalesMonto()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    AppActivate(GLOBAL_CURRENT_PROCESS_ID)

                    ' Updated only after a successful save.
                    _ultimo_monto = Decimal.Parse(.txtMonto.Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Close()
            .Dispose()
        End With

    End Sub

#End Region

#Region "SUB DE BOTON NUEVO - VALIDO"

    ''' <summary>
    ''' Same sequence, but the Valido value comes from a list selection rather than a number, and
    ''' its sentinel is Integer.MinValue.
    ''' </summary>
    Private Sub cmdNuevoValido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoValido.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        With frmMovimientosPeriodosLiquidacionLegajosConceptosValido
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            ' Restores the last selection index rather than a boolean, so the list reopens exactly
            ' as last saved.
            If _ultimo_valido <> Integer.MinValue Then
                .txtValido.SelectedIndex = _ultimo_valido
            End If
            .ShowDialog()
            If .cancelado = False Then
                Try
                    Dim current_legajo As Long = Long.Parse(.txtLegajo.Text)
                    Dim current_fecha As Date = Date.Now
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()
                        Dim tr As SqlTransaction = cn.BeginTransaction
                        ' Index 1 maps to True and any other index, including 0 or -1 for no
                        ' selection, maps to False. CBool is needed because IIf returns Object.
                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO(tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), current_legajo, Integer.Parse(txtCodigo.Text), CBool(IIf(.txtValido.SelectedIndex = 1, True, False)), .txtComentarios.Text, current_fecha)
                        tr.Commit()
                    End Using

                    Dim dr As DataRow = dtValido.NewRow()

                    dr("legajo") = Long.Parse(.txtLegajo.Text)
                    dr("nombre") = .txtNombre.Text
                    ' Uses the same index-to-boolean mapping as the insert, so the grid matches
                    ' the stored value.
                    dr("valido") = CBool(IIf(.txtValido.SelectedIndex = 1, True, False))
                    dr("CONDICION") = oLEGAJOS.SELECT_CONDICION(current_legajo)
                    dr("CODIGO_CATEGORIA") = oLEGAJOS.SELECT_CODIGO_CATEGORIA(current_legajo)
                    dr("CODIGO_AREA") = oLEGAJOS.SELECT_CODIGO_AREA(current_legajo)
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_alta") = current_fecha
                    dr("f_modi") = DBNull.Value

                    dtValido.Rows.Add(dr)
                    bsValido.Position = bsValido.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    TabControl1.TabPages("TabPageValido").Text = "Valido" & " (" & dtValido.Rows.Count & ")"

                    MuestraTotalesValido()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    AppActivate(GLOBAL_CURRENT_PROCESS_ID)

                    ' The index is stored, not the boolean, so the pre-fill above can set
                    ' SelectedIndex directly.
                    _ultimo_valido = .txtValido.SelectedIndex
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Close()
            .Dispose()
        End With

    End Sub

#End Region

#Region "SUB DE BOTON NUEVO - INCLUIR"

    ''' <summary>
    ''' Same sequence as the Valido handler for the Incluir flag. Its sentinel is Short.MinValue.
    ''' </summary>
    Private Sub cmdNuevoIncluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoIncluir.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        With frmMovimientosPeriodosLiquidacionLegajosConceptosIncluir
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            ' The last Incluir selection index is restored only after one has been saved in this
            ' form.
            If _ultimo_incluir <> Short.MinValue Then
                .txtIncluir.SelectedIndex = _ultimo_incluir
            End If
            .ShowDialog()
            If .cancelado = False Then
                Try
                    Dim current_legajo As Long = Long.Parse(.txtLegajo.Text)
                    Dim current_fecha As Date = Date.Now
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()
                        Dim tr As SqlTransaction = cn.BeginTransaction
                        ' As with Valido, only index 1 is saved as True.
                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR(tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), current_legajo, Integer.Parse(txtCodigo.Text), CBool(IIf(.txtIncluir.SelectedIndex = 1, True, False)), .txtComentarios.Text, current_fecha)
                        tr.Commit()
                    End Using

                    Dim dr As DataRow = dtIncluir.NewRow()

                    dr("legajo") = Long.Parse(.txtLegajo.Text)
                    dr("nombre") = .txtNombre.Text
                    dr("incluir") = CBool(IIf(.txtIncluir.SelectedIndex = 1, True, False))
                    dr("CONDICION") = oLEGAJOS.SELECT_CONDICION(current_legajo)
                    dr("CODIGO_CATEGORIA") = oLEGAJOS.SELECT_CODIGO_CATEGORIA(current_legajo)
                    dr("CODIGO_AREA") = oLEGAJOS.SELECT_CODIGO_AREA(current_legajo)
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_alta") = current_fecha
                    dr("f_modi") = DBNull.Value

                    dtIncluir.Rows.Add(dr)
                    bsIncluir.Position = bsIncluir.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    ' The caption count comes from dtIncluir, e.g. "Incluir (2)" after a second
                    ' row is added.
                    TabControl1.TabPages("TabPageIncluir").Text = "Incluir" & " (" & dtIncluir.Rows.Count & ")"

                    MuestraTotalesIncluir()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    AppActivate(GLOBAL_CURRENT_PROCESS_ID)

                    ' Stores the selection index used by the pre-fill above.
                    _ultimo_incluir = .txtIncluir.SelectedIndex
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Close()
            .Dispose()
        End With

    End Sub

#End Region

#End Region

#Region "SUB DE BOTON IMPRIMIR"

    ''' <summary>
    ''' Printing needs the print permission, not the add permission, and has no closed-period check,
    ''' so a closed period can still be printed.
    ''' </summary>
    Private Sub cmdImprimirImporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirImporte.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        Dim mReportes As New crPeriodosLiquidacionLegajosConceptos_importe
        ' The report's first data connection is pointed at the configured server, the sueldos
        ' database and the login before Refresh and VerifyDatabase run against it.
        mReportes.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        mReportes.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        mReportes.Refresh()
        mReportes.VerifyDatabase()

        ' Parameters are set after the database is verified. ANIO, MES and LIQUIDACION come from
        ' the same period split used by the add handlers.
        mReportes.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        mReportes.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        mReportes.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        mReportes.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        ' CODIGO is passed as the raw text of txtCodigo, not parsed.
        mReportes.SetParameterValue("CODIGO", txtCodigo.Text)

        ' The shared viewer is shown modelessly and maximized, with the caption suffix "Vigencia".
        frmReportesViewer.crv.ReportSource = mReportes
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & "Vigencia"
        frmReportesViewer.Show()

    End Sub

    ''' <summary>
    ''' Identical to the Importe print handler except for the report class,
    ''' crPeriodosLiquidacionLegajosConceptos_incluir.
    ''' </summary>
    Private Sub cmdImprimirIncluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirIncluir.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        Dim mReportes As New crPeriodosLiquidacionLegajosConceptos_incluir
        ' Same connection and logon setup as the Importe report, done before Refresh and
        ' VerifyDatabase.
        mReportes.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        mReportes.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        mReportes.Refresh()
        mReportes.VerifyDatabase()

        mReportes.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        mReportes.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        mReportes.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        mReportes.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        mReportes.SetParameterValue("CODIGO", txtCodigo.Text)

        ' Reuses the same viewer form, so this report replaces whatever report it showed before.
        frmReportesViewer.crv.ReportSource = mReportes
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & "Vigencia"
        frmReportesViewer.Show()

    End Sub

#End Region

End Class
