' Lists leave rows from LEGAJOS_LICENCIAS that fall inside two date ranges, one on DESDE and one
' on HASTA, plus an optional SQL filter, and shows them on screen or as a printed report; the
' Excel export instead lists rows from LEGAJOS_EVENTOS. On load the four date boxes are seeded
' with the table's extreme dates, and ActualizaLV fills lvLegajos with the legajos that have at
' least one matching row. Editing a date box clears lvActualizados, and leaving that box reloads
' the list, so the list stays in step with the dates. Every toolbar action checks the print
' permission and ValidaDatos first, then branches on the tab index of tb: index 0 works on the
' checked legajos, index 1 on all matching rows. FiltroSelect and TituloFiltro are shared by every
' query, report and export.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Public Class frmListadosMovimientosEventos_licencias
    Dim FiltroSelect As String = "1 = 1"
    ''' <summary>
    ''' Caption for the active filter, passed to the reports as FILTRO. Empty means the user has not
    ''' been asked for it yet. FiltrosToolStripDropDownButton_Click clears it when a new filter is
    ''' picked, so the prompt appears once per filter.
    ''' </summary>
    Dim TituloFiltro As String = ""
    ''' <summary>
    ''' True once ActualizaLV has finished a load. Any date box's TextChanged sets it False, and the
    ''' LostFocus handlers reload only while it is False, so moving through unchanged boxes does not
    ''' requery.
    ''' </summary>
    Dim lvActualizados As Boolean = False

    ''' <summary>
    ''' Seeds the four date boxes with MIN and MAX of DESDE and HASTA, so by default every row in
    ''' the table is inside the ranges. An aggregate over an empty table returns one row holding
    ''' NULL, so the DBNull check leaves the box blank. ActualizaLV then exits at its first TryParse
    ''' and the list stays empty. Setting Text here fires TextChanged and clears lvActualizados, and
    ''' ActualizaLV sets it again.
    ''' </summary>
    Private Sub frmListadosMovimientosEventos_licencias_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim dr As SqlDataReader

        ' One connection serves all four commands. Each reader is closed before the next command
        ' runs because a connection allows only one open reader unless multiple active result sets
        ' are enabled.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using cm As New SqlCommand("SELECT MIN(DESDE) FROM LEGAJOS_LICENCIAS", cn)
                dr = cm.ExecuteReader
                If dr.Read Then
                    If dr(0) IsNot DBNull.Value Then
                        txtFecha_desde_desde.Text = Format(dr(0), "dd/MM/yyyy")
                    End If
                End If
                dr.Close()
            End Using

            Using cm As New SqlCommand("SELECT MAX(DESDE) FROM LEGAJOS_LICENCIAS", cn)
                dr = cm.ExecuteReader
                If dr.Read Then
                    If dr(0) IsNot DBNull.Value Then
                        txtFecha_desde_hasta.Text = Format(dr(0), "dd/MM/yyyy")
                    End If
                End If
                dr.Close()
            End Using

            Using cm As New SqlCommand("SELECT MIN(HASTA) FROM LEGAJOS_LICENCIAS", cn)
                dr = cm.ExecuteReader
                If dr.Read Then
                    If dr(0) IsNot DBNull.Value Then
                        txtFecha_hasta_desde.Text = Format(dr(0), "dd/MM/yyyy")
                    End If
                End If
                dr.Close()
            End Using

            Using cm As New SqlCommand("SELECT MAX(HASTA) FROM LEGAJOS_LICENCIAS", cn)
                dr = cm.ExecuteReader
                If dr.Read Then
                    If dr(0) IsNot DBNull.Value Then
                        txtFecha_hasta_hasta.Text = Format(dr(0), "dd/MM/yyyy")
                    End If
                End If
                dr.Close()
            End Using
        End Using

        ' Runs after the connection above is disposed; ActualizaLV opens its own. Passing True
        ' makes every listed legajo start checked.
        ActualizaLV(True)
    End Sub

    ''' <summary>
    ''' Selecting all text on focus lets typing replace the whole date. The other three date boxes
    ''' get the same handler below.
    ''' </summary>
    Private Sub txtDesde_desde_GotFocus(sender As Object, e As System.EventArgs) Handles txtFecha_desde_desde.GotFocus
        txtFecha_desde_desde.SelectAll()
    End Sub

    ''' <summary>
    ''' Keystrokes in each date box go through Comunes.KeyPressed in its Entero mode, which decides
    ''' which keys are kept.
    ''' </summary>
    Private Sub txtDesde_hata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_desde_desde.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDesde_hasta_GotFocus(sender As Object, e As System.EventArgs) Handles txtFecha_desde_hasta.GotFocus
        txtFecha_desde_hasta.SelectAll()
    End Sub

    Private Sub txtDesde_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_desde_hasta.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtHasta_desde_GotFocus(sender As Object, e As System.EventArgs) Handles txtFecha_hasta_desde.GotFocus
        txtFecha_hasta_desde.SelectAll()
    End Sub

    Private Sub txtHasta_hata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_hasta_desde.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtHasta_hasta_GotFocus(sender As Object, e As System.EventArgs) Handles txtFecha_hasta_hasta.GotFocus
        txtFecha_hasta_hasta.SelectAll()
    End Sub

    Private Sub txtHasta_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_hasta_hasta.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Marks the legajo list stale; the matching LostFocus handler performs the reload.
    ''' </summary>
    Private Sub txtFecha_hasta_hasta_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFecha_hasta_hasta.TextChanged
        lvActualizados = False
    End Sub

    Private Sub txtFecha_hasta_desde_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFecha_hasta_desde.TextChanged
        lvActualizados = False
    End Sub

    ''' <summary>
    ''' Opens an on-screen view instead of a printed report. The user must hold the print permission
    ''' and all four dates must parse. The active tab picks the per-legajo view or the ungrouped
    ''' view.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - EVENTOS") Then
            If ValidaDatos() Then
                Select Case tb.SelectedIndex
                    Case 0
                        ' The per-legajo view needs at least one checked legajo. Without one it
                        ' warns and stops before any form is touched.
                        If lvLegajos.CheckedItems.Count = 0 Then
                            MessageBox.Show("Marque uno o mas legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If

                        ' Copies the checked items into a typed FILTRO_LEGAJOS table for the view.
                        ' SubItems(1) holds the legajo number and SubItems(2) the name, the layout
                        ' that ActualizaLV builds. Long.Parse would throw if that column held
                        ' anything other than a number.
                        Dim FiltroLegajos As New DataSetListadosMovimientos_licencias.FILTRO_LEGAJOSDataTable

                        Dim FiltroLegajosRow As DataSetListadosMovimientos_licencias.FILTRO_LEGAJOSRow

                        For Each oListviewItem As ListViewItem In lvLegajos.CheckedItems
                            FiltroLegajosRow = FiltroLegajos.NewFILTRO_LEGAJOSRow
                            FiltroLegajosRow.LEGAJO = Long.Parse(oListviewItem.SubItems(1).Text)
                            FiltroLegajosRow.NOMBRE = oListviewItem.SubItems(2).Text
                            FiltroLegajos.Rows.Add(FiltroLegajosRow)
                        Next

                        ' Uses the form's default instance: properties are set before ShowDialog,
                        ' and Dispose afterwards means the next access builds a fresh instance
                        ' with no leftover state. ValidaDatos has already run TryParse on each
                        ' box, so these Date.Parse calls get texts that parsed there.
                        With frmListadosMovimientosEventos_licencias_pantalla_por_legajo
                            .FiltroLegajos = FiltroLegajos
                            .FiltroSelect = FiltroSelect
                            .fecha_desde_desde = Date.Parse(txtFecha_desde_desde.Text)
                            .fecha_desde_hasta = Date.Parse(txtFecha_desde_hasta.Text)
                            .fecha_hasta_desde = Date.Parse(txtFecha_hasta_desde.Text)
                            .fecha_hasta_hasta = Date.Parse(txtFecha_hasta_hasta.Text)
                            .ShowDialog()
                            .Dispose()
                        End With

                    Case 1
                        ' Same hand-off as the per-legajo view, without a legajo table, so the
                        ' ungrouped view is not limited to checked items.
                        With frmListadosMovimientosEventos_licencias_pantalla_no_agrupado
                            .FiltroSelect = FiltroSelect
                            .fecha_desde_desde = Date.Parse(txtFecha_desde_desde.Text)
                            .fecha_desde_hasta = Date.Parse(txtFecha_desde_hasta.Text)
                            .fecha_hasta_desde = Date.Parse(txtFecha_hasta_desde.Text)
                            .fecha_hasta_hasta = Date.Parse(txtFecha_hasta_hasta.Text)
                            .ShowDialog()
                            .Dispose()
                        End With

                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the list before reloading. If any date does not parse, for example a box left blank,
    ''' ActualizaLV exits early, so the list stays empty and lvActualizados stays False. The next
    ''' LostFocus then tries again.
    ''' </summary>
    Private Sub txtFecha_desde_desde_LostFocus(sender As Object, e As System.EventArgs) Handles txtFecha_desde_desde.LostFocus
        If lvActualizados = False Then
            lvLegajos.Items.Clear()
            ActualizaLV(True)
        End If
    End Sub

    Private Sub txtFecha_desde_hasta_LostFocus(sender As Object, e As System.EventArgs) Handles txtFecha_desde_hasta.LostFocus
        If lvActualizados = False Then
            lvLegajos.Items.Clear()
            ActualizaLV(True)
        End If
    End Sub

    Private Sub txtFecha_hasta_desde_LostFocus(sender As Object, e As System.EventArgs) Handles txtFecha_hasta_desde.LostFocus
        If lvActualizados = False Then
            lvLegajos.Items.Clear()
            ActualizaLV(True)
        End If
    End Sub

    Private Sub txtFecha_hasta_hasta_LostFocus(sender As Object, e As System.EventArgs) Handles txtFecha_hasta_hasta.LostFocus
        If lvActualizados = False Then
            lvLegajos.Items.Clear()
            ActualizaLV(True)
        End If
    End Sub

    ''' <summary>
    ''' Same staleness flag as the other two TextChanged handlers; all four date boxes share it.
    ''' </summary>
    Private Sub txtFecha_desde_desde_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFecha_desde_desde.TextChanged
        lvActualizados = False
    End Sub

    Private Sub txtFecha_desde_hasta_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFecha_desde_hasta.TextChanged
        lvActualizados = False
    End Sub

    ''' <summary>
    ''' Builds a report from LEGAJOS_LICENCIAS rows loaded into a typed dataset and shows it
    ''' maximized in frmReportesViewer. Tab 0 loads the checked legajos one by one; tab 1 loads
    ''' everything that matches.
    ''' </summary>
    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Dim crListadoMovimientosEventos_licencias_agrupado_por_legajo As crListadosMovimientosEventos_licencias_agrupado_por_legajo
        Dim crListadoMovimientosEventos_licencias_no_agrupado As crListadosMovimientosEventos_licencias_no_agrupado
        Dim ds As DataSetListadosMovimientos_licencias
        Dim CANCELADO As Boolean

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - EVENTOS") = False Then Exit Sub

        If ValidaDatos() = False Then Exit Sub

        ' A filter other than "1 = 1" with no caption yet triggers frmFiltros to ask for one.
        ' Cancelling aborts the print and leaves TituloFiltro empty, so the prompt returns next
        ' time. With no filter the caption stays empty.
        If FiltroSelect <> "1 = 1" And TituloFiltro = "" Then
            With frmFiltros
                .ShowDialog()
                If .cancelado = False Then
                    CANCELADO = False
                    TituloFiltro = .txtConjunto.Text
                Else
                    CANCELADO = True
                End If
                .Dispose()
            End With

            If CANCELADO Then
                Exit Sub
            End If
        End If

        ' One dataset collects every Fill below, so the report sees the combined rows.
        ds = New DataSetListadosMovimientos_licencias

        Select Case tb.SelectedIndex
            Case 0
                ' Checked before any query runs, so nothing is loaded when no legajo is marked.
                If lvLegajos.CheckedItems.Count = 0 Then
                    MessageBox.Show("Marque el o los legajos que desea inclur.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' Opens one connection and runs one query per checked legajo. Each Fill appends to
                ' the same ds.LEGAJOS_LICENCIAS, so three checked legajos give three queries whose
                ' rows end up together in one table.
                For Each oListviewItem As ListViewItem In lvLegajos.CheckedItems
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()
                        ' A row matches only if DESDE lies in the first range and HASTA lies in
                        ' the second, with both bounds inclusive. This is the same condition
                        ' ActualizaLV uses, so every listed legajo has at least one row here
                        ' unless the data changed in between.
                        Dim SQL As String = "SELECT * FROM LEGAJOS_LICENCIAS " & _
                        "WHERE LEGAJO = @LEGAJO AND " & _
                        "DESDE >= @DESDE_DESDE AND " & _
                        "DESDE <= @DESDE_HASTA AND " & _
                        "HASTA >= @HASTA_DESDE AND " & _
                        "HASTA <= @HASTA_HASTA AND " & FiltroSelect

                        Using da As New SqlClient.SqlDataAdapter(SQL, cn)
                            da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(oListviewItem.SubItems(1).Text))
                            da.SelectCommand.Parameters.AddWithValue("@DESDE_DESDE", Date.Parse(txtFecha_desde_desde.Text))
                            da.SelectCommand.Parameters.AddWithValue("@DESDE_HASTA", Date.Parse(txtFecha_desde_hasta.Text))
                            da.SelectCommand.Parameters.AddWithValue("@HASTA_DESDE", Date.Parse(txtFecha_hasta_desde.Text))
                            da.SelectCommand.Parameters.AddWithValue("@HASTA_HASTA", Date.Parse(txtFecha_hasta_hasta.Text))
                            da.Fill(ds.LEGAJOS_LICENCIAS)
                        End Using
                    End Using
                Next

                ' A new report instance is created on each print. Its first connection is pointed
                ' at the configured server and database, and its LEGAJOS_LICENCIAS table is then
                ' replaced by the rows already in ds.
                crListadoMovimientosEventos_licencias_agrupado_por_legajo = New crListadosMovimientosEventos_licencias_agrupado_por_legajo

                crListadoMovimientosEventos_licencias_agrupado_por_legajo.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
                crListadoMovimientosEventos_licencias_agrupado_por_legajo.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
                crListadoMovimientosEventos_licencias_agrupado_por_legajo.Database.Tables("LEGAJOS_LICENCIAS").SetDataSource(ds.LEGAJOS_LICENCIAS)
                crListadoMovimientosEventos_licencias_agrupado_por_legajo.VerifyDatabase()
                ' The date parameters receive the boxes' text as typed, not the parsed dates, so
                ' the report header shows exactly what the user entered.
                crListadoMovimientosEventos_licencias_agrupado_por_legajo.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
                crListadoMovimientosEventos_licencias_agrupado_por_legajo.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
                crListadoMovimientosEventos_licencias_agrupado_por_legajo.SetParameterValue("DESDE_DESDE", txtFecha_desde_desde.Text)
                crListadoMovimientosEventos_licencias_agrupado_por_legajo.SetParameterValue("DESDE_HASTA", txtFecha_desde_hasta.Text)
                crListadoMovimientosEventos_licencias_agrupado_por_legajo.SetParameterValue("HASTA_DESDE", txtFecha_hasta_desde.Text)
                crListadoMovimientosEventos_licencias_agrupado_por_legajo.SetParameterValue("HASTA_HASTA", txtFecha_hasta_hasta.Text)
                crListadoMovimientosEventos_licencias_agrupado_por_legajo.SetParameterValue("FILTRO", TituloFiltro)
                crListadoMovimientosEventos_licencias_agrupado_por_legajo.SetParameterValue("NOMBRE_SOFTWARE", "Melrilia Sueldos y Jornales Municipal (SM)")

                ' The viewer's default instance is reused; only its report source and caption
                ' change per call.
                frmReportesViewer.WindowState = FormWindowState.Maximized
                frmReportesViewer.crv.ReportSource = crListadoMovimientosEventos_licencias_agrupado_por_legajo
                frmReportesViewer.Text = Text
                frmReportesViewer.ShowDialog()
            Case 1
                ' A single query without the LEGAJO condition, so the ungrouped report needs no
                ' checked items and ignores the list's check marks.
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cn.Open()

                    Dim SQL As String = "SELECT * FROM LEGAJOS_LICENCIAS " & _
                    "WHERE DESDE >= @DESDE_DESDE AND " & _
                    "DESDE <= @DESDE_HASTA AND " & _
                    "HASTA >= @HASTA_DESDE AND " & _
                    "HASTA <= @HASTA_HASTA AND " & FiltroSelect

                    Using da As New SqlClient.SqlDataAdapter(SQL, cn)
                        da.SelectCommand.Parameters.AddWithValue("@DESDE_DESDE", Date.Parse(txtFecha_desde_desde.Text))
                        da.SelectCommand.Parameters.AddWithValue("@DESDE_HASTA", Date.Parse(txtFecha_desde_hasta.Text))
                        da.SelectCommand.Parameters.AddWithValue("@HASTA_DESDE", Date.Parse(txtFecha_hasta_desde.Text))
                        da.SelectCommand.Parameters.AddWithValue("@HASTA_HASTA", Date.Parse(txtFecha_hasta_hasta.Text))
                        da.Fill(ds.LEGAJOS_LICENCIAS)
                    End Using
                End Using

                ' Built and bound the same way as the grouped report. Here VerifyDatabase runs
                ' before the data source is set.
                crListadoMovimientosEventos_licencias_no_agrupado = New crListadosMovimientosEventos_licencias_no_agrupado

                crListadoMovimientosEventos_licencias_no_agrupado.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
                crListadoMovimientosEventos_licencias_no_agrupado.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
                crListadoMovimientosEventos_licencias_no_agrupado.VerifyDatabase()
                crListadoMovimientosEventos_licencias_no_agrupado.Database.Tables("LEGAJOS_LICENCIAS").SetDataSource(ds.LEGAJOS_LICENCIAS)
                crListadoMovimientosEventos_licencias_no_agrupado.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
                crListadoMovimientosEventos_licencias_no_agrupado.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
                crListadoMovimientosEventos_licencias_no_agrupado.SetParameterValue("DESDE_DESDE", txtFecha_desde_desde.Text)
                crListadoMovimientosEventos_licencias_no_agrupado.SetParameterValue("DESDE_HASTA", txtFecha_desde_hasta.Text)
                crListadoMovimientosEventos_licencias_no_agrupado.SetParameterValue("HASTA_DESDE", txtFecha_hasta_desde.Text)
                crListadoMovimientosEventos_licencias_no_agrupado.SetParameterValue("HASTA_HASTA", txtFecha_hasta_hasta.Text)
                crListadoMovimientosEventos_licencias_no_agrupado.SetParameterValue("FILTRO", TituloFiltro)
                crListadoMovimientosEventos_licencias_no_agrupado.SetParameterValue("NOMBRE_SOFTWARE", "Melrilia Sueldos y Jornales Municipal (SM)")

                frmReportesViewer.WindowState = FormWindowState.Maximized
                frmReportesViewer.crv.ReportSource = crListadoMovimientosEventos_licencias_no_agrupado
                frmReportesViewer.Text = Text
                frmReportesViewer.ShowDialog()
        End Select
    End Sub

    ''' <summary>
    ''' Tries to parse each date box in order and stops at the first failure. It shows the error,
    ''' moves focus to that box and returns False. For example, with a valid first box and a bad
    ''' second box, focus lands on txtFecha_desde_hasta. The same message is used for all four
    ''' boxes.
    ''' </summary>
    Private Function ValidaDatos() As Boolean
        Dim d As Date

        If Date.TryParse(txtFecha_desde_desde.Text, d) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_desde_desde.Focus()
            Return False
        End If

        If Date.TryParse(txtFecha_desde_hasta.Text, d) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_desde_hasta.Focus()
            Return False
        End If

        If Date.TryParse(txtFecha_hasta_desde.Text, d) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_hasta_desde.Focus()
            Return False
        End If

        If Date.TryParse(txtFecha_hasta_hasta.Text, d) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_hasta_hasta.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Like printing, asks for a filter caption when a filter is active but has none. It then
    ''' dispatches on the tab. Both export routines repeat the permission and date checks
    ''' themselves.
    ''' </summary>
    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarExcelToolStripButton.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - EVENTOS") Then
            If ValidaDatos() Then
                If FiltroSelect <> "1 = 1" And TituloFiltro = "" Then
                    Dim CANCELADO As Boolean
                    With frmFiltros
                        .ShowDialog()
                        If .cancelado = False Then
                            CANCELADO = False
                            TituloFiltro = .txtConjunto.Text
                        Else
                            CANCELADO = True
                        End If
                        .Dispose()
                    End With

                    If CANCELADO Then
                        Exit Sub
                    End If
                End If

                Select Case tb.SelectedIndex
                    Case 0
                        ExportarExcelPorLegajo()
                    Case 1
                        ExportarExcelNoAgrupado()
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the legajo search with both active and terminated legajos ticked. On accept, its
    ''' SQL_WHERE replaces FiltroSelect and the list is reloaded with the new filter. The caption is
    ''' reset so the next print or export asks for one matching the new filter. Cancelling keeps the
    ''' previous filter.
    ''' </summary>
    Private Sub FiltrosToolStripDropDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltrosToolStripDropDownButton.Click
        With frmBuscarLegajos1
            .chkActivos.Checked = True
            .chkBajas.Checked = True
            .ShowDialog()

            If .Cancelado = False Then
                FiltroSelect = .SQL_WHERE
                ActualizaLV(True)
                TituloFiltro = ""
            End If

            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Reloads lvLegajos from legajos that have at least one LEGAJOS_LICENCIAS row inside both date
    ''' ranges and the current filter. It exits without touching the list or the flag if any date
    ''' fails to parse. The checked argument becomes each new item's check state; every caller in
    ''' this class passes True.
    ''' </summary>
    Private Sub ActualizaLV(ByVal checked As Boolean)
        Dim d As DateTime

        If Date.TryParse(txtFecha_desde_desde.Text, d) = False Then
            Exit Sub
        End If

        If Date.TryParse(txtFecha_desde_hasta.Text, d) = False Then
            Exit Sub
        End If

        If Date.TryParse(txtFecha_hasta_desde.Text, d) = False Then
            Exit Sub
        End If

        If Date.TryParse(txtFecha_hasta_hasta.Text, d) = False Then
            Exit Sub
        End If

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            ' INNER JOIN plus GROUP BY gives one row per legajo, even when it has several matching
            ' licences, ordered by name. FiltroSelect can therefore refer to LEGAJOS columns.
            Dim SQL As String = vbCrLf & _
            "            SELECT " & vbCrLf & _
            "            LEGAJOS.LEGAJO, " & vbCrLf & _
            "            LEGAJOS.NOMBRE " & vbCrLf & _
            "            FROM LEGAJOS INNER JOIN " & vbCrLf & _
            "            LEGAJOS_LICENCIAS ON LEGAJOS_LICENCIAS.LEGAJO = LEGAJOS.LEGAJO " & vbCrLf & _
            "            WHERE " & vbCrLf & _
            "            LEGAJOS_LICENCIAS.DESDE >= @DESDE_DESDE AND " & vbCrLf & _
            "            LEGAJOS_LICENCIAS.DESDE <= @DESDE_HASTA AND " & vbCrLf & _
            "            LEGAJOS_LICENCIAS.HASTA >= @HASTA_DESDE AND " & vbCrLf & _
            "            LEGAJOS_LICENCIAS.HASTA <= @HASTA_HASTA AND " & FiltroSelect & " " & vbCrLf & _
            "            GROUP BY " & vbCrLf & _
            "            LEGAJOS.LEGAJO, " & vbCrLf & _
            "            LEGAJOS.NOMBRE " & vbCrLf & _
            "            ORDER BY " & vbCrLf & _
            "            LEGAJOS.NOMBRE"

            Using da As New SqlDataAdapter(SQL, cn)
                ' CDate converts the text the same way as the TryParse checks above, so the boxes
                ' that passed those checks convert here.
                da.SelectCommand.Parameters.AddWithValue("@DESDE_DESDE", CDate(txtFecha_desde_desde.Text))
                da.SelectCommand.Parameters.AddWithValue("@DESDE_HASTA", CDate(txtFecha_desde_hasta.Text))
                da.SelectCommand.Parameters.AddWithValue("@HASTA_DESDE", CDate(txtFecha_hasta_desde.Text))
                da.SelectCommand.Parameters.AddWithValue("@HASTA_HASTA", CDate(txtFecha_hasta_hasta.Text))
                Dim dt As New DataTable
                da.Fill(dt)
                ' Clears the list again because some callers, such as Load and the filter button,
                ' do not clear it first.
                lvLegajos.Items.Clear()
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' The first column is left blank and the item carries the check box. Legajo
                    ' goes in SubItems(1) and name in SubItems(2), positions read by the print,
                    ' view and export code.
                    With lvLegajos.Items.Add("")
                        .SubItems.Add(dt.Rows(i)("legajo").ToString)
                        .SubItems.Add(dt.Rows(i)("nombre").ToString)
                        .Checked = [checked]
                    End With
                Next
            End Using

        End Using

        ' Set only after a complete load, because the early exits above must leave the flag False.
        lvActualizados = True
    End Sub

    ''' <summary>
    ''' Only changes check marks; the list's contents are not requeried.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click
        For Each Item As ListViewItem In lvLegajos.Items
            Item.Checked = True
        Next
    End Sub

    Private Sub DeseleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        For Each Item As ListViewItem In lvLegajos.Items
            Item.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Writes one worksheet per checked legajo with that legajo's LEGAJOS_EVENTOS rows, saves the
    ''' workbook where the user chooses, and opens it on success. No checked legajos means only the
    ''' starting sheet is left, with no data written.
    ''' </summary>
    Private Sub ExportarExcelPorLegajo()
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - EVENTOS") = False Then Exit Sub

        If ValidaDatos() = False Then Exit Sub

        ' Column map for the sheet. CAMPO must equal a column name in the SELECT below, LEYENDA is
        ' the header text, and ALINEADO decides right alignment. Adding a column means adding both
        ' a row here and a field to the query.
        Dim dtCampos As New DataTable
        Dim oDataRow As DataRow

        dtCampos.Columns.Add("CAMPO", GetType(String))
        dtCampos.Columns.Add("LEYENDA", GetType(String))
        dtCampos.Columns.Add("ALINEADO", GetType(String))
        dtCampos.Columns.Add("FORMATO", GetType(String))

        oDataRow = dtCampos.NewRow()
        oDataRow("campo") = "FECHA"
        oDataRow("leyenda") = "FECHA"
        oDataRow("alineado") = "IZQUIERDA"
        oDataRow("formato") = "dd/MM/yyyy"
        dtCampos.Rows.Add(oDataRow)

        oDataRow = dtCampos.NewRow()
        oDataRow("campo") = "LEGAJO"
        oDataRow("leyenda") = "LEGAJO"
        oDataRow("alineado") = "IZQUIERDA"
        oDataRow("formato") = ""
        dtCampos.Rows.Add(oDataRow)

        oDataRow = dtCampos.NewRow()
        oDataRow("campo") = "NOMBRE"
        oDataRow("leyenda") = "NOMBRE"
        oDataRow("alineado") = "IZQUIERDA"
        oDataRow("formato") = ""
        dtCampos.Rows.Add(oDataRow)

        oDataRow = dtCampos.NewRow()
        oDataRow("campo") = "DETALLE"
        oDataRow("leyenda") = "DETALLE"
        oDataRow("alineado") = "IZQUIERDA"
        oDataRow("formato") = ""
        dtCampos.Rows.Add(oDataRow)

        Dim SaveFileName As String = ""

        ' The suggested file name is given in the save dialog, starting in the user's documents
        ' folder. Cancelling ends the export before Excel is started.
        SaveFileName = "EVENTOS"
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = SaveFileName
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If SaveDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        SaveFileName = SaveDlg.FileName
        Cursor = Cursors.WaitCursor

        ' Starts a separate Excel instance through interop. Turning alerts off lets SaveAs
        ' overwrite an existing file without Excel asking.
        Dim oApp As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook = oApp.Workbooks.Add
        oApp.DisplayAlerts = False

        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet

        For i As Integer = 0 To lvLegajos.CheckedItems.Count - 1
            Dim oItem As ListViewItem = lvLegajos.CheckedItems.Item(i)

            ' Reuses sheets the new workbook already has, then adds new ones after the previous
            ' sheet. For example, when i = 1 and the book has a single sheet, the new sheet goes
            ' after sheet 1.
            If oBook.Worksheets.Count >= i + 1 Then
                oSheet = oBook.Worksheets(i + 1)
            Else
                oSheet = oBook.Worksheets.Add(Type.Missing, oBook.Worksheets(i))
            End If

            ' Excel rejects some sheet names, such as names that are too long, contain certain
            ' characters or repeat an existing sheet. In that case the sheet falls back to the
            ' legajo number.
            Try
                oSheet.Name = oItem.SubItems(2).Text
            Catch ex As Exception
                oSheet.Name = oItem.SubItems(1).Text
            End Try

            oSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
            oSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
            ' The leading apostrophe makes Excel store the value as text, so it is not reformatted
            ' as a number.
            oSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT

            oSheet.Cells(5, 1) = "LISTADO DE EVENTOS"
            oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' Shows only the first date range, which is the one the event query below filters on.
            oSheet.Cells(6, 1) = "DESDE: " & txtFecha_desde_desde.Text & " - HASTA: " & txtFecha_desde_hasta.Text

            ' Row 8 is the header row and data starts at row 9. Rows 1–6 hold the organization
            ' heading and the title.
            Dim FilaInicial As Integer = 8

            For ColumnaIndex As Integer = 0 To dtCampos.Rows.Count - 1
                oSheet.Cells(FilaInicial, ColumnaIndex + 1) = dtCampos.Rows(ColumnaIndex).Item("leyenda")
            Next

            ' The header row spans one column per dtCampos row, A to D here. It gets top and
            ' bottom borders and a light shaded fill.
            With oSheet.Range(oSheet.Cells(FilaInicial, 1), oSheet.Cells(FilaInicial, dtCampos.Rows.Count))
                .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
                .Interior.Pattern = Microsoft.Office.Interop.Excel.Constants.xlBoth
                .Interior.PatternColorIndex = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
                .Interior.ThemeColor = Microsoft.Office.Interop.Excel.XlThemeColor.xlThemeColorDark1
                .Interior.TintAndShade = -4.9989318521683403E-02
                .Interior.PatternTintAndShade = 0
            End With

            Dim dt As New DataTable

            ' The connection is never opened explicitly; SqlDataAdapter.Fill opens a closed
            ' connection and closes it again afterwards.
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                ' Filters LEGAJOS_EVENTOS by this legajo and by FECHA inside the first date range
                ' only; the second range is not used. FiltroSelect is appended here too, so it
                ' must be valid against this join.
                Dim SQL As String = "SELECT LEGAJOS_EVENTOS.FECHA, LEGAJOS_EVENTOS.LEGAJO, LEGAJOS.NOMBRE, LEGAJOS_EVENTOS.DETALLE FROM LEGAJOS_EVENTOS INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LEGAJOS_EVENTOS.LEGAJO WHERE LEGAJOS_EVENTOS.LEGAJO = @LEGAJO AND FECHA >= @FECHA_DESDE AND FECHA <= @FECHA_HASTA AND " & FiltroSelect & " ORDER BY LEGAJOS_EVENTOS.FECHA, LEGAJOS.NOMBRE"

                Using da As New SqlDataAdapter(SQL, cn)
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(oItem.SubItems(1).Text))
                    da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Date.Parse(txtFecha_desde_desde.Text))
                    da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Date.Parse(txtFecha_desde_hasta.Text))
                    da.Fill(dt)
                End Using
            End Using

            ' Copies each result row field by field, in the order dtCampos gives. For example,
            ' five events fill rows 9–13, columns 1–4.
            For FilaIndex As Integer = 0 To dt.Rows.Count - 1
                For ColumnaIndex As Integer = 0 To dtCampos.Rows.Count - 1
                    oSheet.Cells(FilaInicial + 1 + FilaIndex, ColumnaIndex + 1) = dt.Rows(FilaIndex)(dtCampos.Rows(ColumnaIndex).Item("campo").ToString)
                Next
            Next

            ' Right-aligns a column from its header down to the last data row when its ALINEADO
            ' value is DERECHA.
            For ColumnaIndex As Integer = 0 To dtCampos.Rows.Count - 1
                If dtCampos.Rows(ColumnaIndex).Item("alineado").ToString = "DERECHA" Then
                    oSheet.Range(oSheet.Cells(FilaInicial, ColumnaIndex + 1), oSheet.Cells(FilaInicial + dt.Rows.Count, ColumnaIndex + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next

            ' Draws a bottom border under the last row written. For example, five rows put it on
            ' row 13; with no rows it falls on the header row, 8.
            With oSheet.Range(oSheet.Cells(FilaInicial + dt.Rows.Count, 1), oSheet.Cells(FilaInicial + dt.Rows.Count, dtCampos.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            ' Autofits widths using only the header and data rows, so the longer heading lines in
            ' rows 1–6 do not widen column A.
            oSheet.Range(oSheet.Cells(FilaInicial, 1), oSheet.Cells(FilaInicial + dt.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()
        Next i

        Cursor = Cursors.Default

        Dim Archivo_Creado As Boolean
        ' A failed save, for example a locked file, is reported with Excel's message. The workbook
        ' is then closed without saving either way, and Excel is quit so no instance is left
        ' running.
        Try
            oBook.SaveAs(SaveFileName)
            Archivo_Creado = True
            MessageBox.Show("Archivo guardado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Archivo_Creado = False
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        oBook.Close(False)
        oApp.Quit()
        oApp = Nothing

        ' The file is opened only when SaveAs succeeded, so AbrirArchivo never gets a path that
        ' was not written.
        If Archivo_Creado Then
            AbrirArchivo(SaveFileName)
        End If
    End Sub

    ''' <summary>
    ''' Same layout and save steps as ExportarExcelPorLegajo, but on one sheet holding every
    ''' LEGAJOS_EVENTOS row in the first date range and filter. The list's check marks are ignored.
    ''' </summary>
    Private Sub ExportarExcelNoAgrupado()
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - EVENTOS") = False Then Exit Sub

        If ValidaDatos() = False Then Exit Sub

        Dim dtCampos As New DataTable
        Dim oDataRow As DataRow

        dtCampos.Columns.Add("CAMPO", GetType(String))
        dtCampos.Columns.Add("LEYENDA", GetType(String))
        dtCampos.Columns.Add("ALINEADO", GetType(String))
        dtCampos.Columns.Add("FORMATO", GetType(String))

        oDataRow = dtCampos.NewRow()
        oDataRow("campo") = "FECHA"
        oDataRow("leyenda") = "FECHA"
        oDataRow("alineado") = "IZQUIERDA"
        oDataRow("formato") = "dd/MM/yyyy"
        dtCampos.Rows.Add(oDataRow)

        oDataRow = dtCampos.NewRow()
        oDataRow("campo") = "LEGAJO"
        oDataRow("leyenda") = "LEGAJO"
        oDataRow("alineado") = "IZQUIERDA"
        oDataRow("formato") = ""
        dtCampos.Rows.Add(oDataRow)

        oDataRow = dtCampos.NewRow()
        oDataRow("campo") = "NOMBRE"
        oDataRow("leyenda") = "NOMBRE"
        oDataRow("alineado") = "IZQUIERDA"
        oDataRow("formato") = ""
        dtCampos.Rows.Add(oDataRow)

        oDataRow = dtCampos.NewRow()
        oDataRow("campo") = "DETALLE"
        oDataRow("leyenda") = "DETALLE"
        oDataRow("alineado") = "IZQUIERDA"
        oDataRow("formato") = ""
        dtCampos.Rows.Add(oDataRow)

        Dim SaveFileName As String = ""

        SaveFileName = "EVENTOS"
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = SaveFileName
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If SaveDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        SaveFileName = SaveDlg.FileName
        Cursor = Cursors.WaitCursor

        Dim oApp As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook = oApp.Workbooks.Add
        oApp.DisplayAlerts = False

        ' Writes into the workbook's first sheet, which keeps its default name.
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet = oBook.Worksheets(1)

        oSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
        oSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
        oSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT

        oSheet.Cells(5, 1) = "LISTADO DE EVENTOS"
        oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

        oSheet.Cells(6, 1) = "DESDE: " & txtFecha_desde_desde.Text & " - HASTA: " & txtFecha_desde_hasta.Text

        Dim FilaInicial As Integer = 8

        For ColumnaIndex As Integer = 0 To dtCampos.Rows.Count - 1
            oSheet.Cells(FilaInicial, ColumnaIndex + 1) = dtCampos.Rows(ColumnaIndex).Item("leyenda")
        Next

        With oSheet.Range(oSheet.Cells(FilaInicial, 1), oSheet.Cells(FilaInicial, dtCampos.Rows.Count))
            .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            .Interior.Pattern = Microsoft.Office.Interop.Excel.Constants.xlBoth
            .Interior.PatternColorIndex = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
            .Interior.ThemeColor = Microsoft.Office.Interop.Excel.XlThemeColor.xlThemeColorDark1
            .Interior.TintAndShade = -4.9989318521683403E-02
            .Interior.PatternTintAndShade = 0
        End With

        Dim dt As New DataTable

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' Same query as the per-legajo export without the LEGAJO condition. Ordering by FECHA
            ' then name mixes legajos in date order.
            Dim SQL As String = "SELECT LEGAJOS_EVENTOS.FECHA, LEGAJOS_EVENTOS.LEGAJO, LEGAJOS.NOMBRE, LEGAJOS_EVENTOS.DETALLE FROM LEGAJOS_EVENTOS INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LEGAJOS_EVENTOS.LEGAJO WHERE FECHA >= @FECHA_DESDE AND FECHA <= @FECHA_HASTA AND " & FiltroSelect & " ORDER BY LEGAJOS_EVENTOS.FECHA, LEGAJOS.NOMBRE"

            Using da As New SqlDataAdapter(SQL, cn)
                da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Date.Parse(txtFecha_desde_desde.Text))
                da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Date.Parse(txtFecha_desde_hasta.Text))
                da.Fill(dt)
            End Using
        End Using

        ' One sheet row per event, starting at row 9, with columns taken from dtCampos as in the
        ' per-legajo export.
        For FilaIndex As Integer = 0 To dt.Rows.Count - 1
            For ColumnaIndex As Integer = 0 To dtCampos.Rows.Count - 1
                oSheet.Cells(FilaInicial + 1 + FilaIndex, ColumnaIndex + 1) = dt.Rows(FilaIndex)(dtCampos.Rows(ColumnaIndex).Item("campo").ToString)
            Next
        Next

        For ColumnaIndex As Integer = 0 To dtCampos.Rows.Count - 1
            If dtCampos.Rows(ColumnaIndex).Item("alineado").ToString = "DERECHA" Then
                oSheet.Range(oSheet.Cells(FilaInicial, ColumnaIndex + 1), oSheet.Cells(FilaInicial + dt.Rows.Count, ColumnaIndex + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
            End If
        Next

        With oSheet.Range(oSheet.Cells(FilaInicial + dt.Rows.Count, 1), oSheet.Cells(FilaInicial + dt.Rows.Count, dtCampos.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
        End With

        ' As in the per-legajo export, only rows from the header downward are autofitted.
        oSheet.Range(oSheet.Cells(FilaInicial, 1), oSheet.Cells(FilaInicial + dt.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()

        Cursor = Cursors.Default

        Dim Archivo_Creado As Boolean
        Try
            oBook.SaveAs(SaveFileName)
            Archivo_Creado = True
            MessageBox.Show("Archivo guardado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Archivo_Creado = False
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Runs whether or not the save succeeded, so Excel is always shut down after an export
        ' that reaches this point.
        oBook.Close(False)
        oApp.Quit()
        oApp = Nothing

        If Archivo_Creado Then
            AbrirArchivo(SaveFileName)
        End If
    End Sub
End Class
