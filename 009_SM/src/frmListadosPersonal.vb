Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Padrón of the employees, ungrouped or grouped by area, category, agreement or service
''' situation, printed on the crPadron_* reports or exported to Excel. Only the checked groups
''' are listed; with every group checked no filter is added.
''' </summary>
Public Class frmListadosPersonal

    ''' <summary>
    ''' Places the form at the top-left corner, then fills the four grouping lists over one shared
    ''' connection. If any query fails, the error is shown and the lists not yet filled stay empty.
    ''' </summary>
    Private Sub frmListadosPersonal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Try
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()
                Llenar(lvAreas, cn, "SELECT CODIGO, DESCRIPCION FROM AREAS ORDER BY CODIGO")
                Llenar(lvCategorias, cn, "SELECT CODIGO, DESCRIPCION FROM CATEGORIAS ORDER BY CODIGO")
                Llenar(lvConvenios, cn, "SELECT CODIGO, DESCRIPCION FROM CONVENIOS ORDER BY CODIGO")
                Llenar(lvSituacion, cn, "SELECT CODIGO, DESCRIPCION FROM SITUACIONES_REVISTA ORDER BY CODIGO")
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' SubItems(1) holds the code and SubItems(2) the description; every item starts checked.
    ''' </summary>
    Private Sub Llenar(lv As ListView, cn As SqlConnection, sql As String)
        Dim dt As New DataTable
        Using da As New SqlDataAdapter(sql, cn)
            da.Fill(dt)
        End Using
        ' Cleared first, so a second call replaces the items instead of adding duplicates.
        lv.Items.Clear()
        For Each dr As DataRow In dt.Rows
            ' The first column is left blank and carries only the check box, which is why the code
            ' is read from SubItems(1) everywhere else.
            Dim lvi As ListViewItem = lv.Items.Add("")
            lvi.SubItems.Add(dr("codigo").ToString)
            lvi.SubItems.Add(dr("descripcion").ToString)
            lvi.Checked = True
        Next
    End Sub

    ''' <summary>
    ''' The list of the selected tab, or Nothing on the ungrouped tab.
    ''' </summary>
    Private Function ListaActual() As ListView
        ' Matches on the tab's Name rather than its caption, so renaming a tab page in the
        ' designer sends it to the ungrouped path. There no list is returned, no selection is
        ' checked and no group filter is added.
        Select Case tc.SelectedTab.Name
            Case "TabPageArea" : Return lvAreas
            Case "TabPageCategoria" : Return lvCategorias
            Case "TabPageConvenio" : Return lvConvenios
            Case "TabPageSituacion" : Return lvSituacion
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' The field each grouping filters on: the report formula field and the SQL column.
    ''' </summary>
    Private Function CampoGrupo(ByRef campoSQL As String) As String
        ' The SQL column comes back through the ByRef argument and the report field as the return
        ' value. Agreement is reached through CATEGORIAS, so both the report and the query need
        ' that table joined. On the ungrouped tab both are empty.
        Select Case tc.SelectedTab.Name
            Case "TabPageArea"
                campoSQL = "LEGAJOS.CODIGO_AREA"
                Return "{LEGAJOS.CODIGO_AREA}"
            Case "TabPageCategoria"
                campoSQL = "LEGAJOS.CODIGO_CATEGORIA"
                Return "{LEGAJOS.CODIGO_CATEGORIA}"
            Case "TabPageConvenio"
                campoSQL = "CATEGORIAS.CODIGO_CONVENIO"
                Return "{CATEGORIAS.CODIGO_CONVENIO}"
            Case "TabPageSituacion"
                campoSQL = "LEGAJOS.CODIGO_SITUACION"
                Return "{LEGAJOS.CODIGO_SITUACION}"
        End Select
        campoSQL = ""
        Return ""
    End Function

    ''' <summary>
    ''' False, with a message, when the selected grouping has nothing checked.
    ''' </summary>
    Private Function SeleccionOk() As Boolean
        Dim lista As ListView = ListaActual()
        ' The ungrouped tab has no list, so it always passes.
        If lista IsNot Nothing AndAlso lista.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click
        ' Without print permission for this listing, the handler returns before building anything.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "PERSONAL") Then Exit Sub
        If Not SeleccionOk() Then Exit Sub

        ' The record selection combines the active-only box and the checked groups; the codes are
        ' numbers, so they go unquoted.
        Dim formula As String = ""
        If chkActivos.Checked Then formula = "{LEGAJOS.ACTIVO} = True"
        Dim campoSQL As String = ""
        Dim campo As String = CampoGrupo(campoSQL)
        Dim lista As ListView = ListaActual()
        ' When every item is checked, the filter is skipped, so the report also shows employees
        ' whose group code matches none of the listed ones.
        If lista IsNot Nothing AndAlso lista.CheckedItems.Count <> lista.Items.Count Then
            Dim grupos As New List(Of String)
            For Each lvi As ListViewItem In lista.CheckedItems
                ' Long.Parse also normalises the code, so a list text of "007" becomes "= 7". For
                ' example, with active-only checked and areas 3 and 7 checked, the formula is
                ' "{LEGAJOS.ACTIVO} = True AND ({LEGAJOS.CODIGO_AREA} = 3 OR {LEGAJOS.CODIGO_AREA}
                ' = 7)".
                grupos.Add(campo & " = " & Long.Parse(lvi.SubItems(1).Text).ToString)
            Next
            formula = If(formula = "", "", formula & " AND ") & "(" & String.Join(" OR ", grupos) & ")"
        End If

        Cursor = Cursors.WaitCursor
        Try
            Dim oReporte As ReportClass
            ' Each grouping tab has its own report layout. Any other tab, including the ungrouped
            ' one, gets the plain padron.
            Select Case tc.SelectedTab.Name
                Case "TabPageArea" : oReporte = New crPadron_agrupado_area
                Case "TabPageCategoria" : oReporte = New crPadron_agrupado_categoria
                Case "TabPageConvenio" : oReporte = New crPadron_agrupado_convenio
                Case "TabPageSituacion" : oReporte = New crPadron_agrupado_situacion
                Case Else : oReporte = New crPadron_no_agrupado
            End Select
            ' The report is pointed at the configured server, database and login before Refresh
            ' and VerifyDatabase, so they work against that database and not the one saved in the
            ' report.
            oReporte.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            oReporte.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            oReporte.Refresh()
            oReporte.VerifyDatabase()
            oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
            oReporte.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
            oReporte.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
            ' An empty formula leaves the report unfiltered, as happens when active-only is off
            ' and all groups are checked.
            oReporte.RecordSelectionFormula = formula
            frmReportesViewer.WindowState = FormWindowState.Maximized
            ' The report opens in the shared viewer form, titled with this form's caption and the
            ' tab caption.
            frmReportesViewer.crv.ReportSource = oReporte
            frmReportesViewer.Text = Me.Text & " - " & tc.SelectedTab.Text
            frmReportesViewer.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Reached after the Catch as well, so the cursor returns to normal even when the report
        ' fails.
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' One row per employee with the descriptions of his area, category, agreement and
    ''' situation, ordered by the selected grouping and then by name.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExcelToolStripButton.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "PERSONAL") Then Exit Sub
        If Not SeleccionOk() Then Exit Sub

        Dim campoSQL As String = ""
        ' Only the SQL column is needed here; the report field that is returned is discarded.
        CampoGrupo(campoSQL)
        Dim dt As New DataTable
        Cursor = Cursors.WaitCursor
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd As New SqlCommand()
                cmd.Connection = cn
                ' The "1 = 1" seed lets each later condition be appended with " AND " without
                ' checking whether it is the first.
                Dim where As String = "1 = 1"
                If chkActivos.Checked Then
                    where &= " AND LEGAJOS.ACTIVO = @ACTIVO"
                    cmd.Parameters.AddWithValue("@ACTIVO", True)
                End If
                Dim lista As ListView = ListaActual()
                If lista IsNot Nothing AndAlso lista.CheckedItems.Count <> lista.Items.Count Then
                    Dim nombres As New List(Of String)
                    For Each lvi As ListViewItem In lista.CheckedItems
                        ' One numbered parameter per checked code. For example, areas 3 and 7 give
                        ' "LEGAJOS.CODIGO_AREA IN (@G0, @G1)". The codes are passed as values, and
                        ' only the column name from CampoGrupo is concatenated into the text.
                        Dim p As String = "@G" & nombres.Count.ToString
                        nombres.Add(p)
                        cmd.Parameters.AddWithValue(p, Long.Parse(lvi.SubItems(1).Text))
                    Next
                    where &= " AND " & campoSQL & " IN (" & String.Join(", ", nombres) & ")"
                End If
                ' LEFT JOINs keep employees whose area, category, agreement or situation has no
                ' matching row, with an empty description. Ordering by the group column first
                ' keeps each group together, for example "LEGAJOS.CODIGO_AREA, LEGAJOS.NOMBRE". On
                ' the ungrouped tab only "LEGAJOS.NOMBRE" is used.
                cmd.CommandText = "SELECT LEGAJOS.LEGAJO, LEGAJOS.NOMBRE, LEGAJOS.CUIL, LEGAJOS.NUMERO_DOCUMENTO, LEGAJOS.INGRESO, LEGAJOS.EGRESO, " &
                                  "AREAS.DESCRIPCION AS AREA, CATEGORIAS.DESCRIPCION AS CATEGORIA, CONVENIOS.DESCRIPCION AS CONVENIO, SITUACIONES_REVISTA.DESCRIPCION AS SITUACION " &
                                  "FROM LEGAJOS LEFT JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA " &
                                  "LEFT JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA " &
                                  "LEFT JOIN CONVENIOS ON CONVENIOS.CODIGO = CATEGORIAS.CODIGO_CONVENIO " &
                                  "LEFT JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LEGAJOS.CODIGO_SITUACION " &
                                  "WHERE " & where & " ORDER BY " & If(campoSQL = "", "", campoSQL & ", ") & "LEGAJOS.NOMBRE"
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
        End Using
        Cursor = Cursors.Default

        ' The subtitle is the tab caption in upper case, with " - SOLO ACTIVOS" added when the
        ' active-only box is checked.
        ExportarTabla(dt, SaveDlg, "PERSONAL", "PADRON DE PERSONAL", tc.SelectedTab.Text.ToUpper & If(chkActivos.Checked, " - SOLO ACTIVOS", ""))
    End Sub

    Private Sub SeleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles SeleccionarTodoToolStripButton.Click
        Dim lista As ListView = ListaActual()
        ' On the ungrouped tab there is no list to check or uncheck.
        If lista Is Nothing Then Exit Sub
        ' Checking everything again removes the group filter from both the report and the export.
        For Each lvi As ListViewItem In lista.Items
            lvi.Checked = True
        Next
    End Sub

    Private Sub DeseleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        Dim lista As ListView = ListaActual()
        If lista Is Nothing Then Exit Sub
        ' After this, printing or exporting is refused by SeleccionOk until at least one item is
        ' checked again.
        For Each lvi As ListViewItem In lista.Items
            lvi.Checked = False
        Next
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
