' Lists the payroll liquidations of the year/month period typed in txtPeriodo whose concepts map
' to a nonzero accounting account, and produces the accounting output for them. Selecting an lv1
' row fills lv2 with that liquidation's area/planilla pairs and a signed total, and selecting an
' lv2 row fills lv3 with per-account sums. The folder export, FTP and mail paths first refill lv1.
' The generators then walk lv1 or re-run the same period query, writing CSU text files, Crystal
' Reports PDFs, XLSX workbooks and accreditation TXT files into one Sueldos<MM><YYYY> folder.
' Shared state is the period text, the rows of lv1 and periodo_mostrado, which records the period
' the lists were last filled for.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports BrimeLin
Imports Excel = Microsoft.Office.Interop.Excel


Public Class frmContabilidadExportar
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Period text that lv1 was last successfully filled for. It starts empty, so before the first
    ''' fill any period counts as changed. It is assigned only after rows are loaded, so a period
    ''' with no movements leaves the previous value in place.
    ''' </summary>
    Dim periodo_mostrado As String = ""

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ProgresoStatusStrip1.Visible = False
    End Sub

    Private Sub frmContabilidadExportar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' Defaults the period to the activated year and month as YYYY/MM; for example
        ' ANIO_ACTIVADO 2024 and MES_ACTIVADO 3 give "2024/03", the text that GetAnioPeriodo and
        ' GetMesPeriodo later split back apart.
        Me.txtPeriodo.Text = Format(ANIO_ACTIVADO, "0000") + "/" + Format(MES_ACTIVADO, "00")
        ' Index 0 is the placeholder entry, so ImprimirToolStripButton_Click refuses to print
        ' until the user picks index 1 or higher.
        Me.TipoRemporteToolStripDropDownButton.SelectedIndex = 0
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        ' Editing the period makes the three lists stale, so they are emptied whenever the text no
        ' longer matches the period they were filled for. Returning to the same text keeps them.
        If Me.txtPeriodo.Text <> periodo_mostrado Then
            Me.lv1.Items.Clear()
            Me.lv2.Items.Clear()
            Me.lv3.Items.Clear()
        End If
    End Sub

    Private Sub lv2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv2.SelectedIndexChanged
        ' lv3 is always cleared first, so deselecting lv2 leaves it empty instead of showing the
        ' previous planilla's accounts.
        Me.lv3.Items.Clear()
        If Me.lv2.SelectedItems.Count = 0 Then
            Return
        End If

        ' An lv1 row is always selected here: lv1_SelectedIndexChanged empties lv2 whenever lv1's
        ' selection changes, so lv2 can only hold rows while an lv1 row is selected. SubItems(1)
        ' holds the liquidation number written as "00", for example "03", which parses back to 3.
        Dim liquidacion As Short = Short.Parse(Me.lv1.SelectedItems(0).SubItems(1).Text)
        ' lv2 columns are 0 blank, 1 liquidation, 2 liquidation description, 3 area code, 4 area
        ' description, 5 planilla number, 6 signed total. These indices must stay in step with the
        ' order of SubItems.Add calls in lv1_SelectedIndexChanged.
        Dim codigo_area As Short = Short.Parse(Me.lv2.SelectedItems(0).SubItems(3).Text)
        Dim numero_planilla As Short = Short.Parse(Me.lv2.SelectedItems(0).SubItems(5).Text)

        Using sqlConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
            sqlConn.Open()

            ' Sums the raw MONTO, with no sign by TIPO, per liquidation, area, planilla and
            ' account for the chosen liquidation and area. Concepts with account 0, or whose
            ' account has no CUENTAS row, drop out through the WHERE clause and the inner joins.
            ' HAVING removes groups that sum to zero.
            Using sqlComm As SqlCommand = New SqlCommand("SELECT LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA, CONCEPTOS.CODIGO_CUENTA, SUM(MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                                         "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                                                         "INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                                                         "INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA " &
                                                         "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & liquidacion & " AND LIQUIDACIONES_RECIBOS.CODIGO_AREA = " & codigo_area & " AND CONCEPTOS.CODIGO_CUENTA <> 0 " &
                                                         "GROUP BY LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA, CONCEPTOS.CODIGO_CUENTA HAVING SUM(MONTO) <>0 " &
                                                         "ORDER BY LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, CONCEPTOS.CODIGO_CUENTA", sqlConn)

                Dim Lector As SqlDataReader = sqlComm.ExecuteReader
                While Lector.Read
                    Dim lvt As ListViewItem
                    ' Every row starts with a blank first column so that the data columns line up
                    ' at SubItems(1) onward, as in lv1 and lv2.
                    lvt = Me.lv3.Items.Add("")
                    ' Only the first row carries the area code, description and planilla; later
                    ' rows leave those cells blank so the account lines read as one group. For
                    ' example, three accounts give one labelled row followed by two rows that show
                    ' only account data.
                    If Me.lv3.Items.Count = 1 Then
                        lvt.SubItems.Add(Lector("codigo_area").ToString)
                        lvt.SubItems.Add(oAREAS.SELECT_DESCRIPCION(Lector("codigo_area")))
                        ' The "000000" format pads the planilla number, so planilla 12 shows as
                        ' 000012.
                        lvt.SubItems.Add(Format(Lector("numero_planilla"), "000000"))
                    Else
                        lvt.SubItems.Add("")
                        lvt.SubItems.Add("")
                        lvt.SubItems.Add("")
                    End If
                    lvt.SubItems.Add(Lector("codigo_cuenta").ToString)
                    lvt.SubItems.Add(oCUENTAS.SELECT_DESCRIPCION(Lector("codigo_cuenta")))
                    ' Amounts go through Format with "#,###,##0.00", which groups thousands using
                    ' the current culture. For example, 1234567.8 shows as 1,234,567.80 under a
                    ' dot-decimal culture.
                    If CDec(Lector("suma_monto")) <> 0 Then
                        lvt.SubItems.Add(Format(Lector("suma_monto"), "#,###,##0.00"))
                    Else
                        lvt.SubItems.Add("")
                    End If
                End While

            End Using
        End Using
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub lv1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv1.SelectedIndexChanged
        ' Both child lists are emptied before anything else, which keeps the rule that lv2 and lv3
        ' never show rows belonging to a liquidation that is no longer selected.
        Me.lv2.Items.Clear()
        Me.lv3.Items.Clear()
        If Me.lv1.SelectedItems.Count = 0 Then
            Return
        End If

        Dim liquidacion As Short = Short.Parse(Me.lv1.SelectedItems(0).SubItems(1).Text)

        Using sqlConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
            sqlConn.Open()

            ' Lists each distinct area and planilla pair of the selected liquidation in the period
            ' that has at least one concept mapped to a nonzero account in CUENTAS. It is ordered
            ' by area and then planilla, so the first row read is the lowest area.
            Using sqlComm As SqlCommand = New SqlCommand("SELECT LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                                         "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                                                         "INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                                                         "INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA " &
                                                         "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & liquidacion & " AND CONCEPTOS.CODIGO_CUENTA <> 0 " &
                                                         "GROUP BY LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA " &
                                                         "ORDER BY LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA", sqlConn)

                Dim Lector As SqlDataReader = sqlComm.ExecuteReader
                While Lector.Read
                    Dim lvt As ListViewItem
                    lvt = Me.lv2.Items.Add("")
                    ' As in lv3, only the first row shows the liquidation number and description,
                    ' formatted "00", and the following rows leave those two cells blank.
                    If Me.lv2.Items.Count = 1 Then
                        lvt.SubItems.Add(Format(Lector("liquidacion"), "00"))
                        lvt.SubItems.Add(oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), liquidacion))
                    Else
                        lvt.SubItems.Add("")
                        lvt.SubItems.Add("")
                    End If
                    lvt.SubItems.Add(Lector("codigo_area").ToString)
                    lvt.SubItems.Add(oAREAS.SELECT_DESCRIPCION(Lector("codigo_area")))
                    lvt.SubItems.Add(Format(Lector("numero_planilla"), "000000"))

                    ' Totals one signed figure for the liquidation and area. TIPO 1, 3, 4, 5, 6, 8
                    ' and 9 add, TIPO 2 subtracts, and any other TIPO adds nothing. For example,
                    ' 1000 of TIPO 1, 200 of TIPO 2 and 50 of TIPO 7 give 800. The filter uses
                    ' area but neither planilla nor account, so every planilla row of one area
                    ' shows the same total, including concepts with account 0.
                    Using sqlCommTotalPlanilla As SqlCommand = New SqlCommand("SELECT SUM(CASE WHEN TIPO = 1 OR TIPO = 3 OR TIPO = 4 OR TIPO = 5 OR TIPO = 6 OR TIPO = 8 OR TIPO = 9 THEN MONTO WHEN TIPO = 2 THEN MONTO * -1 ELSE 0 END) AS SUMA_COMPROMISO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                                                                  "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                                                                                  "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & Lector("liquidacion").ToString & " AND LIQUIDACIONES_RECIBOS.CODIGO_AREA = " & Lector("codigo_area").ToString, sqlConn)

                        ' This second reader runs on sqlConn while Lector is still open, which
                        ' SqlClient only allows when the connection string enables multiple active
                        ' result sets.
                        Dim LectorCompromiso As SqlDataReader = sqlCommTotalPlanilla.ExecuteReader
                        If LectorCompromiso.Read Then
                            ' SUM over no matching rows returns NULL, which is shown as 0.00
                            ' rather than being passed to Format.
                            If Not IsDBNull(LectorCompromiso("suma_compromiso")) Then
                                lvt.SubItems.Add(Format(LectorCompromiso("suma_compromiso"), "#,###,##0.00"))
                            Else
                                lvt.SubItems.Add(Format(0, "0.00"))
                            End If
                        Else
                            lvt.SubItems.Add(Format(0, "0.00"))
                        End If

                    End Using
                End While
            End Using
        End Using
    End Sub


    ''' <summary>
    ''' Refills lv1 for the typed period; the FTP and mail handlers call it directly to make sure
    ''' lv1 is current before generating files. It does the same work as Mostrar except for the
    ''' final focus and TAB step.
    ''' </summary>
    Private Sub MostrarToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MostrarToolStripButton.Click
        Me.lv1.Items.Clear()
        Me.lv2.Items.Clear()
        Me.lv3.Items.Clear()

        ' An invalid period leaves all three lists empty and ends the refresh here, before any
        ' query runs.
        If PeriodoOk(Me.txtPeriodo.Text) = False Then
            Exit Sub
        End If

        Dim dt As New DataTable
        Using sqlConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
            sqlConn.Open()

            ' Selects the period's liquidations that have at least one concept mapped to a nonzero
            ' account present in CUENTAS, ordered by number. ExportarCSU and
            ' ExportarExcelToolStripButton_Click run this same query, and ExportarCSU relies on
            ' getting the same rows in the same order as lv1.
            Using sqlDataAdapter As SqlDataAdapter = New SqlDataAdapter("SELECT LIQUIDACION FROM LIQUIDACIONES WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA WHERE ANIO = LIQUIDACIONES.ANIO AND MES = LIQUIDACIONES.MES AND LIQUIDACION = LIQUIDACIONES.LIQUIDACION AND CONCEPTOS.CODIGO_CUENTA <> 0) ORDER BY LIQUIDACION", sqlConn)
                sqlDataAdapter.Fill(dt)
            End Using

        End Using
        If dt.Rows.Count = 0 Then
            MessageBox.Show("No se encontraron movimientos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        For Each row As DataRow In dt.Rows
            Dim lvt As ListViewItem
            lvt = Me.lv1.Items.Add("")
            ' Stored as two digits, so liquidation 3 shows as "03". Every generator reads
            ' SubItems(1) back, either parsing it with Short.Parse or pasting it as-is into file
            ' names.
            lvt.SubItems.Add(Format(row("liquidacion"), "00"))
            lvt.SubItems.Add(oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), row("liquidacion")))
            lvt.SubItems.Add(oLIQUIDACIONES.SELECT_COMENTARIOS(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), row("liquidacion")))
        Next
        ' Recording the period only after the rows are added means a failed query or an empty
        ' period never marks the lists as current.
        periodo_mostrado = Me.txtPeriodo.Text
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImprimirToolStripButton.Click
        ' Index 0 is the placeholder set on load, so a report type must be chosen first.
        If Me.TipoRemporteToolStripDropDownButton.SelectedIndex < 1 Then
            MessageBox.Show("Seleccione el tipo de informe.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.TipoRemporteToolStripDropDownButton.Focus()
            Exit Sub
        End If

        Dim report As New crContabilidadDetalleImputaciones
        ' Item(0) requires the report to have at least one data source connection. It is pointed
        ' at the configured server and payroll database with a SQL logon, because the False
        ' argument turns off integrated security. Every report built in this form is set up this
        ' way before its parameters are filled.
        report.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        report.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        report.Refresh()
        report.VerifyDatabase()

        report.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        report.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        ' The report takes its period from txtPeriodo directly, so printing does not depend on lv1
        ' having been filled.
        report.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
        report.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
        ' Index 1 prints the detailed version; any higher index prints it without details.
        If Me.TipoRemporteToolStripDropDownButton.SelectedIndex = 1 Then
            report.SetParameterValue("IMPRIMIR_DETALLES", True)
        Else
            report.SetParameterValue("IMPRIMIR_DETALLES", False)
        End If

        ' The shared viewer form is shown modeless, so this handler returns as soon as the report
        ' is handed over.
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.crv.ReportSource = report
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()
    End Sub

    Private Sub ExportarToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportarToolStripButton.Click
        Exportar()
    End Sub

    ''' <summary>
    ''' Writes one fixed-width .csu text file per liquidation of the period into PathArchivos. It
    ''' must run before any other generator in the same folder, because it first deletes every file
    ''' there.
    ''' </summary>
    Private Sub ExportarCSU(PathArchivos As String)
        Try
            ' Kill raises an error when nothing matches the wildcard, so the empty Catch lets an
            ' already empty folder pass. Any file that cannot be deleted is left in place
            ' silently.
            Kill(PathArchivos & "\*.*")
        Catch ex As Exception

        End Try

        Dim dt As New DataTable
        Using sqlConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
            sqlConn.Open()

            Using sqlDataAdapter As SqlDataAdapter = New SqlDataAdapter("SELECT LIQUIDACION FROM LIQUIDACIONES WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA WHERE ANIO = LIQUIDACIONES.ANIO AND MES = LIQUIDACIONES.MES AND LIQUIDACION = LIQUIDACIONES.LIQUIDACION AND CONCEPTOS.CODIGO_CUENTA <> 0) ORDER BY LIQUIDACION", sqlConn)
                sqlDataAdapter.Fill(dt)
            End Using

        End Using

        ' k indexes both dt and lv1, so the file name at the StreamWriter line assumes lv1 lists
        ' the same liquidations in the same order. That holds when lv1 was just filled from the
        ' identical query by Mostrar or MostrarToolStripButton_Click.
        For k As Integer = 0 To dt.Rows.Count - 1
            Dim dtDetail As New DataTable
            ' The connection is never opened explicitly because SqlDataAdapter.Fill opens a closed
            ' connection itself and closes it again afterwards.
            Using sqlConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                ' Per area, planilla and account, sums MONTO with TIPO 2 subtracted and every
                ' other TIPO added. For example, 900 of TIPO 1 plus 100 of TIPO 2 gives 800.
                ' Groups netting to zero are dropped by HAVING, so every written line carries a
                ' nonzero amount.
                Using sqlDataAdapter As SqlDataAdapter = New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA, CONCEPTOS.CODIGO_CUENTA, SUM(CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> 2 THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE -LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO END) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                                                            "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                                                                            "INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                                                                            "INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA " &
                                                                            "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & dt.Rows(k)("liquidacion").ToString & " AND CONCEPTOS.CODIGO_CUENTA <> 0 " &
                                                                            "GROUP BY LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA, CONCEPTOS.CODIGO_CUENTA HAVING SUM(CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> 2 THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE -LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO END) <>0 " &
                                                                            "ORDER BY LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, CONCEPTOS.CODIGO_CUENTA", sqlConn)
                    sqlDataAdapter.Fill(dtDetail)
                End Using

            End Using

            ' The name is year, month and the two-digit liquidation from lv1, so period 2024/03
            ' and liquidation 3 give 20240303.csu. False overwrites any existing file rather than
            ' appending. ASCII encoding is enough because only digits, spaces, signs and dots are
            ' written.
            Dim sw As New System.IO.StreamWriter(PathArchivos & "\" & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000") & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00") & lv1.Items(k).SubItems(1).Text & ".csu", False, System.Text.Encoding.ASCII)
            For Each rowDetail As DataRow In dtDetail.Rows
                ' Formats the net amount with two decimals and no grouping, for example 1234.5
                ' becomes 1234.50 and -50 becomes -50.00. Ten leading spaces are added before it,
                ' ahead of the final right-alignment.
                Dim parte_centena As String = ("          " & Format(CDec(rowDetail("suma_monto")), "0.00"))
                ' Every occurrence of the string NumberDecimalSeparator() returns is replaced by a
                ' dot. With a comma there, 1234,50 becomes 1234.50.
                parte_centena = Replace(parte_centena, NumberDecimalSeparator(), ".")
                ' Each line is 52 characters: area "00", 12 spaces, planilla "000000", 8 spaces,
                ' account "0000", 8 spaces, then a 12-character amount. For example, area 5,
                ' planilla 12, account 301 and 1234.5 produce 05, twelve spaces, 000012, eight
                ' spaces, 0301, eight spaces, then five spaces and 1234.50.
                sw.Write(Format(rowDetail("codigo_area"), "00"))
                sw.Write(New String(" "c, 12))
                sw.Write(Format(rowDetail("numero_planilla"), "000000"))
                sw.Write(New String(" "c, 8))
                sw.Write(Format(rowDetail("codigo_cuenta"), "0000"))
                sw.Write(New String(" "c, 8))
                ' Strings.Right keeps the last 12 characters, so the amount always fills exactly
                ' 12 columns, right-aligned and space-padded on the left.
                sw.Write(Strings.Right(New String(" "c, 12) & parte_centena, 12))
                sw.WriteLine()
            Next
            ' Closing the writer flushes it and releases the file before the next liquidation's
            ' file is opened.
            sw.Close()
        Next

    End Sub

    ''' <summary>
    ''' For every lv1 liquidation, exports two PDFs: totals by area and a summarised totals report.
    ''' Both reports get the same company, period and liquidation parameters.
    ''' </summary>
    Private Sub GenerarTotalesGeneralesPDF(PathArchivos As String)
        For Each lviLiquidacion As ListViewItem In Me.lv1.Items
            Dim rc As New crTotalesGeneralesLiquidacion_planilla
            rc.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            rc.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            rc.Refresh()
            rc.VerifyDatabase()
            rc.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
            rc.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
            rc.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
            rc.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
            rc.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
            ' The LIQUIDACION parameter is parsed from lv1's two-digit text, so "03" is passed as
            ' 3.
            rc.SetParameterValue("LIQUIDACION", Short.Parse(lviLiquidacion.SubItems(1).Text))
            Dim DiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions()
            Dim formatoOpts As New CrystalDecisions.Shared.PdfRtfWordFormatOptions
            ' With period 2024/03 and liquidation "03" the file is "TOTALES GENERALES POR AREA -
            ' PERIODO 03-2024 - LIQUIDACION 03.pdf", so the name puts the month before the year,
            ' unlike the CSU names.
            DiskOpts.DiskFileName = PathArchivos + "\TOTALES GENERALES POR AREA - PERIODO " & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00") & "-" & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000") & " - LIQUIDACION " & lviLiquidacion.SubItems(1).Text & ".pdf"
            Dim expOpts As ExportOptions
            ' ExportOptions is taken by reference from the report, so the destination and format
            ' set below apply to this report's Export call.
            expOpts = rc.ExportOptions
            expOpts.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            expOpts.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
            expOpts.DestinationOptions = DiskOpts
            expOpts.FormatOptions = formatoOpts
            rc.Export()
            ' Each report is closed after export, before the next one is built, so its resources
            ' are released.
            rc.Close()

            Dim r As New crTotalesGeneralesLiquidacion
            r.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            r.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            r.Refresh()
            r.VerifyDatabase()
            r.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
            r.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
            r.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
            r.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
            r.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
            r.SetParameterValue("LIQUIDACION", Short.Parse(lviLiquidacion.SubItems(1).Text))
            ' New option objects are created for the second report so it writes to its own file
            ' name.
            DiskOpts = New CrystalDecisions.Shared.DiskFileDestinationOptions()
            formatoOpts = New CrystalDecisions.Shared.PdfRtfWordFormatOptions
            ' With period 2024/03 and liquidation "03" the summarised file is "TOTALES GENERALES
            ' RESUMIDO - PERIODO 03-2024- LIQUIDACION 03.pdf".
            DiskOpts.DiskFileName = PathArchivos + "\TOTALES GENERALES RESUMIDO - PERIODO " & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00") & "-" & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000") & "- LIQUIDACION " & lviLiquidacion.SubItems(1).Text & ".pdf"
            expOpts = r.ExportOptions
            expOpts.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            expOpts.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
            expOpts.DestinationOptions = DiskOpts
            expOpts.FormatOptions = formatoOpts
            r.Export()
            r.Close()

        Next
    End Sub
    ''' <summary>
    ''' Exports one wage liquidation sheet PDF for each lv1 liquidation that has at least one
    ''' concept with TIPO from 1 to 7 in the period; liquidations without such concepts get no file.
    ''' </summary>
    Private Sub GenerarPlanillaLiquidacionHaberesPDFs(PathArchivos As String)
        For Each lviLiquidacion As ListViewItem In Me.lv1.Items
            Dim DiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions()
            Dim formatoOpts As New CrystalDecisions.Shared.PdfRtfWordFormatOptions
            Dim cantidadRegistros As Integer
            Using sqlConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                sqlConn.Open()
                Using sqlComm As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND TIPO >= 1 AND TIPO <= 7", sqlConn)
                    sqlComm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                    sqlComm.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
                    sqlComm.Parameters.AddWithValue("@LIQUIDACION", Short.Parse(lviLiquidacion.SubItems(1).Text))
                    ' ExecuteScalar returns an Object holding the COUNT, which is converted
                    ' implicitly to Integer.
                    cantidadRegistros = sqlComm.ExecuteScalar()
                End Using
            End Using
            If cantidadRegistros > 0 Then
                ' The report object is built and filled by
                ' oListadosMovimientosPlanillaLiquidacionHaberes.Reporte; this method only routes
                ' its output to a PDF file on disk.
                Dim rplh As crPlanillaLiquidacionHaberes = oListadosMovimientosPlanillaLiquidacionHaberes.Reporte(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), Short.Parse(lviLiquidacion.SubItems(1).Text))
                DiskOpts = New CrystalDecisions.Shared.DiskFileDestinationOptions()
                formatoOpts = New CrystalDecisions.Shared.PdfRtfWordFormatOptions
                DiskOpts.DiskFileName = PathArchivos + "\PLANILLA DE LIQUIDACION DE HABERES - PERIODO " & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00") & "-" & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000") & " - LIQUIDACION " & lviLiquidacion.SubItems(1).Text & ".pdf"
                Dim expOpts As ExportOptions
                expOpts = rplh.ExportOptions
                expOpts.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                expOpts.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                expOpts.DestinationOptions = DiskOpts
                expOpts.FormatOptions = formatoOpts
                rplh.Export()
                rplh.Close()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Exports the accounting imputation sheet PDF for every lv1 liquidation, with no concept count
    ''' check, using the report returned by oListadosMovimientosPlanillaImputacionContable.Reporte.
    ''' </summary>
    Private Sub GenerarPlanillaImputacionContablePDFs(PathArchivos As String)
        For Each lviLiquidacion As ListViewItem In Me.lv1.Items
            Dim DiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions()
            Dim formatoOpts As New CrystalDecisions.Shared.PdfRtfWordFormatOptions

            Dim rplic As crPlanillaImputacionContable = oListadosMovimientosPlanillaImputacionContable.Reporte(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), Short.Parse(lviLiquidacion.SubItems(1).Text))
            DiskOpts = New CrystalDecisions.Shared.DiskFileDestinationOptions()
            formatoOpts = New CrystalDecisions.Shared.PdfRtfWordFormatOptions
            DiskOpts.DiskFileName = PathArchivos + "\PLANILLA DE IMPUTACION CONTABLE - PERIODO " & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00") & "-" & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000") & " - LIQUIDACION " & lviLiquidacion.SubItems(1).Text & ".pdf"
            Dim expOpts As ExportOptions
            expOpts = rplic.ExportOptions
            expOpts.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            expOpts.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
            expOpts.DestinationOptions = DiskOpts
            expOpts.FormatOptions = formatoOpts
            rplic.Export()
            rplic.Close()
        Next
    End Sub
    ''' <summary>
    ''' Exports one staff master PDF per lv1 liquidation, using the ungrouped report from
    ''' oListadosLiquidacionPadron.ReporteNoAgrupado; every liquidation gets a file.
    ''' </summary>
    Private Sub GenerarMaestroLiquidacionPDFs(PathArchivos As String)
        For Each lviLiquidacion As ListViewItem In Me.lv1.Items
            Dim DiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions()
            Dim formatoOpts As New CrystalDecisions.Shared.PdfRtfWordFormatOptions

            Dim rml As crPadron_liquidacion = oListadosLiquidacionPadron.ReporteNoAgrupado(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), Short.Parse(lviLiquidacion.SubItems(1).Text))
            DiskOpts = New CrystalDecisions.Shared.DiskFileDestinationOptions()
            formatoOpts = New CrystalDecisions.Shared.PdfRtfWordFormatOptions
            DiskOpts.DiskFileName = PathArchivos + "\MAESTRO DE PERSONAL - PERIODO " & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00") & "-" & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000") & " - LIQUIDACION " & lviLiquidacion.SubItems(1).Text & ".pdf"
            Dim expOpts As ExportOptions
            expOpts = rml.ExportOptions
            expOpts.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            expOpts.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
            expOpts.DestinationOptions = DiskOpts
            expOpts.FormatOptions = formatoOpts
            rml.Export()
            rml.Close()
        Next
    End Sub
    ''' <summary>
    ''' Exports the payroll book PDF per lv1 liquidation, grouped by liquidation. It uses the same
    ''' TIPO 1 to 7 count check as the wage sheet, so empty liquidations are skipped.
    ''' </summary>
    Private Sub GenerarLibroSueldosPDFs(PathArchivos As String)
        For Each lviLiquidacion As ListViewItem In Me.lv1.Items
            Dim DiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions()
            Dim formatoOpts As New CrystalDecisions.Shared.PdfRtfWordFormatOptions

            Dim cantidadRegistros As Integer
            Using sqlConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                sqlConn.Open()
                Using sqlComm As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND TIPO >= 1 AND TIPO <= 7", sqlConn)
                    sqlComm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                    sqlComm.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
                    sqlComm.Parameters.AddWithValue("@LIQUIDACION", Short.Parse(lviLiquidacion.SubItems(1).Text))
                    cantidadRegistros = sqlComm.ExecuteScalar()
                End Using
            End Using
            If cantidadRegistros > 0 Then
                Dim rls As crLibroSueldos_agrupado_liquidacion = oInformesMensualesLibroSueldos.ReportPorLiquidacion(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), Short.Parse(lviLiquidacion.SubItems(1).Text))
                DiskOpts = New CrystalDecisions.Shared.DiskFileDestinationOptions()
                formatoOpts = New CrystalDecisions.Shared.PdfRtfWordFormatOptions
                DiskOpts.DiskFileName = PathArchivos + "\LIBRO DE SUELDOS - PERIODO " & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00") & "-" & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000") & " - LIQUIDACION " & lviLiquidacion.SubItems(1).Text & ".pdf"
                Dim expOpts As ExportOptions
                expOpts = rls.ExportOptions
                expOpts.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                expOpts.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                expOpts.DestinationOptions = DiskOpts
                expOpts.FormatOptions = formatoOpts
                rls.Export()
                rls.Close()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Exports one accreditation list PDF per LIQUIDACIONES_CR_MACRO1 row of the period. It reads
    ''' the table directly instead of lv1, so lists are produced even for liquidations that lv1 does
    ''' not show.
    ''' </summary>
    Private Sub GenerarListaAcreditacionPDFs(PathArchivos As String)
        Dim dtCuentas_totales As DataTable
        Using sqlConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
            sqlConn.Open()
            ' The connection stays open for the whole loop because the loop runs inside its Using
            ' block. Each report still connects on its own through the configured server and
            ' logon.
            Using sqlAdapter As SqlDataAdapter = New SqlDataAdapter("SELECT * FROM LIQUIDACIONES_CR_MACRO1 WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " ORDER BY LIQUIDACION, NUMERO", sqlConn)
                dtCuentas_totales = New DataTable
                sqlAdapter.Fill(dtCuentas_totales)

                For Each rowCuenta_total As DataRow In dtCuentas_totales.Rows
                    Dim rlo As crMovimientosListaCRMacro = New crMovimientosListaCRMacro
                    rlo.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
                    rlo.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
                    rlo.Refresh()
                    rlo.VerifyDatabase()
                    rlo.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
                    rlo.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
                    rlo.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
                    rlo.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                    rlo.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
                    ' LIQUIDACION and NUMERO come straight from the table row and together pick
                    ' the list the report prints.
                    rlo.SetParameterValue("LIQUIDACION", rowCuenta_total("liquidacion"))
                    rlo.SetParameterValue("NUMERO", rowCuenta_total("numero"))
                    Dim DiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions()
                    Dim formatoOpts As New CrystalDecisions.Shared.PdfRtfWordFormatOptions
                    DiskOpts = New CrystalDecisions.Shared.DiskFileDestinationOptions()
                    formatoOpts = New CrystalDecisions.Shared.PdfRtfWordFormatOptions
                    ' The file name carries only the list NUMERO as "00", not the liquidation; for
                    ' example list 2 of 2024/03 is "LISTA DE ACREDITACION - PERIODO 03-2024 -
                    ' LISTA 02.pdf".
                    DiskOpts.DiskFileName = PathArchivos & "\LISTA DE ACREDITACION - PERIODO " & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00") & "-" & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000") & " - LISTA " & Format(rowCuenta_total("numero"), "00") & ".pdf"
                    Dim expOpts As ExportOptions
                    expOpts = rlo.ExportOptions
                    expOpts.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    expOpts.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                    expOpts.DestinationOptions = DiskOpts
                    expOpts.FormatOptions = formatoOpts
                    rlo.Export()
                    rlo.Close()
                Next
            End Using
        End Using
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub FTPToolStripButton_Click(sender As Object, e As EventArgs) Handles FTPToolStripButton.Click
        ' lv1 is refilled first because every generator except the CSU and accreditation list ones
        ' walks lv1 for its liquidations.
        Me.MostrarToolStripButton_Click(sender, e)

        If Me.lv1.Items.Count = 0 Then
            MessageBox.Show("No hay datos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' Cancelling the folder picker stops the run before any folder is created.
        If Me.FolderBrowserDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        Dim PathArchivos As IO.DirectoryInfo
        Dim PathArchivosStr As String

        ' Creates, or reuses if it already exists, a folder named Sueldos followed by month and
        ' year inside the chosen folder, for example Sueldos032024 for 2024/03.
        PathArchivos = Directory.CreateDirectory(Me.FolderBrowserDlg.SelectedPath & "\Sueldos" & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00") & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000"))
        PathArchivosStr = PathArchivos.FullName

        Me.Cursor = Cursors.WaitCursor

        ProgresoToolStripProgressBar.Visible = True
        Dim pudo_generar As Boolean = True
        ' ExportarCSU runs first because it empties the folder; running it after the PDFs would
        ' delete them. This path always produces CSU plus all PDFs, ignoring the form's check
        ' boxes, and the first exception ends generation and skips the upload.
        Try
            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: CSU asaut ..."
            ExportarCSU(PathArchivosStr)
            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs Totales generales ..."
            GenerarTotalesGeneralesPDF(PathArchivosStr)
            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs Planilla de liquidación de haberes ..."
            GenerarPlanillaLiquidacionHaberesPDFs(PathArchivosStr)
            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs Planilla de imputacion contable ..."
            GenerarPlanillaImputacionContablePDFs(PathArchivosStr)
            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs padrón de liquidación ..."
            GenerarMaestroLiquidacionPDFs(PathArchivosStr)
            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs libro de sueldos y jornales ..."
            GenerarLibroSueldosPDFs(PathArchivosStr)
            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs lista de acreditación ..."
            GenerarListaAcreditacionPDFs(PathArchivosStr)
            pudo_generar = True

        Catch ex As Exception
            pudo_generar = False
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
        ProgresoToolStripProgressBar.Visible = False
        ProcesoToolStripStatusLabel2.Text = ""


        If pudo_generar Then
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' The FTP address, user, password and target folder all come from oPARAMETROS;
            ' ClassFTP is used only through ExisteFolder, CrearFolder, BorrarFolder and
            ' SubirArchivo.
            Dim oFTP As New ClassFTP(oPARAMETROS.SELECT_PARAMETROS_FTP_URL, oPARAMETROS.SELECT_PARAMETROS_FTP_USUARIO, oPARAMETROS.SELECT_PARAMETROS_FTP_PASSWORD)
            ' The base remote folder is created only when missing, so uploads from earlier periods
            ' stay in place.
            If Not oFTP.ExisteFolder(oPARAMETROS.SELECT_PARAMETROS_FTP_FOLDER) Then
                oFTP.CrearFolder(oPARAMETROS.SELECT_PARAMETROS_FTP_FOLDER)
            End If
            Dim carpeta As String = "Sueldos" & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00") & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000")
            ' The period's remote folder is deleted when present and then recreated empty, so
            ' after the upload it holds only this run's files.
            If oFTP.ExisteFolder(oPARAMETROS.SELECT_PARAMETROS_FTP_FOLDER & "\" & carpeta) Then
                oFTP.BorrarFolder(oPARAMETROS.SELECT_PARAMETROS_FTP_FOLDER & "\" & carpeta)
            End If
            oFTP.CrearFolder(oPARAMETROS.SELECT_PARAMETROS_FTP_FOLDER & "\" & carpeta)

            Dim di As New IO.DirectoryInfo(PathArchivosStr)
            Dim diar1 As IO.FileInfo() = di.GetFiles()
            Dim dra As IO.FileInfo

            ' Every file in the local period folder is uploaded, not just the ones produced in
            ' this run. The first failure stops the loop, so the flag ends false only when some
            ' file was not sent; files uploaded before the failure stay on the server.
            For Each dra In diar1
                Try
                    oFTP.SubirArchivo(dra.FullName, oPARAMETROS.SELECT_PARAMETROS_FTP_FOLDER & "/" & carpeta)
                    pudo_generar = True
                Catch ex As Exception
                    pudo_generar = False
                    Exit For
                End Try
                ' DoEvents keeps the window repainting between uploads, which run on the UI
                ' thread.
                Application.DoEvents()
            Next

            Me.Cursor = Cursors.Default

            If pudo_generar Then
                MessageBox.Show("Los datos han sido generados en " & PathArchivosStr & " y subidos al FTP.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Fallo al subir al FTP. Intentelo manualmente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

    End Sub

    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportarExcelToolStripButton.Click
        Dim archivo As String = ""
        ' The suggested name combines year and month, for example "IMPUTACIONES CONTABLES -
        ' PERIODO 202403" for 2024/03.
        archivo = "IMPUTACIONES CONTABLES - PERIODO " & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000") & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00")
        Me.SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        Me.SaveDlg.DefaultExt = "XLSX"
        Me.SaveDlg.FileName = archivo
        Me.SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If Me.SaveDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        archivo = Me.SaveDlg.FileName

        ' Open a connection to the database.
        Dim dt As New DataTable
        Using sqlConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
            sqlConn.Open()

            ' Same liquidation query as the on-screen list, run here so the workbook does not
            ' depend on lv1 being filled.
            Using sqlDataAdapter As SqlDataAdapter = New SqlDataAdapter("SELECT LIQUIDACION FROM LIQUIDACIONES WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA WHERE ANIO = LIQUIDACIONES.ANIO AND MES = LIQUIDACIONES.MES AND LIQUIDACION = LIQUIDACIONES.LIQUIDACION AND CONCEPTOS.CODIGO_CUENTA <> 0) ORDER BY LIQUIDACION", sqlConn)
                sqlDataAdapter.Fill(dt)
            End Using

        End Using

        ' Start Excel and get Application object.
        Me.Cursor = Cursors.WaitCursor
        ' Excel is started through COM interop as a new, hidden instance, and the code below is
        ' responsible for closing and quitting it.
        Dim app As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application
        Dim workbook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Try
        workbook = app.Workbooks.Add
        ' With alerts off, SaveAs replaces an existing file of the same name without asking.
        app.DisplayAlerts = False

        Dim indice_tabla As Integer = 0

        For Each row As DataRow In dt.Rows
            indice_tabla += 1
            ' A new workbook already contains some sheets, so a sheet is added after the previous
            ' one only when the liquidation index goes past the current count. With no
            ' liquidations the loop adds nothing and the workbook is saved as Excel created it.
            If workbook.Worksheets.Count < indice_tabla Then
                workbook.Worksheets.Add(, workbook.Worksheets.Item(indice_tabla - 1), System.Reflection.Missing.Value, System.Reflection.Missing.Value)
            End If
            Dim worksheet As Microsoft.Office.Interop.Excel.Worksheet = CType(workbook.Worksheets.Item(indice_tabla), Microsoft.Office.Interop.Excel.Worksheet)

            ' Each sheet is named after its liquidation, for example "Liquidación 3"; sheet names
            ' must be unique within the workbook, which holds as long as the liquidation numbers
            ' differ.
            worksheet.Name = "Liquidación " & row("liquidacion").ToString


            ' DATOS DE LA FILA
            'TITULOS CONTENIDOS EN LA HOJA
            worksheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
            worksheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
            worksheet.Cells(5, 1) = "DETALLE DE IMPUTACIONES"
            worksheet.Range(worksheet.Cells(5, 1), worksheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            worksheet.Cells(6, 1) = "LIQUIDACION: " & Format(GetAnioPeriodo(Me.txtPeriodo.Text) & "/" & GetMesPeriodo(Me.txtPeriodo.Text) & " - " & row("liquidacion").ToString & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), row("liquidacion")), "")
            worksheet.Range(worksheet.Cells(6, 1), worksheet.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' Rows 1 to 6 hold the title block, row 8 the column headers, and detail rows start at
            ' 9 because fila is incremented before each write.
            Dim fila As Integer = 8
            worksheet.Cells(fila, 1) = "COD.AREA"
            worksheet.Cells(fila, 2) = "DESCRIPCION AREA"
            worksheet.Cells(fila, 3) = "Nº DE PLANILLA"
            worksheet.Cells(fila, 4) = "COD.CUENTA"
            worksheet.Cells(fila, 5) = "DESCRIPCION CUENTA"
            worksheet.Cells(fila, 6) = "COMPROMISO"
            worksheet.Cells(fila, 7) = "CTA.CTE"

            Dim xlRangoTitulos As Excel.Range = worksheet.Range(worksheet.Cells(fila, 1), worksheet.Cells(fila, 8))
            xlRangoTitulos.VerticalAlignment = Excel.XlVAlign.xlVAlignTop
            Dim xlBorder As Excel.Border = xlRangoTitulos.Borders(Excel.XlBordersIndex.xlEdgeTop)
            xlBorder.LineStyle = Excel.XlLineStyle.xlContinuous
            xlBorder.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            Dim xlBorderInferior As Excel.Border = xlRangoTitulos.Borders(Excel.XlBordersIndex.xlEdgeBottom)
            xlBorderInferior.LineStyle = Excel.XlLineStyle.xlContinuous
            xlBorderInferior.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

            Dim dtDetail As New DataTable
            Using sqlConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                ' Groups per area, planilla, account and account type. Amounts on accounts with
                ' CUENTAS.TIPO 1 go to SUMA_COMPROMISO and those with TIPO 2 to SUMA_CTACTE, so
                ' each row normally fills one of the two columns and the other is zero. MONTO is
                ' summed unsigned.
                Using sqlDataAdapter As SqlDataAdapter = New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA, CONCEPTOS.CODIGO_CUENTA, CUENTAS.TIPO AS TIPO_CUENTA, SUM(CASE WHEN CUENTAS.TIPO = 1 THEN MONTO ELSE 0 END) AS SUMA_COMPROMISO, SUM(CASE WHEN CUENTAS.TIPO = 2 THEN MONTO ELSE 0 END) AS SUMA_CTACTE FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                                                            "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                                                                            "INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                                                                            "INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA " &
                                                                            "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & row("liquidacion").ToString & " AND CONCEPTOS.CODIGO_CUENTA <> 0 " &
                                                                            "GROUP BY LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA, CONCEPTOS.CODIGO_CUENTA, CUENTAS.TIPO " &
                                                                            "ORDER BY LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, CONCEPTOS.CODIGO_CUENTA", sqlConn)
                    sqlDataAdapter.Fill(dtDetail)
                End Using
            End Using

            'DETALLE DE IMPUTACIONES
            For Each rowDetail As DataRow In dtDetail.Rows
                fila += 1

                worksheet.Cells(fila, 1) = rowDetail("codigo_area").ToString
                worksheet.Cells(fila, 2) = oAREAS.SELECT_DESCRIPCION(rowDetail("codigo_area"))
                worksheet.Cells(fila, 3) = Format(rowDetail("numero_planilla"), "000000")
                worksheet.Cells(fila, 4) = rowDetail("codigo_cuenta").ToString
                worksheet.Cells(fila, 5) = oCUENTAS.SELECT_DESCRIPCION(rowDetail("codigo_cuenta"))
                ' The raw sums are written as numbers so Excel can format and total them.
                worksheet.Cells(fila, 6) = rowDetail("suma_compromiso")
                worksheet.Cells(fila, 7) = rowDetail("suma_ctacte")
            Next
            ' Only column 7 gets this format, from row 9 to the last detail row. Its three
            ' sections show negatives without a minus sign and zero as a blank, so -1500 displays
            ' as 1,500.00 and 0 shows nothing.
            worksheet.Range(worksheet.Cells(9, 7), worksheet.Cells(fila, 7)).NumberFormat = "#,###,##0.00;#,###,##0.00; "
            worksheet.Range(worksheet.Cells(8, 7), worksheet.Cells(fila, 7)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

            ' Draws a line under the last detail row; with no details fila is still 8, so the line
            ' goes under the headers.
            Dim xlBorder2 As Excel.Border = worksheet.Range(worksheet.Cells(fila, 1), worksheet.Cells(fila, 7)).Borders.Item(Excel.XlBordersIndex.xlEdgeBottom)
            xlBorder2.LineStyle = Excel.XlLineStyle.xlContinuous
            xlBorder2.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

            ' Column widths are fitted only to the header and detail block, so the longer title
            ' lines in rows 1 to 6 do not widen column 1.
            worksheet.Range(worksheet.Cells(8, 1), worksheet.Cells(fila, 7)).Columns.AutoFit()
        Next

        Me.Cursor = Cursors.Default

        ' The save is inside the Try so that a failure here also closes the workbook and quits
        ' Excel.
        workbook.SaveAs(archivo)
        Catch
            ' On any failure the workbook is discarded unsaved, Excel is quit so no hidden
            ' instance is left running, and the exception is rethrown to the caller.
            Me.Cursor = Cursors.Default
            If workbook IsNot Nothing Then
                workbook.Close(False)
            End If
            app.Quit()
            app = Nothing
            Throw
        End Try

        ' The Integer 1 is converted to True in the If below, so the saved file is always opened
        ' after the message.
        Dim abrir_archivo As Integer = 1
        MessageBox.Show("El archivo ha sido generado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The workbook is closed and Excel quit before AbrirArchivo, so the hidden Excel instance
        ' no longer holds the file when the default program opens it.
        workbook.Close()
        app.Quit()
        app = Nothing
        If abrir_archivo Then
            AbrirArchivo(archivo)
        End If
    End Sub

    Private Sub MailToolStripButton1_Click(sender As Object, e As EventArgs) Handles MailToolStripButton1.Click
        ' Integer.MinValue stands for an SMTP port that was never configured, and no files are
        ' generated in that case.
        If oPARAMETROS.SELECT_SMTP_PORT = Integer.MinValue Then
            MessageBox.Show("No se puede enviar por mail porque aún no se realizaó la configuración SMTP. Para completarla diríjase a Archivos y luego Parámetros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' lv1 is refreshed before the dialog so the generators see the current period's
        ' liquidations.
        Me.MostrarToolStripButton_Click(sender, e)
        If Me.lv1.Items.Count = 0 Then
            MessageBox.Show("No hay datos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim EmailDestino As String = ""
        Dim AsuntoDestino As String = ""
        Dim CuerpoDestino As String = ""

        ' The form's default instance is disposed at End Using, so the next time this handler runs
        ' VB creates a fresh dialog with the defaults below.
        Using frm As frmDialogoSendMail = frmDialogoSendMail
            frm.txtDestinos.Text = "contable@estudio.example"
            frm.txtSubject.Text = "Adjunto archivos de " & oORGANIZACION.SELECT_PARAMETROS_NOMBRE & " correspondientes al período " + Me.txtPeriodo.Text
            frm.txtBody.Text = frm.txtSubject.Text + vbCrLf + vbCrLf + "Enviado desde SM (Sistema de Sueldos y Jornales municipal)"
            frm.ShowDialog()
            ' The dialog's cancelado flag tells whether the user cancelled; the recipients,
            ' subject and body are copied only when it is false, and a cancel stops before any
            ' folder is created.
            If Not frm.cancelado Then
                EmailDestino = frm.txtDestinos.Text
                AsuntoDestino = frm.txtSubject.Text
                CuerpoDestino = frm.txtBody.Text
            Else
                Exit Sub
            End If
        End Using

        If Me.FolderBrowserDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        Dim PathArchivos As IO.DirectoryInfo
        Dim PathArchivosStr As String

        PathArchivos = Directory.CreateDirectory(Me.FolderBrowserDlg.SelectedPath & "\Sueldos" & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00") & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000"))
        PathArchivosStr = PathArchivos.FullName

        Me.Cursor = Cursors.WaitCursor

        ProgresoToolStripProgressBar.Visible = True
        ProcesoToolStripStatusLabel2.Text = "Generando los archivos..."
        ' Generation errors are shown but do not stop the mail, so whatever files were written
        ' before the failure are still sent.
        Try
            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: CSUs asaut ..."
            ExportarCSU(PathArchivosStr)
            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs Totales generales ..."
            GenerarTotalesGeneralesPDF(PathArchivosStr)
            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs Planilla de liquidación de haberes ..."
            GenerarPlanillaLiquidacionHaberesPDFs(PathArchivosStr)
            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs Planilla de imputacion contable ..."
            GenerarPlanillaImputacionContablePDFs(PathArchivosStr)
            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs padrón de liquidación ..."
            GenerarMaestroLiquidacionPDFs(PathArchivosStr)
            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs libro de sueldos y jornales ..."
            GenerarLibroSueldosPDFs(PathArchivosStr)
            ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs lista de acreditación ..."
            GenerarListaAcreditacionPDFs(PathArchivosStr)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' EnumerateFiles is evaluated lazily, so the Count and ElementAtOrDefault calls below each
        ' read the folder again.
        Dim RutaArchivos As IEnumerable(Of String) = Directory.EnumerateFiles(PathArchivosStr)

        ' An empty folder ends the run with a message and resets the status controls that would
        ' otherwise stay on.
        If RutaArchivos.Count = 0 Then
            MessageBox.Show("No hay archivos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ProgresoToolStripProgressBar.Visible = False
            ProcesoToolStripStatusLabel2.Text = ""
            Me.Cursor = Cursors.Default
            Exit Sub
        End If


        ' The attachment array is grown one slot per file with ReDim Preserve. For three files it
        ' ends with indices 0 to 2, holding the full paths in the order the folder returned them.
        Dim ArchivosEnviar(0) As String
        For i As Integer = 0 To RutaArchivos.Count - 1
            ReDim Preserve ArchivosEnviar(i)
            ArchivosEnviar(i) = RutaArchivos.ElementAtOrDefault(i)
        Next

        Me.Cursor = Cursors.WaitCursor

        Try
            ' VelreNex.oMail.Send receives the recipient text, an empty second address argument,
            ' the subject, the body and every file path in the folder.
            VelreNex.oMail.Send(EmailDestino, "", AsuntoDestino, CuerpoDestino, ArchivosEnviar)
            MessageBox.Show(RutaArchivos.Count & " archivos han sido enviados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar enviar el e-mail." & vbNewLine & vbNewLine & "Detalles:" & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ProgresoToolStripProgressBar.Visible = False
        ProcesoToolStripStatusLabel2.Text = ""
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub Exportar()

        ' Refills lv1 first, because the CSU file names and most of the generators read the
        ' liquidations from lv1.
        Me.Mostrar()

        If Me.lv1.Items.Count = 0 Then
            MessageBox.Show("No hay datos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Me.FolderBrowserDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        Dim PathArchivos As IO.DirectoryInfo
        Dim PathArchivosStr As String

        ' Same Sueldos<MM><YYYY> folder as the FTP and mail paths, so running any of them for the
        ' same period reuses and overwrites one folder.
        PathArchivos = Directory.CreateDirectory(Me.FolderBrowserDlg.SelectedPath & "\Sueldos" & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00") & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000"))
        PathArchivosStr = PathArchivos.FullName

        ProgresoStatusStrip1.Visible = True
        ProgresoToolStripProgressBar.Visible = True
        ProcesoToolStripStatusLabel2.Text = "Generando los archivos ..."

        Me.Cursor = Cursors.WaitCursor

        Try
            ' The folder is emptied up front so that a run with the CSU box unchecked still starts
            ' from a clean folder. The empty Catch covers the error Kill raises when there is
            ' nothing to delete.
            Kill(PathArchivosStr & "\*.*")
        Catch ex As Exception

        End Try

        Dim hubo_error_procesando As Boolean = False

        Try

            ' The CSU step runs first because ExportarCSU deletes everything in the folder. Any
            ' generator placed before it would lose its files.
            If Me.chkIncluirASAUT.Checked Then

                ProcesoToolStripStatusLabel2.Text = "Generando los archivos: ASAUT CSU ..."
                ExportarCSU(PathArchivosStr)

            End If

            ' Writes six PDF groups in a fixed order; each group handles its own per-liquidation
            ' skipping.
            If Me.chkIncluirArchivosPDF.Checked Then

                ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs Totales generales ..."
                GenerarTotalesGeneralesPDF(PathArchivosStr)
                ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs Planilla de liquidación de haberes ..."
                GenerarPlanillaLiquidacionHaberesPDFs(PathArchivosStr)
                ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs Planilla de imputacion contable ..."
                GenerarPlanillaImputacionContablePDFs(PathArchivosStr)
                ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs maestro de liquidación ..."
                GenerarMaestroLiquidacionPDFs(PathArchivosStr)
                ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs libro de sueldos y jornales ..."
                GenerarLibroSueldosPDFs(PathArchivosStr)
                ProcesoToolStripStatusLabel2.Text = "Generando los archivos: PDFs lista de acreditación ..."
                GenerarListaAcreditacionPDFs(PathArchivosStr)

            End If

            ' XLSX output: the wage sheet and liquidations archive per lv1 row with data, then the
            ' master salary sheet built from a stored template.
            If Me.chkIncluirArchivosXLSXs.Checked Then

                ProcesoToolStripStatusLabel2.Text = "Generando los archivos: XLSX Planilla de liquidación de haberes ..."
                GeneraPlanillaHaberesXLSXs(PathArchivosStr)
                ProcesoToolStripStatusLabel2.Text = "Generando los archivos: XLSX Archivo de liquidaciones ..."
                GeneraLibroSueldosXLSXs(PathArchivosStr)
                ProcesoToolStripStatusLabel2.Text = "Generando los archivos: XLSX Archivos maestros de sueldos ..."
                GenerarPlanillaArchivoMaestro(PathArchivosStr)

            End If

            ' GenerarListaAcreditacionTXTs ends by copying a PDF into the folder. It relies on the
            ' earlier Kill, because File.Copy without overwrite fails when the target already
            ' exists.
            If Me.chkIncluirListasAcreditacionTXT.Checked Then

                ProcesoToolStripStatusLabel2.Text = "Generando los archivos: TXT Listas de actreditación ..."
                GenerarListaAcreditacionTXTs(PathArchivosStr)

            End If

        Catch ex As Exception
            ' The first exception skips every later step; files already written stay in the folder
            ' and the success message is suppressed.
            hubo_error_procesando = True
            Sylania_Mensajes_Pantalla.oMessageBox.MostrarExepcion("Error durante el procesamiento...", "CONTABILIDAD > EXPORTAR", ex, "")
        End Try

        ProcesoToolStripStatusLabel2.Text = ""

        Me.Cursor = Cursors.Default

        ProgresoToolStripProgressBar.Visible = False

        ProgresoStatusStrip1.Visible = False

        If Not hubo_error_procesando Then
            MessageBox.Show("Se ha creado la carpeta " & PathArchivosStr & " y guardado los archivos para el Sistema contable.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    ''' <summary>
    ''' Same refresh as MostrarToolStripButton_Click, used by Exportar, with a final step that moves
    ''' focus out of the period box.
    ''' </summary>
    Private Sub Mostrar()
        Me.lv1.Items.Clear()
        Me.lv2.Items.Clear()
        Me.lv3.Items.Clear()

        If PeriodoOk(Me.txtPeriodo.Text) = False Then
            Exit Sub
        End If

        Dim dt As New DataTable
        Using sqlConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
            sqlConn.Open()

            Using sqlDataAdapter As SqlDataAdapter = New SqlDataAdapter("SELECT LIQUIDACION FROM LIQUIDACIONES WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA WHERE ANIO = LIQUIDACIONES.ANIO AND MES = LIQUIDACIONES.MES AND LIQUIDACION = LIQUIDACIONES.LIQUIDACION AND CONCEPTOS.CODIGO_CUENTA <> 0) ORDER BY LIQUIDACION", sqlConn)
                sqlDataAdapter.Fill(dt)
            End Using

        End Using
        If dt.Rows.Count = 0 Then
            MessageBox.Show("No se encontraron movimientos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        For Each row As DataRow In dt.Rows
            Dim lvt As ListViewItem
            lvt = Me.lv1.Items.Add("")
            lvt.SubItems.Add(Format(row("liquidacion"), "00"))
            lvt.SubItems.Add(oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), row("liquidacion")))
            lvt.SubItems.Add(oLIQUIDACIONES.SELECT_COMENTARIOS(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), row("liquidacion")))
        Next
        ' periodo_mostrado must be set before the focus moves: SendKeys TAB takes focus away from
        ' txtPeriodo and fires its LostFocus handler, which would otherwise find a mismatch and
        ' clear the freshly filled lists.
        periodo_mostrado = Me.txtPeriodo.Text
        Me.txtPeriodo.Focus()
        SendKeys.Send("{TAB}")
    End Sub

    ''' <summary>
    ''' Writes the wage liquidation sheet XLSX for each lv1 liquidation with at least one concept of
    ''' TIPO 1 to 7, delegating the workbook itself to
    ''' oListadosMovimientosPlanillaLiquidacionHaberes.ExportarExcel.
    ''' </summary>
    Private Sub GeneraPlanillaHaberesXLSXs(PathArchivos As String)
        For Each lviLiquidacion As ListViewItem In Me.lv1.Items
            Using sqlConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                sqlConn.Open()
                Using sqlComm As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND TIPO >= 1 AND TIPO <= 7", sqlConn)
                    sqlComm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                    sqlComm.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
                    sqlComm.Parameters.AddWithValue("@LIQUIDACION", Short.Parse(lviLiquidacion.SubItems(1).Text))
                    ' The count and export run while the connection is still open; the export
                    ' receives only the period, the liquidation and the target path.
                    Dim cantidadRegistros As Integer = sqlComm.ExecuteScalar()
                    If cantidadRegistros > 0 Then
                        oListadosMovimientosPlanillaLiquidacionHaberes.ExportarExcel(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), Short.Parse(lviLiquidacion.SubItems(1).Text), PathArchivos + "\PLANILLA DE LIQUIDACION DE HABERES - PERIODO " & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00") & "-" & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000") & " - LIQUIDACION " & lviLiquidacion.SubItems(1).Text & ".XLSX")
                    End If
                End Using
            End Using
        Next
    End Sub
    ''' <summary>
    ''' Performs the same count check and writes the same PLANILLA DE LIQUIDACION DE HABERES XLSX
    ''' file name through the same ExportarExcel call as GeneraPlanillaHaberesXLSXs.
    ''' </summary>
    Private Sub GeneraNuevaPlanillaHaberesXLSXs(PathArchivos As String)
        For Each lviLiquidacion As ListViewItem In Me.lv1.Items
            Using sqlConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                sqlConn.Open()
                Using sqlComm As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND TIPO >= 1 AND TIPO <= 7", sqlConn)
                    sqlComm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                    sqlComm.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
                    sqlComm.Parameters.AddWithValue("@LIQUIDACION", Short.Parse(lviLiquidacion.SubItems(1).Text))
                    Dim cantidadRegistros As Integer = sqlComm.ExecuteScalar()
                    If cantidadRegistros > 0 Then
                        oListadosMovimientosPlanillaLiquidacionHaberes.ExportarExcel(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), Short.Parse(lviLiquidacion.SubItems(1).Text), PathArchivos + "\PLANILLA DE LIQUIDACION DE HABERES - PERIODO " & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00") & "-" & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000") & " - LIQUIDACION " & lviLiquidacion.SubItems(1).Text & ".XLSX")
                    End If
                End Using
            End Using
        Next
    End Sub
    ''' <summary>
    ''' Writes an ARCHIVO DE LIQUIDACIONES XLSX per lv1 liquidation that has concepts of TIPO 1 to
    ''' 7, through oListados_movimientos_liquidacion_libro_sueldos.GenerarXLSx.
    ''' </summary>
    Private Sub GeneraLibroSueldosXLSXs(PathArchivos As String)
        For Each lviLiquidacion As ListViewItem In Me.lv1.Items
            Using sqlConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                sqlConn.Open()
                Using sqlComm As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND TIPO >= 1 AND TIPO <= 7", sqlConn)
                    sqlComm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                    sqlComm.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
                    sqlComm.Parameters.AddWithValue("@LIQUIDACION", Short.Parse(lviLiquidacion.SubItems(1).Text))
                    Dim cantidadRegistros As Integer = sqlComm.ExecuteScalar()
                    If cantidadRegistros > 0 Then
                        oListados_movimientos_liquidacion_libro_sueldos.GenerarXLSx(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), Short.Parse(lviLiquidacion.SubItems(1).Text), PathArchivos + "\ARCHIVO DE LIQUIDACIONES - PERIODO " & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00") & "-" & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000") & " - LIQUIDACION " & lviLiquidacion.SubItems(1).Text & ".XLSX")
                    End If
                End Using
            End Using
        Next
    End Sub
    ''' <summary>
    ''' One cPlantillaLiquidacionXLSX instance is reused for every liquidation, and its template is
    ''' reloaded before each GenerarXLSX call.
    ''' </summary>
    Private Sub GenerarPlanillaArchivoMaestro(PathArchivos As String)
        Dim planillaArchivoMaestro As New cPlantillaLiquidacionXLSX
        For Each lviLiquidacion As ListViewItem In Me.lv1.Items
            Dim planillaCadenaXML As String
            Using sqlConn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                sqlConn.Open()
                ' The template is stored as text in PLANTILLAS_XLSX under a fixed name, so
                ' renaming that row in the database changes which template is loaded here.
                Using sqlComm As SqlCommand = New SqlCommand("SELECT PLANTILLA FROM PLANTILLAS_XLSX WHERE NOMBRE = @NOMBRE", sqlConn)
                    sqlComm.Parameters.AddWithValue("@NOMBRE", "PLANILLA ARCHIVO MAESTRO DE SUELDOS")
                    planillaCadenaXML = sqlComm.ExecuteScalar()

                    planillaArchivoMaestro.LoadCadenaXML(planillaCadenaXML)
                    ' Unlike the other XLSX names, this one has no " - PERIODO " part; for 2024/03
                    ' and liquidation "03" it is "PLANILLA ARCHIVO MAESTRO DE SUELDOS 03-2024 -
                    ' LIQUIDACION 03.XLSX".
                    planillaArchivoMaestro.GenerarXLSX(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), Short.Parse(lviLiquidacion.SubItems(1).Text), PathArchivos + "\PLANILLA ARCHIVO MAESTRO DE SUELDOS " & Format(GetMesPeriodo(Me.txtPeriodo.Text), "00") & "-" & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000") & " - LIQUIDACION " & lviLiquidacion.SubItems(1).Text & ".XLSX")

                End Using
            End Using

        Next
    End Sub
    ''' <summary>
    ''' Writes one accreditation TXT file per LIQUIDACIONES_CR_MACRO1 row of the period, then copies
    ''' a fixed PDF from the program folder next to them.
    ''' </summary>
    Private Sub GenerarListaAcreditacionTXTs(PathArchivos As String)
        Dim dtCuentas_totales As New DataTable
        ' This adapter receives a connection string rather than a connection, so it creates, opens
        ' and closes its own connection inside Fill.
        Using sqlDataAdapter As SqlDataAdapter = New SqlDataAdapter("
      SELECT * 
      FROM LIQUIDACIONES_CR_MACRO1 
      WHERE 
      ANIO = @ANIO AND 
      MES = @MES  
      ORDER BY 
      LIQUIDACION, 
      NUMERO", CADENA_CONEXION_SQLSERVER())

            ' Unlike the string-built queries elsewhere in the form, year and month are passed as
            ' parameters here.
            sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
            sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
            sqlDataAdapter.Fill(dtCuentas_totales)
        End Using

        For i As Integer = 0 To dtCuentas_totales.Rows.Count - 1
            Dim rowCuenta_total As DataRow = dtCuentas_totales.AsEnumerable.ElementAtOrDefault(i)
            ' The layout is chosen again for every row from
            ' oPARAMETROS.SELECT_FORMATO_LISTA_ACREDITACION. Nuevo uses NOMBRE_NUEVO and
            ' GenerarNuevo, and any other value uses NOMBRE_VIEJO and GenerarViejo, which also
            ' receives NUMERO_CONVENIO.
            If oPARAMETROS.SELECT_FORMATO_LISTA_ACREDITACION() = Melrilia_Tipos_SM.mTipos.TiposFormatoAcreditacionENUM.Nuevo Then
                Dim ArchivoMacro1TXT As String = PathArchivos + "\" & oMovimientos_listas_acreditacion.NOMBRE_NUEVO(rowCuenta_total("ANIO"), rowCuenta_total("MES"), rowCuenta_total("NUMERO"), rowCuenta_total("NUMERO_CONVENIO"))
                oMovimientos_listas_acreditacion.GenerarNuevo(rowCuenta_total("ANIO"), rowCuenta_total("MES"), rowCuenta_total("LIQUIDACION"), rowCuenta_total("NUMERO"), ArchivoMacro1TXT)
            Else
                Dim ArchivoMacro1TXT As String = PathArchivos + "\" & oMovimientos_listas_acreditacion.NOMBRE_VIEJO(rowCuenta_total("ANIO"), rowCuenta_total("MES"), rowCuenta_total("NUMERO"), rowCuenta_total("NUMERO_CONVENIO"))
                oMovimientos_listas_acreditacion.GenerarViejo(rowCuenta_total("ANIO"), rowCuenta_total("MES"), rowCuenta_total("LIQUIDACION"), rowCuenta_total("NUMERO"), rowCuenta_total("NUMERO_CONVENIO"), ArchivoMacro1TXT)
            End If
        Next
        ' File.Copy without the overwrite flag throws when the target exists, and it also throws
        ' when the source PDF is missing from the program's startup folder; either case reaches
        ' Exportar's Catch and stops the run.
        System.IO.File.Copy(System.Windows.Forms.Application.StartupPath & "\Formato acresitacion nueva banca internet.pdf", PathArchivos & "\Formato acresitacion nueva banca internet.pdf")
    End Sub

    Private Sub ExportarEstudioToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportarEstudioToolStripButton.Click
        ' Turns on all four outputs and runs the regular export. The boxes stay checked
        ' afterwards, so a later plain export uses the same selection.
        Me.chkIncluirASAUT.Checked = True
        Me.chkIncluirListasAcreditacionTXT.Checked = True
        Me.chkIncluirArchivosXLSXs.Checked = True
        Me.chkIncluirArchivosPDF.Checked = True
        Exportar()
    End Sub

    Private Sub ExportarHTCToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportarHTCToolStripButton1.Click
        ' Same as the full export except that the CSU files are left out; the check box states
        ' persist after the run.
        Me.chkIncluirASAUT.Checked = False
        Me.chkIncluirListasAcreditacionTXT.Checked = True
        Me.chkIncluirArchivosXLSXs.Checked = True
        Me.chkIncluirArchivosPDF.Checked = True
        Exportar()
    End Sub
End Class
