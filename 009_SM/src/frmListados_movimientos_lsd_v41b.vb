' Builds the monthly digital payroll book for the active year, month and liquidation, and writes
' it as a fixed-width ASCII text file. The Generar click drives the whole run. PROCESO picks the
' legajos active in the period and calls PROCESO_ADD for each, which reads receipt concept lines
' from SQL Server and appends one PADRON row of totals, codes and validation results. The click
' then splits those rows into export, omitted and error tables, TOTALIZA fills the summary and
' observation tables, and GRABAR_TXT writes records 01 to 04 through the shared StreamWriter field
' sw. The data tables are form fields that are cleared at the start of each run and handed by
' reference to the explorer dialogs. The visibility of the cancel button serves as the flag that
' keeps a run going.
Imports System.IO
Imports System.Text
Imports BrimeLin
Imports Melrilia_Tipos_SM
Imports Melrilia_Tipos_SM.mTipos
Imports BrareTor
Imports Sylania_Mensajes_Pantalla

Public Class frmListados_movimientos_lsd_v41b
    ''' <summary>
    ''' Read once when the form loads, from the PARAMETROS table, and copied unchanged into every
    ''' PADRON row; GrabarArchivoTxtRegistros04 later writes it as a single digit.
    ''' </summary>
    Dim TIPO_EMPLEADOR As Byte

    'Parametros del envio del SICOSS
    Dim IDENTIFICACION_ENVIO As String

    Dim SICOSS_REMUNERACION_MINIMO(11) As Decimal

    ''' <summary>
    ''' Legajo numbers queued for the current run. PROCESO fills it in the NOMBRE order of its
    ''' period query and then walks it by index, so the order of this table is the order of the
    ''' PADRON rows.
    ''' </summary>
    Dim dtLEGAJOS As New DataSetListados_libro_sueldos_digital.LEGAJOSDataTable
    ''' <summary>
    ''' One row per processed legajo, added by PROCESO_ADD. The Generar click copies each row with
    ''' ImportRow into exactly one of dtOMITIDOS, dtERRORES or dtEXPORTAR, so edits to those copies
    ''' do not reach this table.
    ''' </summary>
    Dim dtPADRON As New DataSetListados_libro_sueldos_digital.PADRONDataTable
    Dim bsPadron As New BindingSource
    ''' <summary>
    ''' Rows that go into the text file. Their RENGLON runs 1..n in padrón order, their count goes
    ''' into record 01, and records 02, 03 and 04 as well as the totals in TOTALIZA iterate this
    ''' table.
    ''' </summary>
    Dim dtEXPORTAR As New DataSetListados_libro_sueldos_digital.PADRONDataTable
    Dim bsExportados As New BindingSource
    Dim dtOMITIDOS As New DataSetListados_libro_sueldos_digital.PADRONDataTable
    Dim bsOmitidos As New BindingSource
    Dim dtERRORES As New DataSetListados_libro_sueldos_digital.PADRONDataTable
    Dim bsErrores As New BindingSource

    ''' <summary>
    ''' Summary grid source, rebuilt by TOTALIZA. Rows 0 to 9 are the remuneration totals and the
    ''' last three rows are LRT FIJO, LRT VARIABLE and SCVO.
    ''' </summary>
    Dim dtRESUMEN As New DataSetListados_libro_sueldos_digital.RESUMENDataTable
    Dim bsRESUMEN As New BindingSource

    ''' <summary>
    ''' Filled by TOTALIZA with one row for each concept type whose codes in the liquidation are not
    ''' flagged for remuneration 9. RENGLON numbers start at 1 because the Generar click clears this
    ''' table first.
    ''' </summary>
    Dim dtOBSERVACIONES As New DataSetListados_libro_sueldos_digital.OBSERVACIONESDataTable
    Dim bsOBSERVACIONES As New BindingSource

    Dim dtLog As New DataSetListados_libro_sueldos_digital.LOGDataTable
    Dim bsLog As New BindingSource

    ''' <summary>
    ''' Writer shared by the four GrabarArchivoTxtRegistros methods. GRABAR_TXT must open it before
    ''' calling them, because each one writes straight to it with no check of its own.
    ''' </summary>
    Dim sw As System.IO.StreamWriter

    ''' <summary>
    ''' Maximizes the form, loads TIPO_EMPLEADOR and expands the explorer tree so that the count
    ''' nodes the Generar click relabels are visible.
    ''' </summary>
    Private Sub frmSJ_ListadosMovimientosLSD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized

        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cn.Open()

            Using cm As New SqlClient.SqlCommand("SELECT * FROM PARAMETROS", cn)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                ' Only the first row of PARAMETROS is used. With an empty table Read returns False
                ' and the Item access below fails, so the form needs at least one row there to
                ' load.
                dr.Read()

                '  Incio de los parámetros del envío del SICOSS 
                TIPO_EMPLEADOR = dr.Item("tipo_empleador")

                dr.Close()
            End Using

        End Using

        ' The tree has to contain nodes named NodoPadron, NodoPadronExportar, NodoPadronErrores
        ' and NodoObservaciones; the Generar click and the double-click handler find them by these
        ' names.
        tv.ExpandAll()
    End Sub

    ''' <summary>
    ''' Runs one complete generation: asks for the group, confirms, clears every result table, calls
    ''' PROCESO, splits the padrón, calls TOTALIZA, updates the tree and grid, and offers to write
    ''' the file unless the run was cancelled.
    ''' </summary>
    Private Sub GenerarToolStripButton1_Click(sender As Object, e As EventArgs) Handles GenerarToolStripButton1.Click
        ' The form's type name is used as its VB default instance. After the Dispose below, the
        ' next access creates a fresh dialog, so each run starts with a clean selection.
        Dim frmPregunta As frmSJ_ListadosMovimientosGenerarLSDGrupo = frmSJ_ListadosMovimientosGenerarLSDGrupo
        Dim index As Integer

        frmPregunta.ShowDialog()

        If frmPregunta.CANCELADO = False Then
            ' When the dialog is not cancelled, a list item is assumed to be selected, because
            ' SelectedItems(0) fails on an empty selection. txtGrupo holds the one-based position,
            ' and PROCESO tests that value against 2.
            txtGrupo.Text = (frmPregunta.lv.SelectedItems(0).Index + 1).ToString

            ' Uses the same one-based number as txtGrupo, so the second item shows "2"
            ' and "2 - ...".
            txtGrupo_descripcion.Text = (frmPregunta.lv.SelectedItems(0).Index + 1) & " - " & frmPregunta.lv.SelectedItems(0).SubItems(1).Text
        Else
            txtGrupo.Text = ""
            txtGrupo_descripcion.Text = ""
        End If
        frmPregunta.Dispose()
        frmPregunta = Nothing

        ' An empty description means the group dialog was cancelled, so nothing runs and no table
        ' is cleared.
        If txtGrupo_descripcion.Text = "" Then Exit Sub

        If MessageBox.Show("Está seguro que desea iniciar los cálculos para el Libro de Sueldos?", "ATENCION",
        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Every table is emptied before the run, so the results of a previous run never mix with
        ' the new rows or the totals.
        dtLEGAJOS.Rows.Clear()
        dtPADRON.Rows.Clear()
        dtEXPORTAR.Rows.Clear()
        dtOMITIDOS.Rows.Clear()
        dtERRORES.Rows.Clear()
        dtOBSERVACIONES.Rows.Clear()
        dtRESUMEN.Clear()

        GenerarToolStripButton1.Visible = False
        SalirToolStripButton1.Visible = False
        CancelarToolStripButton1.Visible = True

        'Comenzamos el proceso
        PROCESO()

        ' index numbers only the exported rows. If the padrón holds rows A (valid), B (error) and
        ' C (valid), the copies of A and C get RENGLON 1 and 2.
        index = 0
        For Each dr As DataSetListados_libro_sueldos_digital.PADRONRow In dtPADRON
            ' The omit flag is tested first, so a row marked OMITIR931 goes to dtOMITIDOS even
            ' when it also failed validation, and it is never counted as an error.
            If dr.OMITIR931 Then              'Si el concepto no incide en el F931
                dtOMITIDOS.ImportRow(dr)
            ElseIf dr.VALIDO = False Then
                dtERRORES.ImportRow(dr)
            Else
                index = index + 1
                dtEXPORTAR.ImportRow(dr)
                ' ImportRow appends at the end, so Count - 1 is the row just copied.
                dtEXPORTAR.Item(dtEXPORTAR.Count - 1).RENGLON = index
            End If
        Next

        'Totalizamos
        TOTALIZA()

        ' Each node text shows the row count of its table. Find(...)(0) throws when no node with
        ' that name exists, so renaming a tree node breaks this step.
        tv.Nodes.Find("NodoPadron", True)(0).Text = "Padrón (" & dtPADRON.Rows.Count.ToString & ")"
        tv.Nodes.Find("NodoPadronExportar", True)(0).Text = "Padrón para exportar (" & dtEXPORTAR.Rows.Count.ToString & ")"
        tv.Nodes.Find("NodoPadronErrores", True)(0).Text = "Padrón con errores (" & dtERRORES.Rows.Count.ToString & ")"
        tv.Nodes.Find("NodoObservaciones", True)(0).Text = "Observaciones (" & dtOBSERVACIONES.Rows.Count.ToString & ")"

        ' Switches to the explorers tab, so the user sees the relabelled nodes once the run ends.
        TabControl1.SelectedTab = TabPageExploradoes

        'Volcado del resumen
        Dim bs As New BindingSource
        bs.DataSource = dtRESUMEN
        dgResumen.AutoGenerateColumns = False
        dgResumen.DataSource = bs

        'Grabamos el archivo del padrón.
        If CancelarToolStripButton1.Visible = True Then
            ' Cancelar is still visible only when PROCESO ran to the end, because its click
            ' handler hides it. Only a complete run enables Grabar and goes straight on to writing
            ' the file.
            GrabarToolStripButton1.Enabled = True
            GRABAR_TXT()
        End If

        ' Restores the idle toolbar whether or not the run was cancelled.
        GenerarToolStripButton1.Visible = True
        SalirToolStripButton1.Visible = True

        CancelarToolStripButton1.Visible = False

        ' Errors are reported after the file step, and the message points the user to the explorer
        ' nodes that show the rejected rows.
        If dtERRORES.Count > 0 Then
            oMessageBox.MostrarError("Se han encotrado legajos con errores. Puede ingresar a los explorardores para inspeccionar el padrón, los aceptados y los errores.", "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDO DIGITAL", "", Nothing)
        End If
    End Sub

#Region "Procesos"

    ''' <summary>
    ''' Collects the legajos for the active period into dtLEGAJOS and builds one PADRON row for each
    ''' through PROCESO_ADD, with a progress bar and a cancel check between legajos. It returns
    ''' early on cancel, leaving dtPADRON partly filled.
    ''' </summary>
    Private Sub PROCESO()
        Dim legajo As Long

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cn.Open()

            ' desde is the first day of the active month. hasta uses day 0 of the next month,
            ' which DateSerial turns into the last day of the active month; for month 12 the month
            ' 13 rolls into the next year, so hasta still becomes the 31st of December.
            Dim desde As DateTime = DateSerial(ANIO_ACTIVADO, MES_ACTIVADO, 1)
            Dim hasta As DateTime = DateSerial(ANIO_ACTIVADO, MES_ACTIVADO + 1, 0)

            'Obtenemos los legajos que se incluirán en el proceso.
            Dim dtPadronPeriodo As New DataTable

            ' A legajo belongs to the period when it started on or before the last day and had not
            ' left before the first day. A null EGRESO is replaced by a far future date, so
            ' employees still working always pass the second test.
            Using da As New SqlClient.SqlDataAdapter("
         SELECT 
         LEGAJO 
         FROM LEGAJOS 
         WHERE 
         INGRESO <= @HASTA AND
         ISNULL(EGRESO, CONVERT(DATETIME, '20601231')) >= @DESDE 
         ORDER BY NOMBRE", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                da.SelectCommand.Parameters.AddWithValue("@DESDE", desde)
                da.SelectCommand.Parameters.AddWithValue("@HASTA", hasta)

                da.Fill(dtPadronPeriodo)
            End Using

            ' First pass: only legajos with a receipt in exactly the active liquidation are
            ' queued.
            For x As Integer = 0 To dtPadronPeriodo.Rows.Count - 1
                'Verificamos si el cliente tiene un recibo para ese mes/liquidación dentro de a qual pertenece.
                If oLIQUIDACIONES_RECIBOS.EXISTE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, CLng(dtPadronPeriodo.Rows(x).Item("LEGAJO"))) = True Then
                    dtLEGAJOS.AddLEGAJOSRow(dtLEGAJOS.NewLEGAJOSRow)
                    dtLEGAJOS.Item(dtLEGAJOS.Count - 1).LEGAJO = CLng(dtPadronPeriodo.Rows(x).Item("LEGAJO"))
                End If
            Next

            ' Group 2 is the second item in the group dialog. For that group a second pass also
            ' queues every period legajo that has no receipt at all in the month, so these legajos
            ' get a PADRON row as well.
            If CInt(txtGrupo.Text) = 2 Then
                For x As Integer = 0 To dtPadronPeriodo.Rows.Count - 1
                    'Verificamos si el cliente tiene un recibo para ese mes/liquidación dentro de a qual pertenece.
                    If oLIQUIDACIONES_RECIBOS.EXISTE_MENSUAL(ANIO_ACTIVADO, MES_ACTIVADO, CLng(dtPadronPeriodo.Rows(x).Item("LEGAJO"))) Then
                        'NO HACEMOS NADA
                    Else
                        'En caso que NO TENGA recibos del mes lo agregamos que se reliquide.
                        dtLEGAJOS.AddLEGAJOSRow(dtLEGAJOS.NewLEGAJOSRow)
                        dtLEGAJOS.Item(dtLEGAJOS.Count - 1).LEGAJO = CLng(dtPadronPeriodo.Rows(x).Item("LEGAJO"))
                    End If
                Next
            End If


            'Inicializamos la barra de progreso.
            ToolStripProgressBar.Minimum = 0
            ' Maximum equals the number of queued legajos, so Value reaches Maximum exactly on the
            ' last one.
            ToolStripProgressBar.Maximum = dtLEGAJOS.Count

            'El proceso se interrumpe cuando el usuario presiona CANCELAR
            For y As Integer = 0 To dtLEGAJOS.Count - 1

                ' The cancel check runs before each legajo, so a cancelled run never leaves a
                ' half-built row; the legajos already processed stay in dtPADRON.
                If CancelarToolStripButton1.Visible = False Then Exit Sub

                legajo = dtLEGAJOS.Item(y).LEGAJO
                ' Each call opens its own connection and adds at most one row to dtPADRON.
                PROCESO_ADD(legajo, False)

                ' DoEvents lets the progress bar repaint and lets a Cancelar click be handled
                ' between legajos; without it the check above would never see the button hidden.
                Application.DoEvents()                'Refrescamos la barra de progreso.
                ToolStripProgressBar.Value = y + 1
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Builds the PADRON row for one legajo: reads its LEGAJOS record, sums the month's receipt
    ''' concepts by type, bucket and remuneration number, works out the caps, revista situations,
    ''' zone and unit of time, validates the required fields when that option is checked, and adds
    ''' the row to dtPADRON.
    ''' </summary>
    Private Sub PROCESO_ADD(ByVal legajo As Long, recibo As Boolean)

        'Remuneraciones máximas según confecciona el proceso de remuneraciones previas...esto va variando según las modalidades del recibo
        Dim SICOSS_REMUNERACION_MAXIMA(11) As Decimal

        ' Per-legajo caps for remunerations 1 to 11; slot 0 is never used. A parameter equal to
        ' Decimal.MaxValue is replaced by 9999999999, so the vacation and SAC additions below
        ' start from a finite number.
        For i As Integer = 1 To 11
            If oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) <> Decimal.MaxValue Then
                SICOSS_REMUNERACION_MAXIMA(i) = oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i)
            Else
                SICOSS_REMUNERACION_MAXIMA(i) = 9999999999D
            End If
        Next

        Dim dr As DataSetListados_libro_sueldos_digital.LOGRow = dtLog.NewLOGRow
        dr.LEGAJO = legajo
        dr.NOMBRE = oLEGAJOS.SELECT_NOMBRE(legajo)

        'Inicializamos las variables para almacenar los valores calculados.
        Dim TOTAL_REMUNERACION As Decimal = 0
        Dim REMUNERACION(11) As Decimal
        For x As Integer = 0 To 11
            REMUNERACION(x) = 0
        Next

        ' Indexed directly by CONCEPTOS.TIPO_SICOSS. A type outside 0..31 in the query results
        ' makes the indexing below throw.
        Dim SICOSS_TIPO_REM(31) As Decimal
        For x As Integer = 0 To 31
            SICOSS_TIPO_REM(x) = 0
        Next

        ' The four parts of each remuneration number: SAE collects several concept types, SAEF
        ' type 11 and COM type 14, and slot 11 of SAE is reused for the tarea diferencial sum.
        ' Their sum is what gets capped into REMUNERACION(i).
        Dim REMUNERACION_SAE(11) As Decimal
        Dim REMUNERACION_SAEF(11) As Decimal
        Dim REMUNERACION_COM(11) As Decimal
        Dim REMUNERACION_TD(11) As Decimal
        For x As Integer = 1 To 11
            REMUNERACION_SAE(x) = 0
            REMUNERACION_SAEF(x) = 0
            REMUNERACION_COM(x) = 0
            REMUNERACION_TD(x) = 0
        Next

        Dim CODIGOS_SITUACION_REVISTA(3) As String                'Códigos de situación de revista del mes.
        Dim DIAS_CODIGO_SITUACION_REVISTA(3) As String                'Día desde el que rige cada situación de revista.
        Dim CANTIDAD_SITUACIONES_SICOSS As Integer = 0

        ' Empty slots default to two spaces for the code and "00" for the day, so unused situation
        ' slots still fill their fixed width in record 04.
        For i As Integer = 1 To 3
            CODIGOS_SITUACION_REVISTA(i) = "  "
            DIAS_CODIGO_SITUACION_REVISTA(i) = "00"
        Next

        Dim CANTIDAD_VACACIONES As Integer = 0                'Cantidad de días de vacaciones pagadas en el mes.
        Dim CANTIDAD_SAC As Integer = 0                'Cantidad de días de SAC pagados en el mes.
        Dim CANTIDAD_HORAS_EXTRAS As Short = 0

        'Extraemos el CUIL del cliente.
        Dim CUIL As String = oLEGAJOS.SELECT_CUIL(legajo)


        'Datos personales del empleado.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            ' All queries below run on this one connection, while dr1 is still open.
            cn.Open()

            Dim SQL As String = "SELECT * 
            FROM LEGAJOS 
            WHERE 
            LEGAJO = @LEGAJO"

            Dim RECIBO_EXISTE As Boolean
            Using cm As New SqlClient.SqlCommand(SQL, cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                ' dr1 stays open for the whole method while the other commands run on cn;
                ' SqlClient allows that only when the connection string enables Multiple Active
                ' Result Sets. Read is assumed to find the legajo.
                Dim dr1 As SqlClient.SqlDataReader = cm.ExecuteReader

                dr1.Read()

                ' A null INGRESO fails this conversion, so every legajo needs an ingress date.
                Dim INGRESO As Date = CDate(dr1.Item("INGRESO"))

                Dim EGRESO As Date
                If dr1.Item("EGRESO") IsNot DBNull.Value Then
                    EGRESO = CDate(dr1.Item("EGRESO"))
                Else
                    EGRESO = Date.MinValue
                End If

                ' This one count is used twice: as DIAS_TRABAJADOS for monthly agreements, and as
                ' the tope days, which are written as 0 when the count equals 30.
                Dim CANTIDAD_DIAS_TOPES_TRABAJADOS As Integer = oCodigo.DiasTrabajadosMes30(legajo, ANIO_ACTIVADO, MES_ACTIVADO)

                If dr1.Item("SICOSS_FORMA_PAGO") IsNot DBNull.Value Then
                    Dim SICOSS_FORMA_PAGO As Byte = dr1.Item("SICOSS_FORMA_PAGO")
                End If

                Dim existe_recibo_sql As String = "SELECT * 
            FROM LIQUIDACIONES_RECIBOS 
            WHERE 
            LIQUIDACIONES_RECIBOS.ANIO = @ANIO  AND 
            LIQUIDACIONES_RECIBOS.MES = @MES AND
            LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION AND 
            LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO"

                ' RECIBO_EXISTE only looks at the active liquidation, not earlier ones. Records 02
                ' and 03 are written only for rows where it is True.
                Using existe_recibo_sql_cm As New SqlClient.SqlCommand(existe_recibo_sql, cn)
                    existe_recibo_sql_cm.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                    existe_recibo_sql_cm.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                    existe_recibo_sql_cm.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)
                    existe_recibo_sql_cm.Parameters.AddWithValue("@LEGAJO", legajo)


                    Dim existe_recibo_sql_dr As SqlClient.SqlDataReader = existe_recibo_sql_cm.ExecuteReader

                    If existe_recibo_sql_dr.Read Then
                        RECIBO_EXISTE = True
                    Else
                        RECIBO_EXISTE = False
                    End If

                    existe_recibo_sql_dr.Close()
                End Using

                'Verificamos si el Legajo tiene una forma de pago para operaciones con Bancos.
                Dim FORMA_PAGO As Byte
                ' Only Acreditacion and PagoDirecto are kept as they are; any other stored value,
                ' null included, becomes Ordinaria. The lookup is called up to three times for the
                ' same legajo.
                If oLEGAJOS.SELECT_SICOSS_FORMA_PAGO(legajo) = TiposSicossFormaPagoENUM.Acreditacion Or oLEGAJOS.SELECT_SICOSS_FORMA_PAGO(legajo) = TiposSicossFormaPagoENUM.PagoDirecto Then
                    FORMA_PAGO = oLEGAJOS.SELECT_SICOSS_FORMA_PAGO(legajo)
                Else
                    FORMA_PAGO = TiposSicossFormaPagoENUM.Ordinaria
                End If

                ' The same payment date is taken for every legajo of the liquidation and written
                ' in record 02.
                Dim FECHA_PAGO As Date = oLIQUIDACIONES.SELECT_FECHA_PAGO(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)

                'Remuneración TOTAL...Son solo las que imputan al AFIP
                Dim SQL_REMUNERACION_TOTAL As String = "SELECT SUM(CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TipoConcepto.Deduccion & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_REMUNERACION_TOTAL FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & LIQUIDACION_ACTIVADO & " AND CONCEPTOS.SICOSS_TIPOREMT = 1"
                ' Deductions are subtracted and every other type is added, over all liquidations
                ' of the month up to and including the active one, counting only concepts flagged
                ' SICOSS_TIPOREMT. Example: 1000 remuneration plus a 100 deduction gives 900. No
                ' rows give NULL, which becomes 0.
                Using cm_suma_remuneracion_total As New SqlClient.SqlCommand(SQL_REMUNERACION_TOTAL, cn)
                    Dim dr_suma_remuneracion_total As SqlClient.SqlDataReader = cm_suma_remuneracion_total.ExecuteReader
                    If dr_suma_remuneracion_total.Read Then
                        If IsDBNull(dr_suma_remuneracion_total.Item("suma_remuneracion_total")) = False Then
                            TOTAL_REMUNERACION = Convert.ToDecimal(dr_suma_remuneracion_total.Item("suma_remuneracion_total"))
                        Else
                            TOTAL_REMUNERACION = 0
                        End If
                    Else
                        TOTAL_REMUNERACION = 0
                    End If
                End Using

                'Remuneración por TIPOS
                Dim sql_remuneracion_por_tipo As String = "SELECT CONCEPTOS.TIPO_SICOSS, SUM(CASE WHEN CONCEPTOS.TIPO <> " & TipoConcepto.Deduccion & " THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE -1 * LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO END) AS SUMA_TIPOREM FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & LIQUIDACION_ACTIVADO & " GROUP BY CONCEPTOS.TIPO_SICOSS"
                ' One result row per TIPO_SICOSS with its signed sum for the month, across all
                ' concepts whether flagged or not. The += keeps the accumulation correct even
                ' though GROUP BY already returns each type once.
                Using cm_suma_remuneracion_por_tipo As New SqlClient.SqlCommand(sql_remuneracion_por_tipo, cn)
                    Dim dr_suma_remuneracion_por_tipo As SqlClient.SqlDataReader = cm_suma_remuneracion_por_tipo.ExecuteReader

                    Do While dr_suma_remuneracion_por_tipo.Read
                        SICOSS_TIPO_REM(CInt(dr_suma_remuneracion_por_tipo.Item("TIPO_SICOSS"))) = SICOSS_TIPO_REM(CInt(dr_suma_remuneracion_por_tipo.Item("TIPO_SICOSS"))) + CDec(dr_suma_remuneracion_por_tipo.Item("SUMA_TIPOREM"))
                    Loop

                    dr_suma_remuneracion_por_tipo.Close()
                End Using

                ' The vacation day count only uses the active liquidation, while the amounts are
                ' summed over all liquidations up to it.
                Dim sql_q_dias_vacaciones As String = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & LIQUIDACION_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND CONCEPTOS.TIPO_SICOSS = " & TiposSicossENUM.VACACIONES_PAGADAS
                Using cm_cantidad_vacaciones As New SqlClient.SqlCommand(sql_q_dias_vacaciones, cn)
                    Dim dr_cantidad_vacaciones As SqlClient.SqlDataReader = cm_cantidad_vacaciones.ExecuteReader

                    If dr_cantidad_vacaciones.Read() Then
                        If IsDBNull(dr_cantidad_vacaciones.Item("SUMA_CANTIDAD")) = False Then
                            CANTIDAD_VACACIONES = dr_cantidad_vacaciones.Item("SUMA_CANTIDAD")

                            ' Raises the caps for remunerations 1 to 9 by one thirtieth of the
                            ' parameter per vacation day. Example: a parameter of 300000 and 10
                            ' paid days adds 100000, so the cap becomes 400000.
                            For i As Integer = 1 To 9
                                If oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) <> Decimal.MinValue Then
                                    SICOSS_REMUNERACION_MAXIMA(i) = SICOSS_REMUNERACION_MAXIMA(i) + ((oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) / 30) * CANTIDAD_VACACIONES)
                                End If
                            Next
                        Else
                            CANTIDAD_VACACIONES = 0
                        End If
                    Else
                        CANTIDAD_VACACIONES = 0
                    End If

                    dr_cantidad_vacaciones.Close()
                End Using

                ' Like the vacation query, the SAC day count only uses the active liquidation.
                Dim sql_q_dias_aguinaldo As String = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & LIQUIDACION_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND CONCEPTOS.TIPO_SICOSS = " & TiposSicossENUM.SAC_PAGADO
                Using cm_sac_pagado As New SqlClient.SqlCommand(sql_q_dias_aguinaldo, cn)
                    Dim dr_sac_pagado As SqlClient.SqlDataReader = cm_sac_pagado.ExecuteReader

                    ' Both conditions are checked with AndAlso, so a NULL sum leaves CANTIDAD_SAC
                    ' at 0 and the caps unchanged.
                    If dr_sac_pagado.Read AndAlso IsDBNull(dr_sac_pagado.Item("SUMA_CANTIDAD")) = False Then
                        CANTIDAD_SAC = dr_sac_pagado.Item("SUMA_CANTIDAD")

                        ' Adds one three-hundred-sixtieth of the parameter per SAC day. Example: a
                        ' parameter of 360000 and 180 days adds 180000 to the cap.
                        For i As Integer = 1 To 9
                            If oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) <> Decimal.MinValue Then
                                If SICOSS_REMUNERACION_MAXIMA(i) <> Decimal.MaxValue Then
                                    SICOSS_REMUNERACION_MAXIMA(i) = SICOSS_REMUNERACION_MAXIMA(i) + ((oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) / 360) * CANTIDAD_SAC)
                                End If
                            End If
                        Next
                    End If

                    dr_sac_pagado.Close()
                End Using

                ' The overtime count sums CANTIDAD over all liquidations up to the active one.
                Dim sql_q_horas_extras As String = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & LIQUIDACION_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND CONCEPTOS.TIPO_SICOSS = " & TiposSicossENUM.Q_HORAS_EXTRAS_AJUSTAR
                Using cm_cantidad_he As New SqlClient.SqlCommand(sql_q_horas_extras, cn)
                    Dim SUMA_HORAS_EXTRAS As Double
                    Dim dr_cantidad_he As SqlClient.SqlDataReader = cm_cantidad_he.ExecuteReader
                    If dr_cantidad_he.Read() Then
                        If IsDBNull(dr_cantidad_he.Item("SUMA_CANTIDAD")) = False Then
                            SUMA_HORAS_EXTRAS = CDbl(dr_cantidad_he.Item("SUMA_CANTIDAD"))
                        Else
                            SUMA_HORAS_EXTRAS = 0
                        End If
                    Else
                        SUMA_HORAS_EXTRAS = 0
                    End If

                    'Si hay horas extras se informa al menos una.
                    If SUMA_HORAS_EXTRAS <> 0 Then
                        ' CShort rounds to the nearest even number on .5, so 7.6 becomes 8 and 2.5
                        ' becomes 2. Any nonzero sum of 1 or less, negatives included, is reported
                        ' as 1.
                        If SUMA_HORAS_EXTRAS > 1 Then
                            CANTIDAD_HORAS_EXTRAS = CShort(SUMA_HORAS_EXTRAS)
                        Else
                            CANTIDAD_HORAS_EXTRAS = 1
                        End If
                    Else
                        CANTIDAD_HORAS_EXTRAS = 0
                    End If

                    dr_cantidad_he.Close()
                End Using

                'REMUNERACIONES 1 a 11
                'Leemos de la tabla LIQUIDACION_RECIBOS_CONCEPTOS.
                For i As Integer = 1 To 11
                    ' Remuneration 10 is skipped, so REMUNERACION(10) stays 0. Record 04 writes
                    ' its own value for remuneration 10, derived from REMUNERACION2 and type 24.
                    If i <> 10 Then
                        ' Signed sum for concepts flagged for remuneration i whose TIPO_SICOSS is
                        ' 0, 3, 10, 12, 13, 17 or 18, across liquidations up to the active one.
                        ' The column name is built from i, so CONCEPTOS needs the columns
                        ' SICOSS_TIPOREM1 to SICOSS_TIPOREM11.
                        Dim sql_remuneracion_sae As String = "SELECT SUM(CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TipoConcepto.Deduccion & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & LIQUIDACION_ACTIVADO & " AND CONCEPTOS.SICOSS_TIPOREM" & i & " = 1 AND (CONCEPTOS.TIPO_SICOSS = 0 OR CONCEPTOS.TIPO_SICOSS = 3 OR CONCEPTOS.TIPO_SICOSS = 10 OR CONCEPTOS.TIPO_SICOSS = 12 OR CONCEPTOS.TIPO_SICOSS = 13 OR CONCEPTOS.TIPO_SICOSS = 17 OR CONCEPTOS.TIPO_SICOSS = 18)"
                        Using cm_remuneracion_sae As New SqlClient.SqlCommand(sql_remuneracion_sae, cn)
                            Dim dr_remuneracion_sae As SqlClient.SqlDataReader = cm_remuneracion_sae.ExecuteReader

                            If dr_remuneracion_sae.Read() Then
                                If IsDBNull(dr_remuneracion_sae.Item("suma_monto")) = False Then
                                    REMUNERACION_SAE(i) = dr_remuneracion_sae.Item(0)
                                Else
                                    REMUNERACION_SAE(i) = 0
                                End If
                            Else
                                REMUNERACION_SAE(i) = 0
                            End If

                            dr_remuneracion_sae.Close()
                        End Using


                        ' Same signed sum restricted to TIPO_SICOSS 11.
                        Dim sql_remuneracion_saef As String = "SELECT SUM(CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TipoConcepto.Deduccion & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & LIQUIDACION_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND CONCEPTOS.SICOSS_TIPOREM" & i & " = 1 AND CONCEPTOS.TIPO_SICOSS = 11"
                        Using cm_remuneracion_saef As New SqlClient.SqlCommand(sql_remuneracion_saef, cn)
                            Dim dr_remuneracion_saef As SqlClient.SqlDataReader = cm_remuneracion_saef.ExecuteReader

                            If dr_remuneracion_saef.Read() Then
                                If IsDBNull(dr_remuneracion_saef.Item("suma_monto")) = False Then
                                    REMUNERACION_SAEF(i) = dr_remuneracion_saef.Item(0)
                                Else
                                    REMUNERACION_SAEF(i) = 0
                                End If
                            Else
                                REMUNERACION_SAEF(i) = 0
                            End If

                            dr_remuneracion_saef.Close()
                        End Using


                        ' Same signed sum restricted to TIPO_SICOSS 14. Only SUMA_MONTO is read
                        ' from the result.
                        Dim sql_remuneracion_a As String = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD, SUM(CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TipoConcepto.Deduccion & " THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE -1 * LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO END) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & LIQUIDACION_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND CONCEPTOS.SICOSS_TIPOREM" & i & " = 1 AND CONCEPTOS.TIPO_SICOSS = 14"
                        Using cm_remuneracion_comisiones As New SqlClient.SqlCommand(sql_remuneracion_a, cn)
                            Dim dr_remuneracion_a As SqlClient.SqlDataReader = cm_remuneracion_comisiones.ExecuteReader

                            If dr_remuneracion_a.Read() Then
                                If IsDBNull(dr_remuneracion_a.Item("suma_monto")) = False Then
                                    REMUNERACION_COM(i) = dr_remuneracion_a.Item("suma_monto")
                                Else
                                    REMUNERACION_COM(i) = 0
                                End If
                            Else
                                REMUNERACION_COM(i) = 0
                            End If

                            dr_remuneracion_a.Close()
                        End Using

                        'Solo para la tarea diferencial
                        If i = 11 Then
                            'Tarea Diferencial...si no tiene recibo se calcula...Si corresponde no conciderarlo con liquidaciones posteriores...se podría agregar como parámetro para este proceso.
                            'uso la remuneración 11 para guardar la tarea diferencial
                            Dim sql_remuneracion_td As String = "SELECT SUM(CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TipoConcepto.Deduccion & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION <= " & LIQUIDACION_ACTIVADO & " AND LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND CONCEPTOS.SICOSS_TIPOREM" & i & " = 1 AND CONCEPTOS.TIPO_SICOSS = " & TiposSicossENUM.TAREA_DIFERENCIAL
                            Using cm_remuneracion_td As New SqlClient.SqlCommand(sql_remuneracion_td, cn)
                                Dim dr_remuneracion_td As SqlClient.SqlDataReader = cm_remuneracion_td.ExecuteReader

                                If dr_remuneracion_td.Read() Then
                                    If IsDBNull(dr_remuneracion_td.Item("suma_monto")) = False Then
                                        ' For remuneration 11 the tarea diferencial sum replaces
                                        ' the value the first query stored in REMUNERACION_SAE(11)
                                        ' instead of adding to it.
                                        REMUNERACION_SAE(i) = dr_remuneracion_td(0)
                                    Else
                                        REMUNERACION_SAE(i) = 0
                                    End If
                                Else
                                    REMUNERACION_SAE(i) = 0
                                End If

                                dr_remuneracion_td.Close()
                            End Using
                        End If

                        ' When the parameter is set, the sum is capped. Example: SAE 500000, SAEF
                        ' 20000, COM 0 and a cap of 450000 give 450000; a sum equal to the cap
                        ' also comes out as the cap.
                        If oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i) <> Decimal.MinValue Then
                            If REMUNERACION_SAE(i) + REMUNERACION_SAEF(i) + REMUNERACION_COM(i) < SICOSS_REMUNERACION_MAXIMA(i) Then
                                REMUNERACION(i) = REMUNERACION_SAE(i) + REMUNERACION_SAEF(i) + REMUNERACION_COM(i)
                            Else
                                REMUNERACION(i) = SICOSS_REMUNERACION_MAXIMA(i)
                            End If
                        Else
                            REMUNERACION(i) = REMUNERACION_SAE(i) + REMUNERACION_SAEF(i) + REMUNERACION_COM(i)
                        End If
                    End If
                Next


                Dim TIENE_CONYUGE As Boolean
                ' Only the count matters: one or more rows with PARENTESCO 'CONYUGE' set the flag.
                Dim sql_q_tiene_conyuge As String = "SELECT COUNT(*) FROM LEGAJOS_FAMILIARES WHERE LEGAJO = " & legajo & " AND PARENTESCO = 'CONYUGE'"
                Using cm_tiene_conyuge As New SqlClient.SqlCommand(sql_q_tiene_conyuge, cn)
                    If CInt(cm_tiene_conyuge.ExecuteScalar) > 0 Then
                        TIENE_CONYUGE = True
                    Else
                        TIENE_CONYUGE = False
                    End If
                End Using

                Dim CANTIDAD_HIJOS As Short
                Dim sql_q_tiene_hijos As String = "SELECT COUNT(*) FROM LEGAJOS_FAMILIARES WHERE LEGAJO = " & legajo & " AND PARENTESCO = 'HIJO'"
                Using cm_tiene_hijos As New SqlClient.SqlCommand(sql_q_tiene_hijos, cn)
                    ' The child count is narrowed to Short and written as two digits in record 04,
                    ' so a count over 99 would not fit that width.
                    CANTIDAD_HIJOS = cm_tiene_hijos.ExecuteScalar
                End Using

                ' Slots 2 and 3 are reset here; the shifting below refills them only when more
                ' situations fall inside the month.
                CODIGOS_SITUACION_REVISTA(2) = "  "
                CODIGOS_SITUACION_REVISTA(3) = "  "


                'Situaciones de revista
                Dim sql_situaciones_sicoss As String = "SELECT * FROM LEGAJOS_SITUACION_SICOSS WHERE LEGAJO = " & legajo & " AND LTRIM(STR(YEAR(FECHA))) + '/' + RIGHT('00' + LTRIM(STR(MONTH(FECHA))),2) <= '" & Format(ANIO_ACTIVADO, "0000") & "/" & Format(MES_ACTIVADO, "00") & "' ORDER BY FECHA DESC"
                Using cm_situaciones_sicoss As New SqlClient.SqlCommand(sql_situaciones_sicoss, cn)
                    Dim dr_situaciones_sicoss As SqlClient.SqlDataReader = cm_situaciones_sicoss.ExecuteReader

                    ' The result of Read is not tested, so each legajo needs at least one
                    ' situation dated at or before the active month; otherwise the Item access
                    ' below fails.
                    dr_situaciones_sicoss.Read()

                    'Si hay una licencia con fecha anterior a la fecha del sistema la graba.
                    CODIGOS_SITUACION_REVISTA(1) = Format(dr_situaciones_sicoss.Item("CODIGO"), "00")
                    ' A situation that started inside the month keeps its start day; one inherited
                    ' from an earlier month is reported as starting on day 01.
                    If Year(CDate(dr_situaciones_sicoss.Item("fecha"))) = ANIO_ACTIVADO And Month(CDate(dr_situaciones_sicoss.Item("FECHA"))) = MES_ACTIVADO Then
                        DIAS_CODIGO_SITUACION_REVISTA(1) = Format(dr_situaciones_sicoss.Item("FECHA"), "dd")
                    Else
                        DIAS_CODIGO_SITUACION_REVISTA(1) = "01"
                    End If

                    'Si hay una licencia con fecha posterior a la fecha del sistema la graba.
                    CANTIDAD_SITUACIONES_SICOSS = 1
                    ' If the second newest row also falls inside the month, it is older than slot
                    ' 1, so it moves into slot 1 and the previous slot 1 shifts to slot 2.
                    ' Example: code X from day 20 and code Y from day 5 end up as Y/05 then X/20,
                    ' oldest first.
                    If dr_situaciones_sicoss.Read Then
                        If Year(CDate(dr_situaciones_sicoss.Item("FECHA"))) = ANIO_ACTIVADO And Month(CDate(dr_situaciones_sicoss.Item("FECHA"))) = MES_ACTIVADO Then
                            Dim S1 As String = CODIGOS_SITUACION_REVISTA(1)
                            Dim D1 As String = DIAS_CODIGO_SITUACION_REVISTA(1)
                            CODIGOS_SITUACION_REVISTA(1) = Format(dr_situaciones_sicoss.Item("CODIGO"), "00")
                            DIAS_CODIGO_SITUACION_REVISTA(1) = Format(dr_situaciones_sicoss.Item("FECHA"), "dd")
                            CODIGOS_SITUACION_REVISTA(2) = S1
                            DIAS_CODIGO_SITUACION_REVISTA(2) = D1
                            CANTIDAD_SITUACIONES_SICOSS = 2
                        End If

                        ' A third row inside the month shifts everything again, giving three slots
                        ' ordered by start day. A row from an earlier month is not used.
                        If dr_situaciones_sicoss.Read AndAlso (Year(CDate(dr_situaciones_sicoss.Item("FECHA"))) = ANIO_ACTIVADO And Month(CDate(dr_situaciones_sicoss.Item("FECHA"))) = MES_ACTIVADO) Then
                            Dim S1 As String = CODIGOS_SITUACION_REVISTA(1)
                            Dim D1 As String = DIAS_CODIGO_SITUACION_REVISTA(1)
                            Dim S2 As String = CODIGOS_SITUACION_REVISTA(2)
                            Dim D2 As String = DIAS_CODIGO_SITUACION_REVISTA(2)
                            CODIGOS_SITUACION_REVISTA(1) = Format(dr_situaciones_sicoss.Item("CODIGO"), "00")
                            DIAS_CODIGO_SITUACION_REVISTA(1) = Format(dr_situaciones_sicoss.Item("FECHA"), "dd")
                            CODIGOS_SITUACION_REVISTA(2) = S1
                            DIAS_CODIGO_SITUACION_REVISTA(2) = D1
                            CODIGOS_SITUACION_REVISTA(3) = S2
                            DIAS_CODIGO_SITUACION_REVISTA(3) = D2
                            CANTIDAD_SITUACIONES_SICOSS = 3
                        End If
                    End If

                    dr_situaciones_sicoss.Close()
                End Using

                'Búsqueda del código de convenio.
                Dim TIPO_SICOSS_UNIDAD_REMUNERACION As Byte = oCONVENIOS.SELECT_SICOSS_UNIDAD_TIEMPO(oCATEGORIAS.SELECT_CODIGO_CONVENIO(CInt(dr1.Item("codigo_categoria"))))

                ' Monthly agreements report days and zero hours; any other unit reports zero days
                ' and the hours worked in the month.
                Dim DIAS_TRABAJADOS_MES As Decimal
                Dim HORAS_TRABAJADAS_MES As Decimal

                If TIPO_SICOSS_UNIDAD_REMUNERACION = TiposSicossCONVENIOSENUM.MENSUAL Then
                    DIAS_TRABAJADOS_MES = CANTIDAD_DIAS_TOPES_TRABAJADOS
                    HORAS_TRABAJADAS_MES = 0
                Else
                    DIAS_TRABAJADOS_MES = 0
                    HORAS_TRABAJADAS_MES = oLEGAJOS.SELECT_HORAS_TRABAJADAS_CANTIDAD_MENSUAL(legajo, ANIO_ACTIVADO, MES_ACTIVADO)
                End If

                Dim CODIGO_ZONA As Short
                Dim SQL_ZONA As String = "SELECT * FROM SICOSS_LOCALIDADES WHERE LOCALIDAD = @LOCALIDAD"

                Using cm_zona As New SqlClient.SqlCommand(SQL_ZONA, cn)
                    cm_zona.Parameters.AddWithValue("@LOCALIDAD", dr1("sicoss_localidad").ToString)
                    Dim dr_zona As SqlClient.SqlDataReader = cm_zona.ExecuteReader

                    ' With no matching locality CODIGO_ZONA stays 0, which the validation below
                    ' reports when it is switched on.
                    If dr_zona.Read() Then
                        CODIGO_ZONA = dr_zona.Item("codigo_zona")
                    End If

                    dr_zona.Close()
                End Using

                'Si algún dato requerido por el SICOSS no esta cargado, no promediamos. Pedimos que se cargue.
                'VERIFICACION DE COMPLETUD DE INFORMACION RELACIONADA AL SICOSS

                Dim VALIDO As Boolean = True
                ' Collects one line per missing field, so the error explorer can show all problems
                ' of a legajo at once.
                Dim DESCRIPCION_ERROR As New StringBuilder

                ' The checks only run while the menu option is checked. When it is not checked
                ' VALIDO stays True, every row that is not omitted is exported, and missing fields
                ' go to the writers as default values.
                If ExcluirLegajoConErroresToolStripMenuItem.Checked Then
                    If CUIL = "" Then
                        DESCRIPCION_ERROR.Append("No tiene CUIL." & vbNewLine)
                        VALIDO = False
                    End If

                    ' Paid vacation amounts without a day count are an error, because the cap
                    ' adjustment above needs the days.
                    If SICOSS_TIPO_REM(TiposSicossENUM.VACACIONES_PAGADAS) <> 0 And CANTIDAD_VACACIONES = 0 Then
                        DESCRIPCION_ERROR.Append("Debe indicar la cantidad de días de vacaciones pagadas en el campo CANTIDAD de cada concepto de Vacaciones." & vbNewLine)
                        VALIDO = False
                    End If

                    If SICOSS_TIPO_REM(TiposSicossENUM.SAC_PAGADO) <> 0 And CANTIDAD_SAC = 0 Then
                        DESCRIPCION_ERROR.Append("Debe indicar la cantidad de días de SAC  pagadas en el campo CANTIDAD de cada concepto de SAC." & vbNewLine)
                        VALIDO = False
                    End If

                    ' A zero zone means the legajo's SICOSS locality was not found in
                    ' SICOSS_LOCALIDADES.
                    If CODIGO_ZONA = 0 Then
                        DESCRIPCION_ERROR.Append("No estableció el código de zona." & vbNewLine)
                        VALIDO = False
                    End If

                    If dr1.Item("SICOSS_CODIGO_SITUACION") Is DBNull.Value Then
                        DESCRIPCION_ERROR.Append("Código de situación inválido." & vbNewLine)
                        VALIDO = False
                    End If

                    If dr1.Item("SICOSS_CODIGO_CONDICION") Is DBNull.Value Then
                        DESCRIPCION_ERROR.Append("Código de condición inválido." & vbNewLine)
                        VALIDO = False
                    End If

                    If dr1.Item("SICOSS_CODIGO_ACTIVIDAD") Is DBNull.Value Then
                        DESCRIPCION_ERROR.Append("Código de actividad inválido." & vbNewLine)
                        VALIDO = False
                    End If

                    If dr1.Item("SICOSS_CODIGO_SINIESTRADO") Is DBNull.Value Then
                        DESCRIPCION_ERROR.Append("Código de siniestrado." & vbNewLine)
                        VALIDO = False
                    End If

                    If dr1.Item("SICOSS_PORC_APORTE_ADICIONAL_SS") Is DBNull.Value Then
                        DESCRIPCION_ERROR.Append("Código de aporte adicional." & vbNewLine)
                        VALIDO = False
                    End If

                    If dr1.Item("SICOSS_CODIGO_CONTRATACION") Is DBNull.Value Then
                        DESCRIPCION_ERROR.Append("Código de contratación." & vbNewLine)
                        VALIDO = False
                    End If

                    ' The obra social code is tested as text, so an empty string counts as missing
                    ' just like NULL.
                    If dr1.Item("SICOSS_CODIGO_OS").ToString = "" Then
                        DESCRIPCION_ERROR.Append("Código de obra social inválido." & vbNewLine)
                        VALIDO = False
                    End If

                    If dr1.Item("SICOSS_FORMA_PAGO") Is DBNull.Value Then
                        DESCRIPCION_ERROR.Append("No se establecio la forma de pago." & vbNewLine)
                        VALIDO = False
                    End If

                    ' This CBU check applies only to payment by accreditation.
                    If FORMA_PAGO = TiposSicossFormaPagoENUM.Acreditacion Then
                        ' A null CBU is reported only for accreditation; for other payment forms
                        ' the row gets 22 spaces.
                        If dr1.Item("CR_CBU") Is DBNull.Value Then
                            DESCRIPCION_ERROR.Append("La forma de pago está establecida como acreditación pero la CBU no fue informada." & vbNewLine)
                            VALIDO = False
                        End If
                    End If
                End If


                'PARTE B : RENGLONES DEL PADRON
                '----------------------------
                '--PARA CADA REGISTROS 03

                'REMUNERATIVOS
                Dim REMUNERATIVOS As Decimal = 0
                ' From here on the sums are unsigned and grouped by concept type. The signs are
                ' applied when REMUNERACION_ESPERADA_9 is computed, and only legajo, month and
                ' liquidations up to the active one limit these sums.
                Dim sql_remunerativos As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & LIQUIDACION_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND CONCEPTOS.TIPO = " & TipoConcepto.Remuneracion
                Using cm_remunerativos As New SqlClient.SqlCommand(sql_remunerativos, cn)
                    Dim dr_remunerativos As SqlClient.SqlDataReader = cm_remunerativos.ExecuteReader
                    If dr_remunerativos.Read() Then
                        If dr_remunerativos.Item(0) IsNot DBNull.Value Then
                            REMUNERATIVOS = dr_remunerativos.Item(0)
                        Else
                            REMUNERATIVOS = 0
                        End If
                    Else
                        REMUNERATIVOS = 0
                    End If
                    dr_remunerativos.Close()
                End Using

                'rem 2000
                Dim DESCUENTO As Decimal = 0
                ' Deductions, summed as positive amounts and subtracted later in the expected
                ' remuneration 9.
                Dim sql_descuento As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & LIQUIDACION_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND CONCEPTOS.TIPO = " & TipoConcepto.Deduccion
                Using cm_descuento As New SqlClient.SqlCommand(sql_descuento, cn)
                    Dim dr_descuento As SqlClient.SqlDataReader = cm_descuento.ExecuteReader
                    If dr_descuento.Read() Then
                        If dr_descuento.Item(0) IsNot DBNull.Value Then
                            DESCUENTO = dr_descuento.Item(0)
                        Else
                            DESCUENTO = 0
                        End If
                    Else
                        DESCUENTO = 0
                    End If
                    dr_descuento.Close()
                End Using

                'rem 1000
                Dim SAC As Decimal = 0
                ' Sum of concepts of type RemuneracionDeducciones, added later in the expected
                ' remuneration 9.
                Dim sql_sac As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & LIQUIDACION_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND CONCEPTOS.TIPO = " & TipoConcepto.RemuneracionDeducciones
                Using cm_sac As New SqlClient.SqlCommand(sql_sac, cn)
                    Dim dr_sac As SqlClient.SqlDataReader = cm_sac.ExecuteReader
                    If dr_sac.Read() Then
                        If dr_sac.Item(0) IsNot DBNull.Value Then
                            SAC = dr_sac.Item(0)
                        Else
                            SAC = 0
                        End If
                    Else
                        SAC = 0
                    End If
                    dr_sac.Close()
                End Using

                'NO IMPONIBLE REMUNERATIVO
                Dim NO_IMPONIBLE_REMUNERATIVO As Decimal = 0
                ' Sum of non-remunerative concepts, added later in the expected remuneration 9.
                Dim sql_no_imponible As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & LIQUIDACION_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND CONCEPTOS.TIPO = " & TipoConcepto.NoRemunerativo
                Using cm_no_imponible As New SqlClient.SqlCommand(sql_no_imponible, cn)
                    Dim dr_no_imponible As SqlClient.SqlDataReader = cm_no_imponible.ExecuteReader
                    If dr_no_imponible.Read() Then
                        If dr_no_imponible.Item(0) IsNot DBNull.Value Then
                            NO_IMPONIBLE_REMUNERATIVO = dr_no_imponible.Item(0)
                        Else
                            NO_IMPONIBLE_REMUNERATIVO = 0
                        End If
                    Else
                        NO_IMPONIBLE_REMUNERATIVO = 0
                    End If
                    dr_no_imponible.Close()
                End Using

                Dim REDONDEO As Decimal = 0
                ' Sum of rounding concepts, added later in the expected remuneration 9.
                Dim sql_redondeo As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & LIQUIDACION_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND CONCEPTOS.TIPO = " & TipoConcepto.Redondeo
                Using cm_redodneo As New SqlClient.SqlCommand(sql_redondeo, cn)
                    Dim dr_redondeo As SqlClient.SqlDataReader = cm_redodneo.ExecuteReader
                    If dr_redondeo.Read() Then
                        If dr_redondeo.Item(0) IsNot DBNull.Value Then
                            REDONDEO = dr_redondeo.Item(0)
                        Else
                            REDONDEO = 0
                        End If
                    Else
                        REDONDEO = 0
                    End If
                    dr_redondeo.Close()
                End Using

                'rem 2200
                Dim NO_IMPONIBLE_INDEMNIZACIONES As Decimal = 0
                ' Signed sum of TIPO_SICOSS 22 concepts, counted only when the legajo is not
                ' marked SICOSS_OMITIR_931; it is subtracted from the expected remuneration 9.
                Dim sql_no_imp_indem As String = "SELECT SUM(CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TipoConcepto.Deduccion & " THEN MONTO ELSE -1 * MONTO END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & LIQUIDACION_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND LEGAJOS.SICOSS_OMITIR_931 = 0 AND CONCEPTOS.TIPO_SICOSS = 22 AND (CONCEPTOS.TIPO = " & TipoConcepto.Remuneracion & " OR CONCEPTOS.TIPO = " & TipoConcepto.Deduccion & " OR CONCEPTOS.TIPO = " & TipoConcepto.RemuneracionDeducciones & " OR CONCEPTOS.TIPO = " & TipoConcepto.NoRemunerativo & " OR CONCEPTOS.TIPO = " & TipoConcepto.Redondeo & ")"
                Using cm_no_imp_indem As New SqlClient.SqlCommand(sql_no_imp_indem, cn)
                    Dim dr_no_imp_indem As SqlClient.SqlDataReader = cm_no_imp_indem.ExecuteReader
                    If dr_no_imp_indem.Read() Then
                        If dr_no_imp_indem.Item(0) IsNot DBNull.Value Then
                            NO_IMPONIBLE_INDEMNIZACIONES = dr_no_imp_indem.Item(0)
                        Else
                            NO_IMPONIBLE_INDEMNIZACIONES = 0
                        End If
                    Else
                        NO_IMPONIBLE_INDEMNIZACIONES = 0
                    End If
                    dr_no_imp_indem.Close()
                End Using

                'Legajos que no inciden en el F931
                Dim NO_IMPONIBLE_OMITIR_931 As Decimal = 0
                ' Counted only when the legajo is marked SICOSS_OMITIR_931, and then it is the
                ' signed total of all its concept types, so for such a legajo this amount is
                ' subtracted as a whole.
                Dim sql_omitir_931 As String = "SELECT SUM(CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TipoConcepto.Deduccion & " THEN MONTO ELSE -1 * MONTO END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & LIQUIDACION_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND LEGAJOS.SICOSS_OMITIR_931 = 1 AND (CONCEPTOS.TIPO = " & TipoConcepto.Remuneracion & " OR CONCEPTOS.TIPO = " & TipoConcepto.Deduccion & " OR CONCEPTOS.TIPO = " & TipoConcepto.RemuneracionDeducciones & " OR CONCEPTOS.TIPO = " & TipoConcepto.NoRemunerativo & " OR CONCEPTOS.TIPO = " & TipoConcepto.Redondeo & ")"
                Using cm_omitir_931 As New SqlClient.SqlCommand(sql_omitir_931, cn)
                    Dim dr_omitir_931 As SqlClient.SqlDataReader = cm_omitir_931.ExecuteReader
                    If dr_omitir_931.Read() Then
                        If dr_omitir_931.Item(0) IsNot DBNull.Value Then
                            NO_IMPONIBLE_OMITIR_931 = dr_omitir_931.Item(0)
                        Else
                            NO_IMPONIBLE_OMITIR_931 = 0
                        End If
                    Else
                        NO_IMPONIBLE_OMITIR_931 = 0
                    End If
                    dr_omitir_931.Close()
                End Using

                'rem 2400
                Dim TIPO_SICOSS_OTROS_NO_IMPONIBLES As Decimal = 0
                ' Signed sum of TIPO_SICOSS 23 concepts for legajos that are not omitted; it is
                ' subtracted from the expected remuneration 9.
                Dim sql_otros_no_imponibles As String = "SELECT SUM(CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & TipoConcepto.Deduccion & " THEN MONTO ELSE -1 * MONTO END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= " & LIQUIDACION_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND LEGAJOS.SICOSS_OMITIR_931 = 0 AND CONCEPTOS.TIPO_SICOSS = 23 AND (CONCEPTOS.TIPO = " & TipoConcepto.Remuneracion & " OR CONCEPTOS.TIPO = " & TipoConcepto.Deduccion & " OR CONCEPTOS.TIPO = " & TipoConcepto.RemuneracionDeducciones & " OR CONCEPTOS.TIPO = " & TipoConcepto.NoRemunerativo & " OR CONCEPTOS.TIPO = " & TipoConcepto.Redondeo & ")"
                Using cm_otros_no_imponibles As New SqlClient.SqlCommand(sql_otros_no_imponibles, cn)
                    Dim dr_otros_no_imponibles As SqlClient.SqlDataReader = cm_otros_no_imponibles.ExecuteReader
                    If dr_otros_no_imponibles.Read() Then
                        If dr_otros_no_imponibles.Item(0) IsNot DBNull.Value Then
                            TIPO_SICOSS_OTROS_NO_IMPONIBLES = dr_otros_no_imponibles.Item(0)
                        Else
                            TIPO_SICOSS_OTROS_NO_IMPONIBLES = 0
                        End If
                    Else
                        TIPO_SICOSS_OTROS_NO_IMPONIBLES = 0
                    End If
                    dr_otros_no_imponibles.Close()
                End Using

                'rem 3100
                ' TOTAL DE REMUNERACIONES MENOS LOS NO IMPONIBLES
                Dim REMUNERACION_ESPERADA_9 As Decimal = REMUNERATIVOS - DESCUENTO + SAC + NO_IMPONIBLE_REMUNERATIVO + REDONDEO - NO_IMPONIBLE_INDEMNIZACIONES - NO_IMPONIBLE_OMITIR_931 - TIPO_SICOSS_OTROS_NO_IMPONIBLES

                'Levantamos los datos del LEGAJO.
                Dim drPadron As DataSetListados_libro_sueldos_digital.PADRONRow = dtPADRON.NewPADRONRow
                ' The row is filled from dr1 and the values computed above, and is added to
                ' dtPADRON only at the end of the method.
                drPadron.LEGAJO = legajo
                drPadron.CUIL = dr1.Item("cuil").ToString
                drPadron.NOMBRE = dr1.Item("nombre").ToString
                drPadron.LOCALIDAD = dr1.Item("sicoss_localidad").ToString
                drPadron.CONYUGE = TIENE_CONYUGE
                drPadron.CANTIDAD_HIJOS = CANTIDAD_HIJOS
                ' NULL codes leave the column unset on the row, so the error explorer shows them
                ' as empty instead of as a converted value.
                If dr1.Item("SICOSS_CODIGO_SITUACION") IsNot DBNull.Value Then drPadron.CODIGO_SITUACION = dr1.Item("SICOSS_CODIGO_SITUACION")
                If dr1.Item("SICOSS_CODIGO_CONDICION") IsNot DBNull.Value Then drPadron.CODIGO_CONDICION = dr1.Item("SICOSS_CODIGO_CONDICION")
                If dr1.Item("SICOSS_CODIGO_ACTIVIDAD") IsNot DBNull.Value Then drPadron.CODIGO_ACTIVIDAD = dr1.Item("SICOSS_CODIGO_ACTIVIDAD")
                If dr1.Item("SICOSS_CODIGO_SINIESTRADO") IsNot DBNull.Value Then drPadron.CODIGO_SINIESTRADO = dr1.Item("SICOSS_CODIGO_SINIESTRADO")
                drPadron.CODIGO_ZONA = CODIGO_ZONA

                If dr1.Item("SICOSS_PORC_APORTE_ADICIONAL_SS") IsNot DBNull.Value Then drPadron.PORCENTAJE_APORTE_ADICIONAL_SS = dr1.Item("SICOSS_PORC_APORTE_ADICIONAL_SS")
                If dr1.Item("SICOSS_CODIGO_CONTRATACION") IsNot DBNull.Value Then drPadron.CODIGO_CONTRATACION = dr1.Item("SICOSS_CODIGO_CONTRATACION")
                ' The obra social code is stored as text. Record 04 later parses it as a number,
                ' so a non-numeric value fails there.
                If dr1.Item("SICOSS_CODIGO_OS").ToString <> "" Then
                    drPadron.CODIGO_OBRA_SOCIAL = dr1.Item("SICOSS_CODIGO_OS").ToString
                End If

                If dr1.Item("SICOSS_CORRESPONDE_REDUCCION") IsNot DBNull.Value Then drPadron.CORRESPONDE_REDUCCION = dr1.Item("SICOSS_CORRESPONDE_REDUCCION")
                If dr1.Item("SICOSS_TRABAJADOR_CONVENCIONADO") IsNot DBNull.Value Then drPadron.TRABAJADOR_CONVENCIONADO = dr1.Item("SICOSS_TRABAJADOR_CONVENCIONADO")
                drPadron.TIPO_EMPLEADOR = TIPO_EMPLEADOR
                ' Unlike the codes above, ADHERENTES_OS, SICOSS_PORC_TD, SICOSS_SCVO and
                ' sicoss_omitir_931 are assigned without a null test, so each legajo needs a value
                ' in those columns.
                drPadron.ADHERENTES_OS = dr1.Item("ADHERENTES_OS")

                drPadron.CODIGO_SITUACION_REVISTA1 = CODIGOS_SITUACION_REVISTA(1)
                drPadron.DIA_SITUACION_REVISTA1 = DIAS_CODIGO_SITUACION_REVISTA(1)
                drPadron.CODIGO_SITUACION_REVISTA2 = CODIGOS_SITUACION_REVISTA(2)
                drPadron.DIA_SITUACION_REVISTA2 = DIAS_CODIGO_SITUACION_REVISTA(2)
                drPadron.CODIGO_SITUACION_REVISTA3 = CODIGOS_SITUACION_REVISTA(3)
                drPadron.DIA_SITUACION_REVISTA3 = DIAS_CODIGO_SITUACION_REVISTA(3)
                drPadron.DIAS_TRABAJADOS = DIAS_TRABAJADOS_MES
                drPadron.HORAS_TRABAJADAS_MES = HORAS_TRABAJADAS_MES
                drPadron.CANTIDAD_HORAS_EXTRAS = CANTIDAD_HORAS_EXTRAS
                drPadron.PORCENTAJE_TAREA_DIFERENCIAL = dr1.Item("SICOSS_PORC_TD")
                drPadron.SCVO = dr1.Item("SICOSS_SCVO")

                ' Copies slots 1 to 31 into the columns REMUNERACION_TIPO1 to REMUNERACION_TIPO31;
                ' slot 0 is not stored.
                For id As Integer = 1 To 31
                    drPadron.Item("REMUNERACION_TIPO" & id) = SICOSS_TIPO_REM(id)
                Next
                drPadron.REMUNERACION_TOTAL = TOTAL_REMUNERACION

                ' Copies the capped remunerations into REMUNERACION1 to REMUNERACION11;
                ' REMUNERACION10 is always 0 here because the loop above skips it.
                For id As Integer = 1 To 11
                    drPadron.Item("REMUNERACION" & id) = REMUNERACION(id)
                Next
                ' The LRT and SCVO amounts come straight from the type slots, and TOTALIZA adds
                ' them up into the last three summary rows.
                drPadron.LRT_FIJO_PAGADO = SICOSS_TIPO_REM(15)
                drPadron.LRT_VARIABLE_PAGADO = SICOSS_TIPO_REM(16)
                drPadron.LRT_TOTAL_PAGADO = SICOSS_TIPO_REM(15) + SICOSS_TIPO_REM(16)

                drPadron.SCVO_PAGADO = SICOSS_TIPO_REM(TiposSicossENUM.SCVO)

                ' This flag decides, in the Generar click, whether the row goes to the omitted
                ' table regardless of VALIDO.
                drPadron.OMITIR931 = dr1.Item("sicoss_omitir_931")

                drPadron.REMUNERATIVOS = REMUNERATIVOS
                drPadron.DESCUENTO = DESCUENTO
                drPadron.SAC = SAC
                drPadron.NO_REMUNERATIVOS = NO_IMPONIBLE_REMUNERATIVO
                drPadron.REDONDEO = REDONDEO
                drPadron.NO_IMPONIBLE_INDEMNIZACIONES = NO_IMPONIBLE_INDEMNIZACIONES
                drPadron.TIPO_SICOSS_OTROS_NO_IMPONIBLES = TIPO_SICOSS_OTROS_NO_IMPONIBLES
                ' Worked example: remunerative 100000, deductions 11000, SAC 0, non-remunerative
                ' 5000, rounding 0.50, indemnizations 0, omitted 0 and other non-imponible 2000
                ' give 100000 - 11000 + 5000 + 0.50 - 2000 = 92000.50.
                drPadron.REMUNERACION_ESPERADA_9 = REMUNERACION_ESPERADA_9
                ' Placeholder only; the Generar click numbers the exported copies and
                ' GrabarArchivoTxtRegistros04 numbers them again in the same order.
                drPadron.RENGLON = 0

                ' The area description is cut to 50 characters, the same width record 02 pads it
                ' to.
                drPadron.DEPENDENCIA = Strings.Left(oAREAS.SELECT_DESCRIPCION(oLEGAJOS.SELECT_CODIGO_AREA(legajo)), 50)
                drPadron.FECHA_INGRESO = INGRESO
                ' A time-only date literal is Date.MinValue, the marker set above for a missing
                ' egress.
                If EGRESO <> #12:00:00 AM# Then
                    drPadron.FECHA_EGRESO = EGRESO
                Else
                    drPadron("FECHA_EGRESO") = DBNull.Value
                End If
                ' A full 30-day month is written as 0 tope days; any other count, such as 18 for a
                ' legajo that joined mid-month, is written as it is.
                If CANTIDAD_DIAS_TOPES_TRABAJADOS = 30 Then
                    drPadron.CANTIDAD_DIAS_TOPES = 0
                Else
                    drPadron.CANTIDAD_DIAS_TOPES = CANTIDAD_DIAS_TOPES_TRABAJADOS
                End If

                drPadron.EXISTE_RECIBO = RECIBO_EXISTE
                drPadron.FECHA_PAGO = FECHA_PAGO
                drPadron.FORMA_PAGO = FORMA_PAGO

                ' Only accreditation carries the stored CBU; every other payment form and a null
                ' CBU get 22 spaces, the width record 02 writes.
                If FORMA_PAGO = TiposSicossFormaPagoENUM.Acreditacion Then
                    If dr1.Item("CR_CBU") IsNot DBNull.Value Then
                        drPadron.CBU = dr1.Item("CR_CBU").ToString
                    Else
                        drPadron.CBU = Space(22)
                    End If
                Else
                    drPadron.CBU = Space(22)
                End If

                drPadron.VALIDO = VALIDO
                drPadron.DESCRIPCION_ERROR = DESCRIPCION_ERROR.ToString

                ' Rows are added in the order the legajos were queued, which is the order the
                ' Generar click splits them in.
                dtPADRON.Rows.Add(drPadron)
            End Using

        End Using
    End Sub

    ''' <summary>
    ''' Shows the padrón and error counts, adds observations for concept types with codes not
    ''' flagged for remuneration 9, and rebuilds dtRESUMEN from the exported rows. It has to run
    ''' after the split, because it reads dtERRORES and dtEXPORTAR.
    ''' </summary>
    Private Sub TOTALIZA()
        'Leemos los diferentes aspectos legales que podrían agravar el legajo y cargamos las observaciones al final del reporte.

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' These counts are only right because the Generar click fills dtERRORES before calling
            ' this method.
            txtCantidad_legajos.Text = dtPADRON.Count.ToString
            txtCantidad_errores.Text = dtERRORES.Count.ToString
            cn.Open()

            'Chequeamos que todos los RUBROS traspasen a los CONCEPTOS de LSD...sino dejamos una observacion que hay que asignar en la migración.
            '-------------------------------------------------------------------------------------------------------------------------------------------

            Dim rm As Integer
            ' Counts distinct concept codes used by any legajo in exactly the active liquidation
            ' that are of this type, not flagged SICOSS_TIPOREM9 and not TIPO_SICOSS 22 or 23, the
            ' two types subtracted from the expected remuneration 9.
            Dim SQL_WHERE_CONCEPTOS_FALTANTES As String = "SELECT COUNT(DISTINCT CONCEPTOS.CODIGO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & LIQUIDACION_ACTIVADO & " AND CONCEPTOS.TIPO = " & TipoConcepto.Remuneracion & " AND CONCEPTOS.SICOSS_TIPOREM9 = 0 AND CONCEPTOS.TIPO_SICOSS <> 22 AND CONCEPTOS.TIPO_SICOSS <> 23"
            Using cm_observacion4 As New SqlClient.SqlCommand(SQL_WHERE_CONCEPTOS_FALTANTES, cn)
                rm = CInt(cm_observacion4.ExecuteScalar())
            End Using

            If rm > 0 Then
                Dim drObs2 As DataSetListados_libro_sueldos_digital.OBSERVACIONESRow = dtOBSERVACIONES.NewOBSERVACIONESRow
                ' Numbering from the current row count gives 1, 2, 3 in insertion order, because
                ' the table was cleared before the run.
                drObs2.RENGLON = dtOBSERVACIONES.Rows.Count + 1
                drObs2.OBSERVACIONES = "Se encontraron " & rm & " conceptos remunerativos no marcados como remuneración 9."
                dtOBSERVACIONES.AddOBSERVACIONESRow(drObs2)
            End If

            Dim dm As Integer
            ' Same count for deduction concepts.
            Dim SQL_WHERE_DEDUCCIONES_FALTANTES As String = "SELECT COUNT(DISTINCT CONCEPTOS.CODIGO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & LIQUIDACION_ACTIVADO & " AND CONCEPTOS.TIPO = " & TipoConcepto.Deduccion & " AND CONCEPTOS.SICOSS_TIPOREM9 = 0 AND CONCEPTOS.TIPO_SICOSS <> 22 AND CONCEPTOS.TIPO_SICOSS <> 23"
            Using cm_observacion4 As New SqlClient.SqlCommand(SQL_WHERE_DEDUCCIONES_FALTANTES, cn)
                dm = CInt(cm_observacion4.ExecuteScalar())
            End Using

            If dm > 0 Then
                Dim drObs3 As DataSetListados_libro_sueldos_digital.OBSERVACIONESRow = dtOBSERVACIONES.NewOBSERVACIONESRow
                drObs3.RENGLON = dtOBSERVACIONES.Rows.Count + 1
                drObs3.OBSERVACIONES = "Se encontraron " & dm & " conceptos de Descuento no marcados como remuneración 9."
                dtOBSERVACIONES.AddOBSERVACIONESRow(drObs3)
            End If

            Dim C3 As Integer
            ' Same count for concepts of type RemuneracionDeducciones.
            Dim SQL_WHERE_SAC_FALTANTES As String = "SELECT COUNT(DISTINCT CONCEPTOS.CODIGO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & LIQUIDACION_ACTIVADO & " AND CONCEPTOS.TIPO = " & TipoConcepto.RemuneracionDeducciones & " AND CONCEPTOS.SICOSS_TIPOREM9 = 0 AND CONCEPTOS.TIPO_SICOSS <> 22 AND CONCEPTOS.TIPO_SICOSS <> 23"
            Using cm_observacion4 As New SqlClient.SqlCommand(SQL_WHERE_SAC_FALTANTES, cn)
                C3 = CInt(cm_observacion4.ExecuteScalar())
            End Using

            If C3 > 0 Then
                Dim drObs4 As DataSetListados_libro_sueldos_digital.OBSERVACIONESRow = dtOBSERVACIONES.NewOBSERVACIONESRow
                drObs4.RENGLON = dtOBSERVACIONES.Rows.Count + 1
                drObs4.OBSERVACIONES = "Se encontraron " & C3 & " conceptos de SAC no marcados como remuneración 9."
                dtOBSERVACIONES.AddOBSERVACIONESRow(drObs4)
            End If


            Dim C4 As Integer
            ' Same count for non-remunerative concepts.
            Dim SQL_WHERE_NO_IMP_REM_FALTANTES As String = "SELECT COUNT(DISTINCT CONCEPTOS.CODIGO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & LIQUIDACION_ACTIVADO & " AND CONCEPTOS.TIPO = " & TipoConcepto.NoRemunerativo & " AND CONCEPTOS.SICOSS_TIPOREM9 = 0 AND CONCEPTOS.TIPO_SICOSS <> 22 AND CONCEPTOS.TIPO_SICOSS <> 23"
            Using cm_observacion4 As New SqlClient.SqlCommand(SQL_WHERE_NO_IMP_REM_FALTANTES, cn)
                C4 = CInt(cm_observacion4.ExecuteScalar())
            End Using

            If C4 > 0 Then
                Dim drObs5 As DataSetListados_libro_sueldos_digital.OBSERVACIONESRow = dtOBSERVACIONES.NewOBSERVACIONESRow
                drObs5.RENGLON = dtOBSERVACIONES.Rows.Count + 1
                drObs5.OBSERVACIONES = "Se encontraron " & C4 & " conceptos no remunerativos no marcados como remuneración 9."
                dtOBSERVACIONES.AddOBSERVACIONESRow(drObs5)
            End If

            Dim C5 As Integer
            ' Same count for rounding concepts.
            Dim SQL_WHERE_REDONDEO_IMP_REM_FALTANTES As String = "SELECT COUNT(DISTINCT CONCEPTOS.CODIGO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & LIQUIDACION_ACTIVADO & " AND CONCEPTOS.TIPO = " & TipoConcepto.Redondeo & " AND CONCEPTOS.SICOSS_TIPOREM9 = 0 AND CONCEPTOS.TIPO_SICOSS <> 22 AND CONCEPTOS.TIPO_SICOSS <> 23"
            Using cm_observacion4 As New SqlClient.SqlCommand(SQL_WHERE_REDONDEO_IMP_REM_FALTANTES, cn)
                C5 = CInt(cm_observacion4.ExecuteScalar())
            End Using

            If C5 > 0 Then
                Dim drObs6 As DataSetListados_libro_sueldos_digital.OBSERVACIONESRow = dtOBSERVACIONES.NewOBSERVACIONESRow
                drObs6.RENGLON = dtOBSERVACIONES.Rows.Count + 1
                drObs6.OBSERVACIONES = "Se encontraron " & C5 & " conceptos de redondeo no marcados como remuneración 9."
                dtOBSERVACIONES.AddOBSERVACIONESRow(drObs6)
            End If


        End Using


        Dim TOTAL_REMUNERACION_LRT_9_PAGADO_FIJO_PAGADO As Decimal = 0
        Dim TOTAL_REMUNERACION_LRT_9_PAGADO_VARIABLE_PAGADO As Decimal = 0
        Dim TOTAL_REMUNERACION_SCVO As Decimal = 0

        ' Creates rows 0 to 9 first, so the loop below can index them by position. Row 0, labelled
        ' REMUNERACION 0, collects REMUNERACION_TOTAL and rows 1 to 9 collect REMUNERACION1 to
        ' REMUNERACION9.
        For i As Integer = 0 To 9
            Dim dr As DataSetListados_libro_sueldos_digital.RESUMENRow
            dr = dtRESUMEN.NewRESUMENRow
            dr.CONCEPTO = "REMUNERACION " & i.ToString.Trim
            dr.TOTAL = 0
            dtRESUMEN.AddRESUMENRow(dr)
        Next

        ' Only exported rows are added up; omitted and error rows do not reach the summary.
        For Each dr As DataSetListados_libro_sueldos_digital.PADRONRow In dtEXPORTAR
            dtRESUMEN(0).TOTAL += dr.REMUNERACION_TOTAL
            dtRESUMEN(1).TOTAL += dr.REMUNERACION1
            dtRESUMEN(2).TOTAL += dr.REMUNERACION2
            dtRESUMEN(3).TOTAL += dr.REMUNERACION3
            dtRESUMEN(4).TOTAL += dr.REMUNERACION4
            dtRESUMEN(5).TOTAL += dr.REMUNERACION5
            dtRESUMEN(6).TOTAL += dr.REMUNERACION6
            dtRESUMEN(7).TOTAL += dr.REMUNERACION7
            dtRESUMEN(8).TOTAL += dr.REMUNERACION8
            dtRESUMEN(9).TOTAL += dr.REMUNERACION9

            TOTAL_REMUNERACION_LRT_9_PAGADO_FIJO_PAGADO = TOTAL_REMUNERACION_LRT_9_PAGADO_FIJO_PAGADO + dr.LRT_FIJO_PAGADO
            TOTAL_REMUNERACION_LRT_9_PAGADO_VARIABLE_PAGADO = TOTAL_REMUNERACION_LRT_9_PAGADO_VARIABLE_PAGADO + dr.LRT_VARIABLE_PAGADO
            TOTAL_REMUNERACION_SCVO = TOTAL_REMUNERACION_SCVO + dr.SCVO_PAGADO
        Next

        ' The three extra rows are appended after the loop, so they always sit at positions 10, 11
        ' and 12.
        Dim dra As DataSetListados_libro_sueldos_digital.RESUMENRow
        dra = dtRESUMEN.NewRESUMENRow
        dra.CONCEPTO = "LRT FIJO"
        dra.TOTAL = TOTAL_REMUNERACION_LRT_9_PAGADO_FIJO_PAGADO
        dtRESUMEN.AddRESUMENRow(dra)

        dra = dtRESUMEN.NewRESUMENRow
        dra.CONCEPTO = "LRT VARIABLE"
        dra.TOTAL = TOTAL_REMUNERACION_LRT_9_PAGADO_VARIABLE_PAGADO
        dtRESUMEN.AddRESUMENRow(dra)

        dra = dtRESUMEN.NewRESUMENRow
        dra.CONCEPTO = "SCVO"
        dra.TOTAL = TOTAL_REMUNERACION_SCVO
        dtRESUMEN.AddRESUMENRow(dra)


    End Sub

#End Region
    ''' <summary>
    ''' Turns an amount into a fixed-width string of digits with two implied decimals. The current
    ''' culture's decimal separator is removed and the string is left-padded with zeros. Example:
    ''' 1234.5 with len 15 becomes 000000000123450. Digits beyond len are dropped from the left, so
    ''' 1234567.89 with len 5 gives 56789.
    ''' </summary>
    Private Function FormateaNumerico(ByVal importe As Object, len As Integer) As String
        If CDec(importe) >= 0 Then
            FormateaNumerico = Microsoft.VisualBasic.Right("000000000000000" & Replace(Format(CDec(importe), "0.00"), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ""), len)
        Else
            ' A negative amount takes a leading minus and len - 1 digits, so the width stays len.
            ' Example: -12.3 with len 5 gives -1230.
            FormateaNumerico = "-" & Microsoft.VisualBasic.Right("00000000000000" & Replace(Format(Math.Abs(CDec(importe)), "0.00"), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ""), len - 1)
        End If
    End Function

    ''' <summary>
    ''' Closing the form drops all tables of the run; nothing is saved unless Grabar was used.
    ''' </summary>
    Private Sub SalirToolStripButton1_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the file again from the current dtEXPORTAR without recalculating, so it reflects the
    ''' last complete run.
    ''' </summary>
    Private Sub GrabarToolStripButton1_Click(sender As Object, e As EventArgs) Handles GrabarToolStripButton1.Click
        GRABAR_TXT()
    End Sub

    ''' <summary>
    ''' Opens the matching explorer for a double-clicked node. Each dialog receives a reference to
    ''' the table itself, so what it shows is the data of the last run.
    ''' </summary>
    Private Sub tvExploredores_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tv.NodeMouseDoubleClick
        Select Case e.Node.Name
            Case "NodoPadron"
                Dim f As frmListados_movimientos_lsd_padron = frmListados_movimientos_lsd_padron
                f.dtPadron = dtPADRON
                f.ShowDialog()
                f.Dispose()
            Case "NodoPadronExportar"
                Dim f As frmListados_movimientos_lsd_padron_exprtar = frmListados_movimientos_lsd_padron_exprtar
                f.dtPadron = dtEXPORTAR
                f.ShowDialog()
                f.Dispose()
            Case "NodoPadronErrores"
                Dim f As frmListados_movimientos_lsd_padron_errores = frmListados_movimientos_lsd_padron_errores
                f.dtPadron = dtERRORES
                f.ShowDialog()
                f.Dispose()
            Case "NodoObservaciones"
                Dim f As frmListados_movimientos_lsd_padron_observaciones = frmListados_movimientos_lsd_padron_observaciones
                f.dtObservaciones = dtOBSERVACIONES
                f.ShowDialog()
                f.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' Hiding the button is the whole cancel signal; PROCESO checks it before each legajo and the
    ''' Generar click checks it before writing the file.
    ''' </summary>
    Private Sub CancelarToolStripButton1_Click(sender As Object, e As EventArgs) Handles CancelarToolStripButton1.Click
        CancelarToolStripButton1.Visible = False
    End Sub

    ''' <summary>
    ''' Only warns when results already exist; the option itself is not read anywhere in this form.
    ''' </summary>
    Private Sub ExcluirLegajoSinRecibosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirLegajoSinRecibosToolStripMenuItem.Click
        If Me.GrabarToolStripButton1.Enabled = True Then oMessageBox.MostrarError("Los cambios tendrán efecto una vez que reprocesa. Haga click en Inicio nuevamente.", "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDOS DIGITAL", "", Nothing)
    End Sub

    ''' <summary>
    ''' PROCESO_ADD reads this option for each legajo, so a change only takes effect on the next
    ''' run, which is what the message tells the user.
    ''' </summary>
    Private Sub ExcluirLegajoConErroresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirLegajoConErroresToolStripMenuItem.Click
        If Me.GrabarToolStripButton1.Enabled = True Then oMessageBox.MostrarInformacion("Los cambios tendrán efecto una vez que reprocesa. Haga click en Inicio nuevamente.", "LISTADOS > MOVIMIENTOS > LIBRO DE SUELDOS DIGITAL")
    End Sub

#Region "Escritura de archivos Txt para el SICOSS"

    ''' <summary>
    ''' Asks for the submission type and a file name, then writes records 01, 02 and 03 (for "SJ"
    ''' only) and 04 in that order. The writer is closed in the Finally block, so an exception in a
    ''' writer still releases the file.
    ''' </summary>
    Private Sub GRABAR_TXT()
        Dim CANCELAR As Boolean

        ' Default form instance again; its RESPUESTA becomes IDENTIFICACION_ENVIO, which decides
        ' the layout of every record.
        Dim frmPregunta As frmSJ_ListadosMovimientosGenerarLSDTipo = frmSJ_ListadosMovimientosGenerarLSDTipo
        frmPregunta.ShowDialog()

        If frmPregunta.CANCELADO = False Then
            CANCELAR = False
            IDENTIFICACION_ENVIO = frmPregunta.RESPUESTA
        Else
            CANCELAR = True
        End If

        frmPregunta.Dispose()
        frmPregunta = Nothing

        'Grabar un TXT
        If CANCELAR = False Then
            Dim f As New SaveFileDialog

            Try
                ' Any failure to resolve the personal folder is ignored, so the dialog opens in
                ' its default folder instead.
                f.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            Catch ex As Exception
            End Try

            f.DefaultExt = "TXT"
            ' The default name includes the active year and month, for example SICOSS_2024_05 for
            ' month 5, with the TXT extension added by DefaultExt.
            f.FileName = "SICOSS_" & Format(ANIO_ACTIVADO, "0000") & "_" & Format(MES_ACTIVADO, "00")
            If f.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                If f.FileName <> "" Then

                    ' False overwrites any existing file. ASCII encoding turns any non-ASCII
                    ' character, such as an accented letter in a name or dependency, into a
                    ' question mark.
                    sw = New StreamWriter(f.FileName, False, Encoding.ASCII)
                    Try
                    ' Record 01 is the only record without a leading line break, so it is always
                    ' the first line and the file ends without a trailing newline.
                    GrabarArchivoTxtRegistros01()

                    ' Records 02 and 03 are written only for the "SJ" submission type.
                    If IDENTIFICACION_ENVIO = "SJ" Then
                        GrabarArchivoTxtRegistros02()
                        GrabarArchivoTxtRegistros03()
                    End If

                    ' GrabarArchivoTxtRegistros04 also closes sw itself, so the Close in Finally
                    ' runs on a writer that is already closed.
                    GrabarArchivoTxtRegistros04()
                    Finally
                        sw.Close()
                    End Try
                    ' Shown only when the writers finish without an exception.
                    MessageBox.Show("El archivo ha sido grabado.", "ATENCION",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
    End Sub

    Private Sub GrabarArchivoTxtRegistros01()            'Grabamos el archivo txt() con el SICOSS generado.
        ' Header record. Its CUIT takes the characters at positions 0-1, 3-10 and 12 of the
        ' organization value, leaving out positions 2 and 11, so a value laid out like
        ' 20-12345678-9 is written as 20123456789.
        sw.Write("01")                      'TIPO DE REGISTRO

        'CUIT DEL EMPLEADOR
        sw.Write(oORGANIZACION.SELECT_PARAMETROS_CUIT().Substring(0, 2) & oORGANIZACION.SELECT_PARAMETROS_CUIT().Substring(3, 8) & oORGANIZACION.SELECT_PARAMETROS_CUIT().Substring(12, 1))

        sw.Write(IDENTIFICACION_ENVIO)                'IDENTIFICACION DEL ENVIO
        sw.Write(Format(ANIO_ACTIVADO, "0000") & Format(MES_ACTIVADO, "00"))      'PERIODO DE REMUNERACIONES (AÑO-MES)

        ' TIPO DE LIQUIDACION
        If IDENTIFICACION_ENVIO = "SJ" Then
            ' The liquidation type text is matched by substring: QUINCENA gives Q, SEMANA gives S,
            ' and anything else gives M.
            If oLIQUIDACIONES.SELECT_LIQUIDACIONES_TIPO(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO).Contains("QUINCENA") Then
                sw.Write("Q")               'sueldo quincenal
            ElseIf oLIQUIDACIONES.SELECT_LIQUIDACIONES_TIPO(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO).Contains("SEMANA") Then
                sw.Write("S")               'sueldo semanal
            Else
                sw.Write("M")              'sueldo mensual
            End If
        Else
            sw.Write(" ")
        End If

        'IMPRIMEMOS EL NUMERO DE LA LIQUIDACIÓN SOLO PARA EL SICOSS
        'Si la liquidación es diferente al 1, se crea un archivo por cada uno
        If IDENTIFICACION_ENVIO = "SJ" Then
            ' Five-digit liquidation number, for example 00002, for "SJ"; other submission types
            ' get five spaces so the later fields stay in position.
            sw.Write(Format(LIQUIDACION_ACTIVADO, "00000"))
        Else
            sw.Write("     ")
        End If

        If IDENTIFICACION_ENVIO = "SJ" Then
            sw.Write("30")                 'codigo de sueldos
        Else
            sw.Write("00")                 'codigo de sueldos
        End If
        ' Six-digit count of all exported rows, including those without a receipt that get no 02
        ' or 03 records.
        sw.Write(Format(dtEXPORTAR.Count, "000000"))       'trabajadores a declarar
    End Sub

    ''' <summary>
    ''' Writes one 02 record per exported row with a receipt in the active liquidation, with the
    ''' legajo's dependency, CBU, tope days, payment date and payment form.
    ''' </summary>
    Private Sub GrabarArchivoTxtRegistros02()
        'Recorremos y obtenemos los datos del legajo.
        For Each dr As DataSetListados_libro_sueldos_digital.PADRONRow In dtEXPORTAR
            If dr.EXISTE_RECIBO = True Then


                ' Each record starts with a line break, which ends the previous line.
                sw.Write(vbNewLine)           'FIN DE LINEA
                sw.Write("02")                'TIPO DE REGISTRO
                sw.Write(dr.CUIL)             'CUIL DEL TRABAJADOR
                sw.Write(Format(dr.LEGAJO, "0000000000"))           'IDENTIFICACION DEL TRABAJADOR

                ' Padding with spaces and then taking the left 50 or 22 characters gives exact
                ' widths: short values are filled, longer ones are cut.
                sw.Write(Strings.Left(dr.DEPENDENCIA & Space(50), 50))             'DEPENDENCIA
                sw.Write(Strings.Left(dr.CBU & Space(22), 22))           'CB.U. DEL TRABAJADOR
                ' Three digits: a full month was stored as 0 and is written as 000.
                sw.Write(Format(dr.CANTIDAD_DIAS_TOPES, "000"))           'CANTIDAD DE DIAS QUE OPERA EN EL TOPE
                sw.Write(Format(dr.FECHA_PAGO, "yyyyMMdd"))         'FECHA DE PAGO PARA AGENTES QUE PROCEDEN A ACREDITAR EL SUELDO EN FORMA PREVIA AL PERIODO OPERADO
                sw.Write(Space(8))

                ' The payment form is written as its numeric value, for example the Ordinaria
                ' value every legajo without Acreditacion or PagoDirecto gets.
                sw.Write(dr.FORMA_PAGO.ToString.Trim)       'CON OPERACION BANCARIA
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes one 03 record per concept line of the active liquidation for each exported row with a
    ''' receipt, with the concept code, quantity, amount and a credit or debit mark.
    ''' </summary>
    Private Sub GrabarArchivoTxtRegistros03()
        Dim DTTEMP As DataTable
        Dim SQL As String 'ESTO OPERA SÓLO PARA SJ

        For Each dr As DataSetListados_libro_sueldos_digital.PADRONRow In dtEXPORTAR
            If dr.EXISTE_RECIBO = True Then
                DTTEMP = New DataTable
                ' Unlike the totals in PROCESO_ADD, this query takes the lines of exactly the
                ' active liquidation, limited to the concept types listed, and opens one query per
                ' legajo.
                SQL = "SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & ANIO_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & MES_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & LIQUIDACION_ACTIVADO & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & dr.LEGAJO & " AND (LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & TipoConcepto.Remuneracion & " OR LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & TipoConcepto.RemuneracionDeducciones & " OR LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & TipoConcepto.Deduccion & " OR LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & TipoConcepto.NoRemunerativo & " OR LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & TipoConcepto.DescuentoAFIPFontanado & " OR LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & TipoConcepto.Redondeo & " OR LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = " & TipoConcepto.DeduccionyNoRemunerativo & " )"
                Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    da.Fill(DTTEMP)
                End Using

                ' Records are written in the order the query returns the lines.
                For Each drL As DataRow In DTTEMP.Rows
                    sw.Write(vbNewLine)         'FIN DE LINEA
                    sw.Write("03")              'TIPO DE REGISTRO
                    sw.Write(dr.CUIL)           'CUIL DEL TRABAJADOR
                    sw.Write(Strings.Left(drL("CODIGO").ToString & Space(10), 10))          'CODIGO DE CONCEPTO
                    ' Quantity in five digits with two implied decimals: a quantity of 30 becomes
                    ' 03000.
                    sw.Write(FormateaNumerico(CDec(drL("CANTIDAD")), 5))                  'CANTIDAD
                    sw.Write(" ")                  '

                    ' The amount is always written without sign; the direction is carried by the C
                    ' or D mark that follows. For the BecarioFP contract, concepts of the
                    ' DECIMO_TERCER_SUAC_BECARIOFP type are written with a zero amount.
                    If dr.CODIGO_CONTRATACION <> LansaLin.LSD_TIPOS_CONTRATACIONES.BecarioFP Then
                        sw.Write(FormateaNumerico(Math.Abs(CDec(drL("MONTO"))), 15))       'MONTO
                    Else
                        If oCONCEPTOS.SELECT_CONCEPTOS_TIPO_SICOSS(CInt(drL("CODIGO"))) <> LansaLin.TiposSicossCONCEPTOS.DECIMO_TERCER_SUAC_BECARIOFP Then
                            sw.Write(FormateaNumerico(Math.Abs(CDec(drL("MONTO"))), 15))       'MONTO
                        Else
                            sw.Write(FormateaNumerico(0, 15))       'MONTO
                        End If
                    End If

                    ' For line types 1, 3, 4, 5 and 6 a positive amount is marked C and anything
                    ' else D; for all other types the marks are reversed. A zero amount therefore
                    ' gets D in the first group and C in the second.
                    If CByte(drL("TIPO")) = 1 Or CByte(drL("TIPO")) = 3 Or CByte(drL("TIPO")) = 4 Or CByte(drL("TIPO")) = 6 Or CByte(drL("TIPO")) = 5 Then
                        If CDec(drL("MONTO")) > 0 Then
                            sw.Write("C")                     'MARCA DE CREDITO
                        Else
                            sw.Write("D")                     'MARCA DE DEBITO
                        End If
                    Else
                        If CDec(drL("MONTO")) > 0 Then
                            sw.Write("D")                 'MARCA DE DEBITO
                        Else
                            sw.Write("C")                 'MARCA DE CREDITO
                        End If
                    End If

                    ' Six spaces close each 03 record at a fixed width.
                    sw.Write(Space(6))                  'ADHERENTES A OBRAS SOCIALES INCLUIDOS EN EL PADRON POR OTRAS ACTIVIDADES DEL PROFESIONAL
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes one 04 record per exported row, renumbering RENGLON as it goes, with flags, codes,
    ''' revista situations, days, hours, percentages and amounts in fixed positions, and closes sw
    ''' at the end.
    ''' </summary>
    Private Sub GrabarArchivoTxtRegistros04()
        Dim I As Integer = 0

        For x As Integer = 0 To dtEXPORTAR.Count - 1
            I = I + 1

            With dtEXPORTAR(x)
                ' RENGLON is set again to the same 1..n numbering the Generar click gave, so a
                ' write after a new split still matches the row order.
                .RENGLON = I

                sw.Write(vbNewLine) 'FIN DE LINEA
                sw.Write("04") 'TIPO DE REGISTRO
                sw.Write(.CUIL)

                ' Booleans are written as a single 1 or 0 character.
                If .CONYUGE Then sw.Write("1") Else sw.Write("0")        'MATRIMONIO T7X 0-NO, 1-SI

                sw.Write(Format(.CANTIDAD_HIJOS, "00"))   'SE DEBE ACUMULAR LA CANTIDAD DE HIJOS TOTAL X EL TRAB,

                If .TRABAJADOR_CONVENCIONADO Then sw.Write("1") Else sw.Write("0")                   'TRABAJADOR NO CONVENCIONADO 0-NO, 1-SI

                If .SCVO Then sw.Write("1") Else sw.Write("0")                            'SEGURO DE VIDA OBLIGATORIO 0-NO, 1-SI

                If .CORRESPONDE_REDUCCION Then sw.Write("1") Else sw.Write("0")         'REDUCCION (EN BASE A LA REMUNERACION)

                sw.Write(Format(.TIPO_EMPLEADOR, "0"))                  'TIPO DE EMPLEADOR (GENERAL)
                sw.Write("0")           '

                ' Codes are zero-padded to two or three digits; a code left unset on an invalid
                ' row fails here, so only rows that passed the split are expected.
                sw.Write(Format(.CODIGO_SITUACION, "00"))

                sw.Write(Format(.CODIGO_CONDICION, "00"))

                sw.Write(Format(.CODIGO_ACTIVIDAD, "000"))

                sw.Write(Format(.CODIGO_CONTRATACION, "000"))     'CODIGO DE CONTRATACION

                sw.Write(Format(.CODIGO_SINIESTRADO, "00"))

                sw.Write(Format(.CODIGO_ZONA, "00"))

                ' CODIGOS DE SITUACION VIGENTES HASTA 3 DISTINTAS
                sw.Write(.CODIGO_SITUACION_REVISTA1)
                ' The code slots are two characters and the day slots two digits, so the three
                ' pairs always take twelve characters, even when a slot is empty.
                sw.Write(.DIA_SITUACION_REVISTA1)
                sw.Write(.CODIGO_SITUACION_REVISTA2)
                sw.Write(.DIA_SITUACION_REVISTA2)
                sw.Write(.CODIGO_SITUACION_REVISTA3)
                sw.Write(.DIA_SITUACION_REVISTA3)

                ' Days in two digits and hours in three; only one of them is nonzero, depending on
                ' the agreement's unit of time.
                sw.Write(Format(.DIAS_TRABAJADOS, "00"))          'SE DEBE ACUMULAR LA CANTIDAD DE DIAS TRABAJADOS TOTAL X EL TRAB.
                sw.Write(Format(.HORAS_TRABAJADAS_MES, "000"))          'SE DEBE ACUMULAR LA CANTIDAD DE HORAS TRABAJADOS TOTAL X EL TRAB.

                ' Percentages go through FormateaNumerico, so 2.5 is written as 00250.
                sw.Write(FormateaNumerico(.PORCENTAJE_APORTE_ADICIONAL_SS, 5)) 'ADICIONAL DE SEGD SOCIAL
                sw.Write(FormateaNumerico(.PORCENTAJE_TAREA_DIFERENCIAL, 5))         'ADICIONAL DE SEGU SOCIAL. LEY 24241


                ' Long.Parse needs a numeric code; an empty or non-numeric obra social code throws
                ' here and stops the writing.
                sw.Write(Format(Long.Parse(.CODIGO_OBRA_SOCIAL), "000000"))
                sw.Write(Format(.ADHERENTES_OS, "00"))

                ' The type amounts are written in this fixed order: types 9, 8, 25, 26, 27 and 20,
                ' then the total, remunerations 1 to 9, and types 28 and 29.
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO9, 15))
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO8, 15))
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO25, 15))
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO26, 15))
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO27, 15))
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO20, 15))

                ' REMUNERACION_TOTAL only includes concepts flagged SICOSS_TIPOREMT, summed over
                ' liquidations up to the active one.
                sw.Write(FormateaNumerico(.REMUNERACION_TOTAL, 15))

                sw.Write(FormateaNumerico(.REMUNERACION1, 15))
                sw.Write(FormateaNumerico(.REMUNERACION2, 15))
                sw.Write(FormateaNumerico(.REMUNERACION3, 15))
                sw.Write(FormateaNumerico(.REMUNERACION4, 15))
                sw.Write(FormateaNumerico(.REMUNERACION5, 15))
                sw.Write(FormateaNumerico(.REMUNERACION6, 15))
                sw.Write(FormateaNumerico(.REMUNERACION7, 15))
                sw.Write(FormateaNumerico(.REMUNERACION8, 15))
                sw.Write(FormateaNumerico(.REMUNERACION9, 15))
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO28, 15))
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO29, 15))

                'REMUNERACION 10
                If .REMUNERACION_TIPO24 = 0 Then
                    ' Without a type 24 amount, remuneration 10 is written as zero.
                    sw.Write(FormateaNumerico(0, 15))
                Else
                    ' Otherwise remuneration 10 is remuneration 2 minus the type 24 amount.
                    ' Example: 500000 and 50000 give 450000.
                    sw.Write(FormateaNumerico(.REMUNERACION2 - .REMUNERACION_TIPO24, 15))
                End If
                ' The type 24 amount itself is the last field of the record.
                sw.Write(FormateaNumerico(.REMUNERACION_TIPO24, 15))

            End With
        Next
        ' Closes the shared writer, so GrabarArchivoTxtRegistros04 has to be the last writer
        ' called for each file.
        sw.Close()
    End Sub

#End Region

End Class
