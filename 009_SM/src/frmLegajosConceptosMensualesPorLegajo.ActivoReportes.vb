' Handles the modify, delete and print commands for the "Activo" tab of one legajo and concept
' code, followed by four report components for the Crystal Reports cache. Each of the three
' handlers runs in the same order: it checks the user's permission through oSeguridad, then
' ValidaDatos, and only then acts. Modify and delete first write to the database through
' oLEGAJOS_CONCEPTOS_MENSUALES_ACTIVO, then apply the same change to the dtActivo table behind
' dgActivo, and then refresh the totals with MuestraTotalesActivo. The cached report classes share
' one pattern: they build a fresh report, report themselves as cacheable, supply no custom cache
' key, do not share database logon info, and use the default timeout.
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmLegajosConceptosMensualesPorLegajo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the Activo dialog for the selected periods and writes the chosen Activo value and
    ''' comment to each selected month, both in the database and in dtActivo.
    ''' </summary>
    Private Sub cmdModificarActivo_Click(sender As Object, e As EventArgs) Handles cmdModificarActivo.Click
        Dim frm As frmLegajosConceptosMensualesPorLegajoActivo
        Dim desdeAnio As Short
        Dim desdeMes As Short
        Dim hastaAnio As Short
        Dim hastaMes As Short
        Dim anio As Short
        Dim mes As Short
        Dim i As Integer
        Dim f_modi As Date

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        If Not ValidaDatos() Then
            Exit Sub
        End If

        ' Both a current row and at least one selected row are required, because the period range
        ' below is built from the selection.
        If IsNothing(dgActivo.CurrentRow) OrElse dgActivo.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The form's default instance is used rather than a new one, and it is closed and disposed
        ' at the end of this method.
        frm = frmLegajosConceptosMensualesPorLegajoActivo
        frm.legajo = Long.Parse(txtLegajo.Text)
        frm.codigo = Integer.Parse(txtCodigo.Text)
        ' Desde and Hasta are the earliest and latest periods among the selected rows, whatever
        ' order the SelectedRows collection lists them in. Only the selected months are written.
        frm.txtDesde.Text = PeriodoExtremo(dgActivo, "dgcPeriodoActivo", False)
        frm.txtHasta.Text = PeriodoExtremo(dgActivo, "dgcPeriodoActivo", True)
        ' Clearing the index means nothing is preselected. When saving, only index 1 counts as
        ' active, so any other choice, including none, is stored as False.
        frm.txtActivo.SelectedIndex = -1
        frm.txtComentarios.Text = ""
        ' The range fields are locked so the user cannot widen the period past what was selected
        ' in the grid.
        frm.txtDesde.Enabled = False
        frm.txtHasta.Enabled = False
        frm.ShowDialog()
        If Not frm.cancelado Then
            ' A single timestamp is taken before the loop, so every month saved in this pass gets
            ' the same f_modi in the database and in the grid.
            f_modi = Date.Now
            Try
                desdeAnio = GetAnioPeriodo(frm.txtDesde.Text)
                desdeMes = GetMesPeriodo(frm.txtDesde.Text)
                hastaAnio = GetAnioPeriodo(frm.txtHasta.Text)
                hastaMes = GetMesPeriodo(frm.txtHasta.Text)

                'graba los datos en la tabla
                For i = 1 To DateDiff(DateInterval.Month, DateSerial(desdeAnio, desdeMes, 1), DateSerial(hastaAnio, hastaMes, 1)) + 1
                    ' The loop count is the month difference plus one. For example, from month 11
                    ' of one year to month 2 of the next, DateDiff gives 3, so the loop runs 4
                    ' times. DateSerial rolls month 13 over to month 1 of the next year, so Year
                    ' and Month give the real period.
                    anio = Year(DateSerial(desdeAnio, desdeMes + i - 1, 1))
                    mes = Month(DateSerial(desdeAnio, desdeMes + i - 1, 1))
                    ' Months inside the range that are not among the selected rows are skipped, so
                    ' a selection with gaps leaves the unselected months unchanged.
                    If Not PeriodoSeleccionado(dgActivo, "dgcPeriodoActivo", anio, mes) Then Continue For
                    ' The database is written before the local row. If a later month throws, the
                    ' months already written stay saved, and the Catch only shows the message.
                    oLEGAJOS_CONCEPTOS_MENSUALES_ACTIVO.UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO(Long.Parse(txtLegajo.Text),
                                                                                    anio,
                                                                                    mes,
                                                                                    Integer.Parse(txtCodigo.Text),
                                                                                    IIf(frm.txtActivo.SelectedIndex = 1, True, False),
                                                                                    frm.txtComentarios.Text,
                                                                                    f_modi)
                    ' Find looks the row up by its "yyyy/MM" period string, so dtActivo must have
                    ' that column as its primary key. If no row matches, r is Nothing and the next
                    ' line throws into the Catch.
                    Dim r As DataRow = dtActivo.Rows.Find(Format(DateSerial(anio, mes, 1), "yyyy/MM"))
                    ' The concept description is re-read for each month, so the grid shows its
                    ' current text alongside the new values.
                    r("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
                    r("activo") = IIf(frm.txtActivo.SelectedIndex = 1, True, False)
                    r("comentarios") = frm.txtComentarios.Text
                    r("f_modi") = f_modi
                Next i


                MuestraTotalesActivo()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ' Close and Dispose run whether the dialog was cancelled or saved.
        frm.Close()
        frm.Dispose()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Deletes every selected period of this legajo and code from the database and from dtActivo,
    ''' after the user confirms. It then repositions the cursor, updates the tab caption and
    ''' refreshes the totals.
    ''' </summary>
    Private Sub cmdBorrarActivo_Click(sender As Object, e As EventArgs) Handles cmdBorrarActivo.Click
        Dim i As Integer

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        If Not ValidaDatos() Then
            Exit Sub
        End If

        If dgActivo.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The dialog defaults to Button2 (No), so pressing Enter does not delete.
        If MessageBox.Show("Está seguro que desea eliminar " & dgActivo.SelectedRows.Count & " registros ?",
                         "ATENCION",
                         MessageBoxButtons.YesNo,
                         MessageBoxIcon.Question,
                         MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' The current row's index is saved before deleting, so the cursor can be put back near the
        ' same place afterwards.
        i = dgActivo.CurrentRow.Index
        Try
            ' For each selected row, the database row is deleted first, then the matching dtActivo
            ' row, found by its period key. A failure stops the loop, and the rows already handled
            ' stay deleted.
            For Each row As DataGridViewRow In dgActivo.SelectedRows
                oLEGAJOS_CONCEPTOS_MENSUALES_ACTIVO.DELETE_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO(Long.Parse(txtLegajo.Text),
                                                                                GetAnioPeriodo(row.Cells("dgcPeriodoActivo").Value.ToString),
                                                                                GetMesPeriodo(row.Cells("dgcPeriodoActivo").Value.ToString),
                                                                                Integer.Parse(txtCodigo.Text))
                dtActivo.Rows.Remove(dtActivo.Rows.Find(row.Cells("dgcPeriodoActivo").Value.ToString))
            Next
            ' If the saved index still exists, that row is selected again. Otherwise the last
            ' remaining row is selected. With an empty grid, the current cell is left as it is.
            If dgActivo.Rows.Count - 1 >= i Then
                dgActivo.CurrentCell = dgActivo.Rows.Item(i).Cells(0)
            Else
                If dgActivo.Rows.Count > 0 Then
                    dgActivo.CurrentCell = dgActivo.Rows.Item(dgActivo.Rows.Count - 1).Cells(0)
                End If
            End If
            ' The tab caption shows the remaining row count, and drops the count when the table is
            ' empty.
            If dtActivo.Rows.Count > 0 Then
                TabControl1.TabPages.Item("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"
            Else
                TabControl1.TabPages.Item("TabPageActivo").Text = "Activo"
            End If

            MuestraTotalesActivo()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Builds the Activo report for the legajo and code in the text boxes and shows it, maximized,
    ''' in the shared report viewer.
    ''' </summary>
    Private Sub cmdImprimirActivo_Click(sender As Object, e As EventArgs) Handles cmdImprimirActivo.Click
        Dim rep As crLegajosConceptosMensualesPorLegajoActivo

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        If Not ValidaDatos() Then
            Exit Sub
        End If

        rep = New crLegajosConceptosMensualesPorLegajoActivo
        ' Only the report's first data source connection is pointed at the configured server,
        ' database and credentials.
        rep.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rep.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        ' In the Crystal engine, Refresh clears parameter values, so the three parameters are
        ' assigned after it and after VerifyDatabase.
        rep.Refresh()
        rep.VerifyDatabase()
        rep.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        rep.SetParameterValue("LEGAJO", txtLegajo.Text)
        rep.SetParameterValue("CODIGO", txtCodigo.Text)

        ' The viewer is shown without blocking, and the report object is left attached to it
        ' rather than disposed here.
        frmReportesViewer.crv.ReportSource = rep
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - Activo"
        frmReportesViewer.Show()
    End Sub

End Class

''' <summary>
''' Component that Crystal's report caching uses to create and describe the "PorPeriodoIncluir"
''' report. Its settings are fixed: the property setters are empty.
''' </summary>
<Drawing.ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedcrLegajosConceptosMensualesPorPeriodoIncluir
    Inherits Component
    Implements ICachedReport

#Region " ICachedReport Members "

    ''' <summary>
    ''' Returns a new report instance on every call and passes this component's Site on to it.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport

        Dim rpt As crLegajosConceptosMensualesPorPeriodoIncluir = New crLegajosConceptosMensualesPorPeriodoIncluir
        rpt.Site = Me.Site
        Return rpt

    End Function

    ''' <summary>
    ''' Returns Nothing, so this class supplies no customized cache key for any request.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey

        Return Nothing

    End Function

    ''' <summary>
    ''' The getter always returns True, and the empty setter ignores any value that is assigned.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable

        Get
            Return True
        End Get

        Set(ByVal Value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Always False, so the report does not share database logon info. Assignments are ignored.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo

        Get
            Return False
        End Get

        Set(ByVal Value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Always the library's default timeout. The empty setter cannot change it.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut

        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get

        Set(ByVal Value As TimeSpan)
        End Set
    End Property

#End Region

End Class
''' <summary>
''' Same caching component pattern as the class above, for the "PorPeriodoImporte" report.
''' </summary>
<Drawing.ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedcrLegajosConceptosMensualesPorPeriodoImporte
    Inherits Component
    Implements ICachedReport

#Region " ICachedReport Members "

    ''' <summary>
    ''' Creates a new report on each call, carrying over this component's Site.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport

        Dim rpt As crLegajosConceptosMensualesPorPeriodoImporte = New crLegajosConceptosMensualesPorPeriodoImporte
        rpt.Site = Me.Site
        Return rpt

    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey

        Return Nothing

    End Function

    ''' <summary>
    ''' Fixed at True. The setter discards its value.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable

        Get
            Return True
        End Get

        Set(ByVal Value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Fixed at False. Logon info is not shared, and the setter has no effect.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo

        Get
            Return False
        End Get

        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut

        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get

        Set(ByVal Value As TimeSpan)
        End Set
    End Property

#End Region

End Class
''' <summary>
''' Same caching component pattern, for the "PorPeriodoPrecio" report.
''' </summary>
<Drawing.ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedcrLegajosConceptosMensualesPorPeriodoPrecio
    Inherits Component
    Implements ICachedReport

#Region " ICachedReport Members "

    ''' <summary>
    ''' Creates a new report instance per call, sited like this component.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport

        Dim rpt As crLegajosConceptosMensualesPorPeriodoPrecio = New crLegajosConceptosMensualesPorPeriodoPrecio
        rpt.Site = Me.Site
        Return rpt

    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey

        Return Nothing

    End Function

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable

        Get
            Return True
        End Get

        Set(ByVal Value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Fixed at False, and the setter is ignored.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo

        Get
            Return False
        End Get

        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut

        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get

        Set(ByVal Value As TimeSpan)
        End Set
    End Property

#End Region

End Class
''' <summary>
''' Same caching component pattern, for the per-legajo "Cantidad" report.
''' </summary>
<Drawing.ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedcrLegajosConceptosMensualesPorLegajoCantidad
    Inherits Component
    Implements ICachedReport

#Region " ICachedReport Members "

    ''' <summary>
    ''' Creates a new report on each call, with this component's Site copied onto it.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport

        Dim rpt As crLegajosConceptosMensualesPorLegajoCantidad = New crLegajosConceptosMensualesPorLegajoCantidad
        rpt.Site = Me.Site
        Return rpt

    End Function

    ''' <summary>
    ''' Supplies no custom key, returning Nothing for every request.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey

        Return Nothing

    End Function

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable

        Get
            Return True
        End Get

        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo

        Get
            Return False
        End Get

        Set(ByVal Value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Returns the default timeout constant. Assigned values are dropped.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut

        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get

        Set(ByVal Value As TimeSpan)
        End Set
    End Property

#End Region

End Class
