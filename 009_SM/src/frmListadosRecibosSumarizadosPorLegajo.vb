' Lets the user pick a legajo and a from/to period typed as yyyy/mm, then either fills the grid dg
' with each payroll concept's quantity and amount summed over that range, or opens a Crystal
' report built from the same inputs. Both the Mostrar and Impresora handlers run the same checks
' in the same order: the print permission, both periods through PeriodoOk, then a re-run of the
' legajo LostFocus handler, where an empty txtNombre means the legajo was not found. The grid path
' reads one grouped SQL row per concept, places its amount in a column chosen by the concept's
' TIPO, keeps per-type running totals in locals and writes them to the summary text boxes at the
' end.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports GalveTor.ConfigSQL
Imports BrimeLin
Imports QuaneVan
Imports QuaneVan.modLOGS
Imports BrareTor
Imports Melrilia_Driver_HARDKey
Imports GarvoTia

Public Class frmListadosRecibosSumarizadosPorLegajo

    Inherits System.Windows.Forms.Form
    Dim dtConceptos As New DataTable

    ''' <summary>
    ''' Places the form at the top-left corner, builds the CONCEPTOS table schema and prefills both
    ''' period boxes when a year is active.
    ''' </summary>
    Private Sub frmListadosRecibosSumarizados_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0
        'ARMANDO LA TABLA DE CONCEPTOS
        dtConceptos = New DataTable
        dtConceptos.TableName = "CONCEPTOS"
        dtConceptos.Columns.Add("ORDEN", GetType(Integer))
        dtConceptos.Columns.Add("CODIGO", GetType(Int64))
        dtConceptos.Columns.Add("DESCRIPCION", GetType(String))
        dtConceptos.Columns.Add("CANTIDAD", GetType(Decimal))
        dtConceptos.Columns.Add("MONTO", GetType(Decimal))

        ' With ANIO_ACTIVADO at 0 both period boxes stay blank; otherwise both get the same
        ' period, e.g. ANIO 987 and MES 7 give "0987/07", so the default range is one month.
        If ANIO_ACTIVADO <> 0 Then
            txtDesde.Text = Format(ANIO_ACTIVADO, "0000") + "/" + Format(MES_ACTIVADO, "00")
            txtHasta.Text = Format(ANIO_ACTIVADO, "0000") + "/" + Format(MES_ACTIVADO, "00")
        End If

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
    '***********************************************************************
    '		             EVENTOS PANTALLA
    '***********************************************************************
    '*****************************************************************************
    '		LEGAJO
    '*****************************************************************************
    Private Sub txtLegajo1_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub txtLegajo1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo.KeyPress
        Call Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The name is cleared first, so non-numeric input leaves txtNombre empty; the Mostrar and
    ''' Impresora handlers call this method and read an empty txtNombre as an unknown legajo.
    ''' </summary>
    Private Sub txtLegajo1_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo.LostFocus
        txtNombre.Text = ""
        If Not IsNumeric(txtLegajo.Text) Then
            Exit Sub
        End If
        txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajo.Click
        Dim legajo As Int64

        ' A result of 0 is treated as no selection and leaves the box unchanged.
        legajo = BuscarLegajo(True, True)
        If legajo <> 0 Then
            txtLegajo.Text = legajo.ToString()
            ' Focus is put on txtLegajo before SendTab, so the SendTab call acts from the legajo
            ' box.
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtPeriodo1_GotFocus(sender As Object, e As EventArgs) Handles txtDesde.GotFocus
        txtDesde.SelectAll()
    End Sub

    Private Sub txtPeriodo1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDesde.KeyPress
        Call Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub
    Private Sub txtPeriodo2_GotFocus(sender As Object, e As EventArgs) Handles txtHasta.GotFocus
        txtHasta.SelectAll()
    End Sub

    Private Sub txtPeriodo2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHasta.KeyPress
        Call Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub MostrarToolStripButton_Click(sender As Object, e As EventArgs) Handles MostrarToolStripButton.Click

        'VALIDANDO PERMISO DE SEGURIDAD
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - LIQUIDACION SUMARIZADA") Then
            Exit Sub
        End If

        If PeriodoOk(txtDesde.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If

        If PeriodoOk(txtHasta.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If

        ' Called directly so the name lookup reflects the current text even if the box never lost
        ' focus after the last edit.
        txtLegajo1_LostFocus(txtLegajo, EventArgs.Empty)
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' The grid must start empty because rows are addressed by the FILA counter starting at 0.
        dg.Rows.Clear()

        Dim RemuneratiVos As Decimal = 0
        Dim DeduccionesRemunerativas As Decimal = 0
        Dim SAC As Decimal = 0
        Dim NoRemuneratiVos As Decimal = 0
        Dim DeduccionesNoRemuneratiVas As Decimal = 0
        Dim AFAMILIARES As Decimal = 0
        Dim RETENCIONES As Decimal = 0
        Dim CONTRIB As Decimal = 0
        Dim PROV_SAC As Decimal = 0
        Dim OTROS As Decimal = 0

        ' The period of each concept row is rebuilt as ANIO + "/" + a two-digit MES and compared
        ' as text with @DESDE and @HASTA, so month 3 becomes "03" and sorts between "01" and "12"
        ' of the same year. The join to LIQUIDACIONES_RECIBOS on legajo, year, month and
        ' liquidation keeps only concept lines that have a receipt row, and the GROUP BY yields
        ' one row per concept code.
        Dim SQL As String = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, CONCEPTOS.DESCRIPCION, CONCEPTOS.TIPO, " +
                                                         "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " +
                                                         "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " +
                                                          "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " +
                                                           "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO AND LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " +
                                                           "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND LTRIM(STR(LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)),2) >= @DESDE AND LTRIM(STR(LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)),2) <= @HASTA " +
                                                            "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, CONCEPTOS.DESCRIPCION, CONCEPTOS.TIPO"

        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            CN.Open()
            Using CMD As New SqlCommand(SQL, CN)
                ' All three parameters are sent as the raw text box strings.
                CMD.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                CMD.Parameters.AddWithValue("@DESDE", txtDesde.Text)
                CMD.Parameters.AddWithValue("@HASTA", txtHasta.Text)
                Dim DR As SqlDataReader = CMD.ExecuteReader()
                Dim FILA As Integer = 0
                Do While DR.Read()
                    dg.Rows.Add()
                    ' Sort key puts type first and code second: tipo 2 with code 15 gives 2000015,
                    ' which sorts after every tipo 1 code and before tipo 3 codes, as long as
                    ' codes stay below 1000000.
                    dg.Rows(FILA).Cells("dgcOrden").Value = CUShort(DR("tipo")) * 1000000 + CLng(DR("codigo"))
                    dg.Rows(FILA).Cells("dgcCodigo").Value = CLng(DR("codigo"))
                    dg.Rows(FILA).Cells("dgcDescripcion").Value = DR("descripcion").ToString
                    ' A NULL quantity sum is shown as an empty cell instead of zero.
                    If Not IsDBNull(DR("suma_cantidad")) Then
                        dg.Rows(FILA).Cells("dgcCantidad").Value = CDec(DR("suma_cantidad"))
                    Else
                        dg.Rows(FILA).Cells("dgcCantidad").Value = ""
                    End If

                    ' Types 1 to 3 go to the Remunerativos column and 4 to 5 to NoRemunerativos,
                    ' and 10 and 11 share Otros; a type outside 1 to 11 still gets a row with
                    ' code, description and quantity but no amount and adds to no total.
                    Select Case CUShort(DR("tipo"))
                        Case 1
                            dg.Rows(FILA).Cells("dgcRemunerativos").Value = CDec(DR("suma_monto"))
                            RemuneratiVos += CDec(DR("suma_monto"))
                        Case 2
                            ' Type 2 is shown negated in the grid but accumulated as a positive
                            ' amount, which is why the totals below subtract
                            ' DeduccionesRemunerativas.
                            dg.Rows(FILA).Cells("dgcRemunerativos").Value = CDec(DR("suma_monto")) * -1
                            DeduccionesRemunerativas += CDec(DR("suma_monto"))
                        Case 3
                            dg.Rows(FILA).Cells("dgcRemunerativos").Value = CDec(DR("suma_monto"))
                            SAC += CDec(DR("suma_monto"))
                        Case 4
                            dg.Rows(FILA).Cells("dgcNoRemunerativos").Value = CDec(DR("suma_monto"))
                            NoRemuneratiVos += CDec(DR("suma_monto"))
                        Case 5
                            ' Type 5 is shown and accumulated as read, and the totals below add
                            ' it.
                            dg.Rows(FILA).Cells("dgcNoRemunerativos").Value = CDec(DR("suma_monto"))
                            DeduccionesNoRemuneratiVas += CDec(DR("suma_monto"))
                        Case 6
                            dg.Rows(FILA).Cells("dgcAsignacionesFamiliares").Value = CDec(DR("suma_monto"))
                            AFAMILIARES += CDec(DR("suma_monto"))
                        Case 7
                            dg.Rows(FILA).Cells("dgcRetenciones").Value = CDec(DR("suma_monto"))
                            RETENCIONES += CDec(DR("suma_monto"))
                        Case 8
                            dg.Rows(FILA).Cells("dgcContribuciones").Value = CDec(DR("suma_monto"))
                            CONTRIB += CDec(DR("suma_monto"))
                        Case 9
                            dg.Rows(FILA).Cells("dgcProvision_sac").Value = CDec(DR("suma_monto"))
                            PROV_SAC += CDec(DR("suma_monto"))
                        Case 10
                            dg.Rows(FILA).Cells("dgcOtros").Value = CDec(DR("suma_monto"))
                            OTROS += CDec(DR("suma_monto"))
                        Case 11
                            dg.Rows(FILA).Cells("dgcOtros").Value = CDec(DR("suma_monto"))
                            OTROS += CDec(DR("suma_monto"))
                    End Select
                    FILA += 1
                Loop
                DR.Close()
            End Using
        End Using

        ' Rows arrive in reader order, so this sort on the hidden order key is what groups them by
        ' type and then code.
        dg.Sort(dgcOrden, System.ComponentModel.ListSortDirection.Ascending)

        ' Net remunerative amount: accumulated 1000 of type 1 and 200 of type 2 show as 1,000.00 -
        ' 200.00 = 800.00.
        txtRemunerativos.Text = Format((RemuneratiVos - DeduccionesRemunerativas), "#,###,##0.00")
        txtSac.Text = Format((SAC), "#,###,##0.00")
        txtNoremunerativos.Text = Format((NoRemuneratiVos + DeduccionesNoRemuneratiVas), "#,###,##0.00")
        txtAsignacionesfamiliares.Text = Format((AFAMILIARES), "#,###,##0.00")
        txtRetenciones.Text = Format((RETENCIONES), "#,###,##0.00")
        txtContribuciones.Text = Format((CONTRIB), "#,###,##0.00")
        txtProvision_sac.Text = Format((PROV_SAC), "#,###,##0.00")
        txtOtros.Text = Format((OTROS), "#,###,##0.00")
        ' Net pay counts only types 1 to 6 and subtracts retentions; contributions, SAC provision
        ' and Otros are left out. With 1000, 200, 0, 300, 0, 50 and retentions 110 the result is
        ' 1,040.00.
        txtNeto.Text = Format((RemuneratiVos - DeduccionesRemunerativas + SAC + NoRemuneratiVos + DeduccionesNoRemuneratiVas + AFAMILIARES - RETENCIONES), "#,###,##0.00")
        RegistrosToolStripStatusLabel.Text = "Registros: " & dg.Rows.Count.ToString

    End Sub

    ''' <summary>
    ''' Repeats the grid handler's checks but does not read the grid; the report is given the same
    ''' legajo and periods as parameters.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click
        'VALIDANDO PERMISO DE SEGURIDAD
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - LIQUIDACION SUMARIZADA") Then
            Exit Sub
        End If

        If PeriodoOk(txtDesde.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If

        If PeriodoOk(txtHasta.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If

        txtLegajo1_LostFocus(txtLegajo, EventArgs.Empty)
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        Dim rpt As New crTotalesGeneralesPeriodosLegajo
        ' Points the report's first data source at the configured server and payroll database;
        ' False selects SQL login, supplied on the next line.
        rpt.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rpt.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        ' Refresh and VerifyDatabase run after the logon is set and before the parameters are
        ' assigned.
        rpt.Refresh()
        rpt.VerifyDatabase()

        ' Company name, address and CUIT come from oORGANIZACION for the report header.
        rpt.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        rpt.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        rpt.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        rpt.SetParameterValue("PERIODO1", txtDesde.Text)
        rpt.SetParameterValue("PERIODO2", txtHasta.Text)
        rpt.SetParameterValue("LEGAJO", txtLegajo.Text)

        ' The viewer is shown non-modally and maximized, titled with this form's caption.
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub
End Class
