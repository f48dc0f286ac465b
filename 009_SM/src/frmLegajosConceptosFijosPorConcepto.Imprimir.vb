' Serves the buttons and helpers of the fixed-concepts-by-concept form: a bulk change of the HASTA
' date for one concept code, eight print buttons that open reports for that code, and grid helpers
' that clear tables, show totals and re-sort. Every button first asks oSeguridad for a permission
' and does nothing visible when the answer is False. The code typed in txtCodigo is shared by all
' of them, and the print buttons run ValidaDatos before any report is built. All reports go to the
' one shared frmReportesViewer, whose previous ReportSource is disposed through
' LiberaReporteAnterior before the new report replaces it.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmLegajosConceptosFijosPorConcepto
    Inherits System.Windows.Forms.Form

#Region "BOTONES"

    ''' <summary>
    ''' Rewrites HASTA and MENSAJE on every row of LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA whose code is
    ''' the one in this form's txtCodigo and whose HASTA equals the old value typed in the dialog.
    ''' For example, if three rows of code 120 end on the old date, all three get the new date and
    ''' the message reads "3 registros han sido actualizados."
    ''' </summary>
    Private Sub cmdEstablecerNuevaVigencia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEstablecerNuevaVigencia.Click
        ' Uses the modify permission, not the print one, because this button writes to the
        ' database.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then
            With frmLegajosConceptosFijosVigenciaCambiarVigenciaHasta
                .ShowDialog()
                ' The update runs only when the dialog was not cancelled and the user answers Yes.
                ' Button2 is the default, so pressing Enter at the prompt means No and leaves the
                ' data untouched.
                If Not .cancelado AndAlso MessageBox.Show("Está seguro que desea cambiar la vigencia ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    ' The Using block closes the connection even when the Catch below handles an
                    ' error.
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        Try
                            cn.Open()
                            Dim Afectados As Int32
                            ' All three dialog values are sent as strings, so any conversion to
                            ' the column types happens on the server. A value it cannot convert
                            ' raises an error in ExecuteNonQuery, and the Catch handles it.
                            Using cm As New SqlCommand("UPDATE LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA SET HASTA = @NuevoHasta, MENSAJE = @Mensaje WHERE HASTA = @Hasta AND CODIGO = @Codigo", cn)
                                cm.Parameters.AddWithValue("@NuevoHasta", .txtNuevoHasta.Text)
                                cm.Parameters.AddWithValue("@Mensaje", .txtMensaje.Text)
                                cm.Parameters.AddWithValue("@Hasta", .txtHasta.Text)
                                ' Long.Parse throws on empty or non-numeric text. That exception
                                ' is shown by the same Catch, and no update is sent.
                                cm.Parameters.AddWithValue("@Codigo", Long.Parse(txtCodigo.Text))
                                ' The result is the number of rows changed. It is 0 when no row of
                                ' this code had the given HASTA.
                                Afectados = cm.ExecuteNonQuery()
                            End Using
                            ' Re-runs the code field's LostFocus handler with this click's
                            ' arguments, so whatever that handler loads for the code is refreshed
                            ' before the count is shown.
                            txtCodigo_LostFocus(sender, e)
                            MessageBox.Show(Afectados & " registros han sido actualizados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Catch ex As Exception
                            ' Any failure while opening, parsing or updating ends up here as a
                            ' message. Execution then continues to the dialog's Dispose.
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End Using
                End If
                ' The dialog is disposed after every use where permission passed, whether it was
                ' cancelled, declined or confirmed.
                .Dispose()
            End With
        End If
    End Sub

#Region "IMPRIMIR"

    ''' <summary>
    ''' Every print button follows the same order: check permission, validate the code, build the
    ''' report, point it at the configured server and database, set its parameters, free the old
    ''' report, then show the viewer. AndAlso stops at the first False, so ValidaDatos shows its
    ''' messages only to users with permission.
    ''' </summary>
    Private Sub cmdImprimirVigencia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImprimirVigencia.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            Dim cr As New crLegajosConceptosFijosVigencia()
            ' The False argument turns integrated security off, so the user and password given to
            ' SetLogon are used for the report's first connection.
            cr.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            cr.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            ' Refresh and VerifyDatabase run before the parameters are set, because Refresh resets
            ' the report's current parameter values.
            cr.Refresh()
            cr.VerifyDatabase()
            cr.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
            ' CODIGO receives the raw text, which ValidaDatos has already confirmed parses as an
            ' Integer and exists.
            cr.SetParameterValue("CODIGO", txtCodigo.Text)
            ' Must come before the ReportSource assignment; afterwards it would dispose the report
            ' that is about to be shown.
            LiberaReporteAnterior()
            ' The viewer is one shared form instance. Each print replaces its report, and the
            ' suffix added to this form's title tells which report is showing.
            frmReportesViewer.crv.ReportSource = cr
            frmReportesViewer.WindowState = FormWindowState.Maximized
            frmReportesViewer.Text = Me.Text & " - Vigencia"
            ' Show is non-modal, so this form stays usable while the report is open.
            frmReportesViewer.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the Vigencia report, using the Importe report and the " - Importe" title
    ''' suffix.
    ''' </summary>
    Private Sub cmdImprimirImporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImprimirImporte.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            Dim cr As New crLegajosConceptosFijosImporte()
            cr.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            cr.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            cr.Refresh()
            cr.VerifyDatabase()
            cr.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
            cr.SetParameterValue("CODIGO", txtCodigo.Text)
            LiberaReporteAnterior()
            frmReportesViewer.crv.ReportSource = cr
            frmReportesViewer.WindowState = FormWindowState.Maximized
            frmReportesViewer.Text = Me.Text & " - Importe"
            frmReportesViewer.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same steps using the Porcentaje report. The permission call is evaluated left to right
    ''' before ValidaDatos.
    ''' </summary>
    Private Sub cmdImprimirPorcentaje_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImprimirPorcentaje.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            Dim cr As New crLegajosConceptosFijosPorcentaje()
            cr.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            cr.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            cr.Refresh()
            cr.VerifyDatabase()
            cr.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
            cr.SetParameterValue("CODIGO", txtCodigo.Text)
            LiberaReporteAnterior()
            frmReportesViewer.crv.ReportSource = cr
            frmReportesViewer.WindowState = FormWindowState.Maximized
            frmReportesViewer.Text = Me.Text & " - Porcentaje"
            frmReportesViewer.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same steps using the Precio report and the " - Precio" title suffix.
    ''' </summary>
    Private Sub cmdImprimirPrecio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImprimirPrecio.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            Dim cr As New crLegajosConceptosFijosPrecio()
            cr.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            cr.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            cr.Refresh()
            cr.VerifyDatabase()
            cr.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
            cr.SetParameterValue("CODIGO", txtCodigo.Text)
            LiberaReporteAnterior()
            frmReportesViewer.crv.ReportSource = cr
            frmReportesViewer.WindowState = FormWindowState.Maximized
            frmReportesViewer.Text = Me.Text & " - Precio"
            frmReportesViewer.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same steps using the Cantidad report and the " - Cantidad" title suffix.
    ''' </summary>
    Private Sub cmdImprimirCantidad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImprimirCantidad.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            Dim cr As New crLegajosConceptosFijosCantidad()
            cr.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            cr.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            cr.Refresh()
            cr.VerifyDatabase()
            cr.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
            cr.SetParameterValue("CODIGO", txtCodigo.Text)
            LiberaReporteAnterior()
            frmReportesViewer.crv.ReportSource = cr
            frmReportesViewer.WindowState = FormWindowState.Maximized
            frmReportesViewer.Text = Me.Text & " - Cantidad"
            frmReportesViewer.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same steps using the Monto report and the " - Monto" title suffix.
    ''' </summary>
    Private Sub cmdImprimirMonto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImprimirMonto.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            Dim cr As New crLegajosConceptosFijosMonto()
            cr.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            cr.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            cr.Refresh()
            cr.VerifyDatabase()
            cr.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
            cr.SetParameterValue("CODIGO", txtCodigo.Text)
            LiberaReporteAnterior()
            frmReportesViewer.crv.ReportSource = cr
            frmReportesViewer.WindowState = FormWindowState.Maximized
            frmReportesViewer.Text = Me.Text & " - Monto"
            frmReportesViewer.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same steps using the Incluir report and the " - Incluir" title suffix.
    ''' </summary>
    Private Sub cmdImprimirIncluir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImprimirIncluir.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            Dim cr As New crLegajosConceptosFijosIncluir()
            cr.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            cr.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            cr.Refresh()
            cr.VerifyDatabase()
            cr.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
            cr.SetParameterValue("CODIGO", txtCodigo.Text)
            LiberaReporteAnterior()
            frmReportesViewer.crv.ReportSource = cr
            frmReportesViewer.WindowState = FormWindowState.Maximized
            frmReportesViewer.Text = Me.Text & " - Incluir"
            frmReportesViewer.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same steps using the Valido report. The title suffix carries an accent that the tab caption
    ''' set in Limpiar does not.
    ''' </summary>
    Private Sub cmdImprimirValido_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImprimirValido.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") AndAlso ValidaDatos() Then
            Dim cr As New crLegajosConceptosFijosValido()
            cr.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            cr.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            cr.Refresh()
            cr.VerifyDatabase()
            cr.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
            cr.SetParameterValue("CODIGO", txtCodigo.Text)
            LiberaReporteAnterior()
            frmReportesViewer.crv.ReportSource = cr
            frmReportesViewer.WindowState = FormWindowState.Maximized
            frmReportesViewer.Text = Me.Text & " - Válido"
            frmReportesViewer.Show()
        End If
    End Sub

#End Region

#End Region

#Region "FUNCIONES"

    ''' <summary>
    ''' Index 0 gives NOMBRE. Any other index gives F_ALTA, including -1 when nothing is selected.
    ''' IIf returns Object, hence the Convert.ToString; both branches are constants, so IIf
    ''' evaluating both does no harm.
    ''' </summary>
    Private Function VigenciaOrderBy() As String
        Return Convert.ToString(IIf(txtVigenciaOrderBy.SelectedIndex = 0, "NOMBRE", "F_ALTA"))
    End Function

    Private Function ImporteOrderBy() As String
        Return Convert.ToString(IIf(txtImporteOrderBy.SelectedIndex = 0, "NOMBRE", "F_ALTA"))
    End Function

    Private Function PorcentajeOrderBy() As String
        Return Convert.ToString(IIf(txtPorcentajeOrderBy.SelectedIndex = 0, "NOMBRE", "F_ALTA"))
    End Function

    Private Function PrecioOrderBy() As String
        Return Convert.ToString(IIf(txtPrecioOrderBy.SelectedIndex = 0, "NOMBRE", "F_ALTA"))
    End Function

    Private Function CantidadOrderBy() As String
        Return Convert.ToString(IIf(txtCantidadOrderBy.SelectedIndex = 0, "NOMBRE", "F_ALTA"))
    End Function

    Private Function MontoOrderBy() As String
        Return Convert.ToString(IIf(txtMontoOrderBy.SelectedIndex = 0, "NOMBRE", "F_ALTA"))
    End Function

    Private Function IncluirOrderBy() As String
        Return Convert.ToString(IIf(txtIncluirOrderBy.SelectedIndex = 0, "NOMBRE", "F_ALTA"))
    End Function

    Private Function ValidoOrderBy() As String
        Return Convert.ToString(IIf(txtValidoOrderBy.SelectedIndex = 0, "NOMBRE", "F_ALTA"))
    End Function

    ''' <summary>
    ''' Empties all eight tables and restores the plain tab captions. It then recomputes the totals,
    ''' so the total boxes show 0.00 and the Valido count shows 0. The rows must be cleared before
    ''' the totals run, or the totals would still reflect the old data. Vigencia and Incluir have no
    ''' total box to reset.
    ''' </summary>
    Private Sub Limpiar()
        dtVigencia.Rows.Clear()
        dtImporte.Rows.Clear()
        dtPorcentaje.Rows.Clear()
        dtPrecio.Rows.Clear()
        dtCantidad.Rows.Clear()
        dtMonto.Rows.Clear()
        dtIncluir.Rows.Clear()
        dtValido.Rows.Clear()
        TabControl1.TabPages.Item("TabPageVigencia").Text = "Vigencia"
        TabControl1.TabPages.Item("TabPageImporte").Text = "Importe"
        TabControl1.TabPages.Item("TabPagePorcentaje").Text = "Porcentaje"
        TabControl1.TabPages.Item("TabPagePrecio").Text = "Precio"
        TabControl1.TabPages.Item("TabPageCantidad").Text = "Cantidad"
        TabControl1.TabPages.Item("TabPageMonto").Text = "Monto"
        TabControl1.TabPages.Item("TabPageIncluir").Text = "Incluir"
        TabControl1.TabPages.Item("TabPageValido").Text = "Valido"
        MuestraTotalesCantidad()
        MuestraTotalesImporte()
        MuestraTotalesMonto()
        MuestraTotalesPorcentaje()
        MuestraTotalesPrecio()
        MuestraTotalesValido()
    End Sub

    ''' <summary>
    ''' Adds up the importe column over every row of dtImporte, including rows hidden by the binding
    ''' source's sort view. A DBNull value makes CDec throw. With the current culture's separators,
    ''' 1234567.5 is shown as "1,234,567.50", and an empty table gives "0.00".
    ''' </summary>
    Private Sub MuestraTotalesImporte()
        Dim TotalImporte As Decimal
        TotalImporte = 0
        Dim row As DataRow
        For Each row In dtImporte.Rows
            TotalImporte += CDec(row.Item("importe"))
        Next
        txtImporte_total.Text = Format(TotalImporte, "#,###,##0.00")
    End Sub

    ''' <summary>
    ''' Same summing and format as the importe total, applied to the porcentaje column. The
    ''' percentages are added, not averaged.
    ''' </summary>
    Private Sub MuestraTotalesPorcentaje()
        Dim TotalPorcentaje As Decimal
        TotalPorcentaje = 0
        Dim row As DataRow
        For Each row In dtPorcentaje.Rows
            TotalPorcentaje += CDec(row.Item("porcentaje"))
        Next
        txtPorcentaje_total.Text = Format(TotalPorcentaje, "#,###,##0.00")
    End Sub

    ''' <summary>
    ''' Sums the cantidad column. It is formatted with two decimals even though it is a quantity.
    ''' </summary>
    Private Sub MuestraTotalesCantidad()
        Dim TotalCantidad As Decimal
        TotalCantidad = 0
        Dim row As DataRow
        For Each row In dtCantidad.Rows
            TotalCantidad += CDec(row.Item("cantidad"))
        Next
        txtCantidad_total.Text = Format(TotalCantidad, "#,###,##0.00")
    End Sub

    ''' <summary>
    ''' Sums the precio column with the same two-decimal format.
    ''' </summary>
    Private Sub MuestraTotalesPrecio()
        Dim TotalPrecio As Decimal
        TotalPrecio = 0
        Dim row As DataRow
        For Each row In dtPrecio.Rows
            TotalPrecio += CDec(row.Item("precio"))
        Next
        txtPrecio_total.Text = Format(TotalPrecio, "#,###,##0.00")
    End Sub

    ''' <summary>
    ''' Sums the monto column. A table with no rows leaves the box at "0.00".
    ''' </summary>
    Private Sub MuestraTotalesMonto()
        Dim TotalMonto As Decimal
        TotalMonto = 0
        Dim row As DataRow
        For Each row In dtMonto.Rows
            TotalMonto += CDec(row.Item("monto"))
        Next
        txtMonto_total.Text = Format(TotalMonto, "#,###,##0.00")
    End Sub

    ''' <summary>
    ''' The Valido tab shows how many rows it has instead of a sum, so no column value is read.
    ''' </summary>
    Private Sub MuestraTotalesValido()
        txtValido_cantidad.Text = dtValido.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' TryCast yields Nothing when no report has been shown yet or the source is not disposable. In
    ''' both cases nothing is disposed.
    ''' </summary>
    Private Sub LiberaReporteAnterior()
        Dim anterior As IDisposable = TryCast(frmReportesViewer.crv.ReportSource, IDisposable)
        If anterior IsNot Nothing Then anterior.Dispose()
    End Sub

    ''' <summary>
    ''' Returns False and puts focus back on the code field when the text is not numeric or the
    ''' concept does not exist. The existence lookup only runs once the code has parsed.
    ''' </summary>
    Private Function ValidaDatos() As Boolean
        Dim codigo As Integer
        ' Integer.TryParse accepts surrounding spaces and a sign, so " -5" parses and goes on to
        ' the existence check. "3000000000" is outside Integer range and gets "Código incorrecto."
        If Not Integer.TryParse(txtCodigo.Text, codigo) Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            ValidaDatos = False
        ElseIf Not oCONCEPTOS.EXISTE(codigo) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            ValidaDatos = False
        Else
            ValidaDatos = True
        End If
    End Function

#End Region

#Region "AL_CAMBIAR"

    ''' <summary>
    ''' BindingSource.Sort with a bare column name sorts ascending. Index 0 orders by NOMBRE and any
    ''' other index by F_ALTA. Only the bound view is reordered; the table rows stay as they are, so
    ''' the totals do not change.
    ''' </summary>
    Private Sub txtVigenciaOrderBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVigenciaOrderBy.SelectedIndexChanged
        bsVigencia.Sort = Convert.ToString(IIf(txtVigenciaOrderBy.SelectedIndex = 0, "NOMBRE", "F_ALTA"))
    End Sub

    Private Sub txtImporteOrderBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporteOrderBy.SelectedIndexChanged
        bsImporte.Sort = Convert.ToString(IIf(txtImporteOrderBy.SelectedIndex = 0, "NOMBRE", "F_ALTA"))
    End Sub

    Private Sub txtPorcentajeOrderBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeOrderBy.SelectedIndexChanged
        bsPorcentaje.Sort = Convert.ToString(IIf(txtPorcentajeOrderBy.SelectedIndex = 0, "NOMBRE", "F_ALTA"))
    End Sub

    Private Sub txtPrecioOrderBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecioOrderBy.SelectedIndexChanged
        bsPrecio.Sort = Convert.ToString(IIf(txtPrecioOrderBy.SelectedIndex = 0, "NOMBRE", "F_ALTA"))
    End Sub

    Private Sub txtCantidadOrderBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidadOrderBy.SelectedIndexChanged
        bsCantidad.Sort = Convert.ToString(IIf(txtCantidadOrderBy.SelectedIndex = 0, "NOMBRE", "F_ALTA"))
    End Sub

    Private Sub txtMontoOrderBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMontoOrderBy.SelectedIndexChanged
        bsMonto.Sort = Convert.ToString(IIf(txtMontoOrderBy.SelectedIndex = 0, "NOMBRE", "F_ALTA"))
    End Sub

    Private Sub txtValidoOrderBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValidoOrderBy.SelectedIndexChanged
        bsValido.Sort = Convert.ToString(IIf(txtValidoOrderBy.SelectedIndex = 0, "NOMBRE", "F_ALTA"))
    End Sub

    ''' <summary>
    ''' Same mapping for the Incluir grid. As with the other tabs, changing the order has no effect
    ''' on the printed report, which receives only the code.
    ''' </summary>
    Private Sub txtIncluirOrderBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIncluirOrderBy.SelectedIndexChanged
        bsIncluir.Sort = Convert.ToString(IIf(txtIncluirOrderBy.SelectedIndex = 0, "NOMBRE", "F_ALTA"))
    End Sub

#End Region

End Class
