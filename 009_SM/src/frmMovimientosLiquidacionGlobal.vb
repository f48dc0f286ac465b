' A Windows form that runs payroll for the active liquidation and saves one receipt per employee
' record (legajo). On load it reads the liquidation header and its type flags, builds the concept
' row schema, and sorts the group's active legajos into three lists: saved, pending, and excluded
' with a reason. The run button compiles the dynamic calculation code once, then calls Liquidar
' for each pending legajo in area and partition order. Liquidar evaluates the concepts, checks the
' net and either adds an error row or, unless SoloCalcular is set, passes the rows to
' GrabaRecibos, which writes them in one transaction. The delete button removes the period's saved
' receipts except those linked to payments, and the shared state lives in these form fields and in
' module globals for the active period.
Imports System.Data.SqlClient
Imports BrimeLin
Imports BrimeLin.Module1
Imports LansaLin
Imports LansaLin.M_MODULE1
Imports LansaLin.M_PORCENTAJES
Imports LansaLin.M_CONCEPTOS
Imports BrareTor

Public Class frmMovimientosLiquidacionGlobal

    ''' <summary>
    ''' Holds the first vigencia or validity message Liquidar meets for the current legajo. It is
    ''' reset to empty at the start of each call, and a non-empty value decides the error row ahead
    ''' of FALLA_CALCULO.
    ''' </summary>
    Dim MENSAJE_ERROR As String
    ''' <summary>
    ''' Only its column schema is used. Liquidar clones it for every legajo, so it holds no rows
    ''' itself.
    ''' </summary>
    Dim TablaConceptos As New DataTable  ' Contendra los conceptos del legajo para grabar
    ''' <summary>
    ''' Errors of the current global run, one row per rejected legajo. cmdLiquidar clears it before
    ''' processing and binds it to dgErrores afterwards.
    ''' </summary>
    Friend dtErrores As New DataTable
    Dim dtExclusiones As DataTable
    ''' <summary>
    ''' Set while the processing loop runs, so FormClosing can refuse to close while DoEvents lets
    ''' other clicks through.
    ''' </summary>
    Dim flag_liquidando As Boolean = False
    ''' <summary>
    ''' Cancel request raised by cmdCancelar. The loop reads it only after a legajo finishes, so the
    ''' current legajo always completes.
    ''' </summary>
    Dim cancelar As Boolean = False
    ''' <summary>
    ''' Net ceiling, read once in CargarLiquidacion. A net must be strictly below it to be saved, so
    ''' a net equal to it is rejected.
    ''' </summary>
    Dim max_neto As Decimal
    ''' <summary>
    ''' Read once at load and tested only when the income-tax row is saved. GrabaRecibos reads the
    ''' same parameter again, live, when deciding whether to compute Ganancias, so both must be true
    ''' for a row to be written.
    ''' </summary>
    Dim calcular_ganancias As Boolean
    ' The individual run (frmMovimientosLiquidacionIndividual) uses Liquidar on one employee: to show
    ' his payslip without saving it (SoloCalcular), and to replace his saved payslip (Reemplazar).
    Friend TablaConceptosLegajo As DataTable
    ''' <summary>
    ''' When True, Liquidar stops after its checks and returns True without calling GrabaRecibos,
    ''' leaving the computed concepts in TablaConceptosLegajo for the caller.
    ''' </summary>
    Friend SoloCalcular As Boolean = False
    ''' <summary>
    ''' Makes GrabaRecibos delete the legajo's saved receipt as the first write of its transaction,
    ''' so a failure before Commit leaves the old receipt in place.
    ''' </summary>
    Friend Reemplazar As Boolean = False

    Private Sub frmMovimientosLiquidacionGlobal_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Refuses to close while a run is in progress. The processing loops call DoEvents, so the
        ' close button stays clickable during a run; cancelar is the way to stop early.
        If flag_liquidando = True Then
            e.Cancel = True
        End If


    End Sub

    ''' <summary>
    ''' The order matters: MostrarRecuento relies on txtGrupo, txtPeriodo and chkLicencias, which
    ''' CargarLiquidacion fills first.
    ''' </summary>
    Private Sub frmMovimientosLiquidacionGlobal1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Panel1 holds the normal view and Panel2 the progress view. cmdLiquidar swaps them while
        ' a run is active.
        Me.Panel1.Visible = True
        Me.Panel2.Visible = False

        CargarLiquidacion()
        ' Repaints the filled fields before the slower count, which runs under a wait cursor.
        Me.Refresh()

        Me.Cursor = Cursors.WaitCursor
        MostrarRecuento()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads the active liquidation and builds the tables and parameters that Liquidar and
    ''' GrabaRecibos read; the individual run calls it on a form it does not show.
    ''' </summary>
    Friend Sub CargarLiquidacion()

        ' Reads the header row of the active year, month and liquidation number. Its type, group,
        ' date and closed state fill the fields that later queries and checks use as inputs.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT * FROM LIQUIDACIONES" &
                                                 " WHERE ANIO = @ANIO" &
                                                 " AND MES = @MES" &
                                                 " AND LIQUIDACION = @LIQUIDACION", cn)
                cm.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                cm.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                cm.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)
                Dim dr As SqlClient.SqlDataReader
                dr = cm.ExecuteReader
                dr.Read()

                Me.txtPeriodo.Text = PERIODO_ACTIVO()
                Me.txtLiquidacion.Text = dr("liquidacion").ToString
                Me.txtTipo.Text = dr("tipo").ToString
                Me.txtDescripcion.Text = dr("descripcion").ToString
                ' A null settlement date shows the placeholder mask. GrabaRecibos treats that
                ' exact placeholder text as "no date", so both spellings must stay identical.
                If Not IsDBNull(dr("fecha_liquidacion")) Then
                    Me.txtFecha_liquidacion.Text = Format(dr("fecha_liquidacion"), "dd/MM/yyyy")
                Else
                    Me.txtFecha_liquidacion.Text = "__/__/____"
                End If
                Me.txtGrupo.Text = dr("grupo").ToString
                Me.txtObservaciones.Text = dr("comentarios").ToString
                ' chkCerrado blocks both the run and the delete buttons.
                Me.chkCerrado.Checked = dr("cerrado")

                dr.Close()
            End Using
        End Using

        ' The type's flags are looked up by its description text. When no type matches, both fall
        ' back to False: the unpaid-leave test then runs in MostrarRecuento, and no income-tax
        ' calculation is made in GrabaRecibos.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT LICENCIAS, GENERAR_F1357 FROM TIPOS_LIQUIDACION" &
                                                 " WHERE DESCRIPCION = @DESCRIPCION", cn)
                cm.Parameters.AddWithValue("@DESCRIPCION", Me.txtTipo.Text)
                Dim dr As SqlClient.SqlDataReader
                dr = cm.ExecuteReader

                If dr.Read() Then
                    Me.chkLicencias.Checked = dr("licencias")
                    Me.chkGenera_F1357.Checked = dr("GENERAR_F1357")
                Else
                    Me.chkLicencias.Checked = False
                    Me.chkGenera_F1357.Checked = False
                End If

                dr.Close()
            End Using
        End Using

        ' Schema of one concept row, as Liquidar fills it and GrabaRecibos reads it. The columns
        ' are added unconditionally, so this runs once per form instance.
        TablaConceptos.TableName = "CONCEPTOS"
        TablaConceptos.Columns.Add(New DataColumn("CODIGO", GetType(Long)))
        TablaConceptos.Columns.Add(New DataColumn("DESCRIPCION", GetType(String)))
        TablaConceptos.Columns.Add(New DataColumn("TIPO", GetType(String)))
        TablaConceptos.Columns.Add(New DataColumn("CODIGO_CUENTA", GetType(String)))
        TablaConceptos.Columns.Add(New DataColumn("IMPORTE", GetType(Double)))
        TablaConceptos.Columns.Add(New DataColumn("PORCENTAJE", GetType(Double)))
        TablaConceptos.Columns.Add(New DataColumn("PRECIO", GetType(Double)))
        TablaConceptos.Columns.Add(New DataColumn("CANTIDAD", GetType(Double)))
        TablaConceptos.Columns.Add(New DataColumn("MONTO", GetType(Double)))
        TablaConceptos.Columns.Add(New DataColumn("PRINT_PORCENTAJE", GetType(Boolean)))
        TablaConceptos.Columns.Add(New DataColumn("PRINT_PRECIO", GetType(Boolean)))
        TablaConceptos.Columns.Add(New DataColumn("PRINT_CANTIDAD", GetType(Boolean)))
        TablaConceptos.Columns.Add(New DataColumn("TIPO_GANANCIAS", GetType(Byte)))
        TablaConceptos.Columns.Add(New DataColumn("PRORRATEAR_GANANCIAS", GetType(Boolean)))
        TablaConceptos.Columns.Add(New DataColumn("CALCULO_ACTIVO", GetType(Short)))
        TablaConceptos.Columns.Add(New DataColumn("CALCULO_MONTO", GetType(Short)))
        TablaConceptos.Columns.Add(New DataColumn("CALCULO_IMPORTE", GetType(Short)))
        TablaConceptos.Columns.Add(New DataColumn("CALCULO_PORCENTAJE", GetType(Short)))
        TablaConceptos.Columns.Add(New DataColumn("CALCULO_PRECIO", GetType(Short)))
        TablaConceptos.Columns.Add(New DataColumn("CALCULO_CANTIDAD", GetType(Short)))
        TablaConceptos.Columns.Add(New DataColumn("CALCULO_VALIDO", GetType(Short)))

        ' Each error row carries the legajo, its name and the message. dgErrores shows them after
        ' a run.
        dtErrores.Columns.Add(New DataColumn("LEGAJO", GetType(Long)))
        dtErrores.Columns.Add(New DataColumn("NOMBRE", GetType(String)))
        dtErrores.Columns.Add(New DataColumn("COMENTARIOS", GetType(String)))

        ' Both parameters are read once here and reused for every legajo of the run.
        max_neto = oPARAMETROS.SELECT_MAX_NETO
        calcular_ganancias = oPARAMETROS.SELECT_GANANCIAS_CALCULAR

    End Sub
    ''' <summary>
    ''' Start date of the active liquidation period, read from its header. MostrarRecuento uses it
    ''' as the lower bound for the leave overlap and for the exit-date exclusion.
    ''' </summary>
    Private Function periodo_desde() As Date
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT DESDE FROM LIQUIDACIONES" &
                                                 " WHERE ANIO = @ANIO" &
                                                 " AND MES = @MES" &
                                                 " AND LIQUIDACION = @LIQUIDACION", cn)
                cm.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                cm.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                cm.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)
                Return cm.ExecuteScalar
            End Using
        End Using
    End Function
    ''' <summary>
    ''' End date of the active period. It is the upper bound for the leave overlap and for the
    ''' entry-date exclusion.
    ''' </summary>
    Private Function periodo_hasta() As Date
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT HASTA FROM LIQUIDACIONES" &
                                                 " WHERE ANIO = @ANIO" &
                                                 " AND MES = @MES" &
                                                 " AND LIQUIDACION = @LIQUIDACION", cn)
                cm.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                cm.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                cm.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)
                Return cm.ExecuteScalar
            End Using
        End Using
    End Function
    ''' <summary>
    ''' True when the legajo already has a receipt for the active year, month and liquidation. The
    ''' count is converted to Long, so zero rows give False.
    ''' </summary>
    Friend Function EXISTE_PERIODO_RECIBOS_X_LEGAJO(legajo As Long) As Boolean
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS" &
                                                 " WHERE LEGAJO = @LEGAJO" &
                                                 " AND ANIO = @ANIO" &
                                                 " AND MES = @MES" &
                                                 " AND LIQUIDACION = @LIQUIDACION", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                cm.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                cm.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)
                Return CType(cm.ExecuteScalar, Long) > 0
            End Using
        End Using
    End Function

    Private Sub cmdLiquidar_Click(sender As Object, e As System.EventArgs) Handles cmdLiquidar.Click

        ' The user needs the add permission on the global liquidation; otherwise the click ends
        ' here without a message of this form.
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "LIQUIDACION GLOBAL") = False Then
            Exit Sub
        End If

        If chkCerrado.Checked = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Si llegó hasta aca es porque es una liquidacion abierta

        '' INICIO DEL COMPILADOR DE CODIGO DINAMICO DE CALCULO
        oCompiladorLiquidacion.IniciaCompilador()
        ' The dynamic calculation code is generated and compiled once per run, not once per
        ' legajo. On compile errors the errors are shown, the compiler is released and no legajo
        ' is processed.
        oCompiladorLiquidacion.GenerarCodigoDinamico()
        If oCompiladorLiquidacion.CompilarCodigoDinamico = False Then
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            oCompiladorLiquidacion.TerminaCompilador()
            Exit Sub
        End If
        ' After compilation the general parameters and the concept collection are prepared.
        ' Liquidar then loads each legajo into that collection.
        oCompiladorLiquidacion.IniciaParametrosGenerales(Long.MinValue)
        oCompiladorLiquidacion.IniciarColeccionConceptosLiquidacion()

        ' Errors belong to a single run, so rows from the previous run are discarded.
        dtErrores.Rows.Clear()

        ' Inicializa barra de progreso
        Dim Total As Integer = dgGrabados.Rows.Count + dgPendientes.Rows.Count
        ' Progress counts already saved receipts as done. With 10 saved and 30 pending, Total is
        ' 40 and procesados starts at 10. After the first pending legajo it is 11, and the
        ' percentage is Fix(11 / 40 * 100) = Fix(27.5) = 27 %.
        Dim procesados As Integer = dgGrabados.Rows.Count
        ' grabados starts at the number of receipts already saved and grows by one for every
        ' legajo Liquidar accepts.
        Dim grabados As Integer = dgGrabados.Rows.Count
        Dim errores As Integer = 0
        Me.pb1.Minimum = 0
        Me.pb1.Maximum = Total
        Me.pb1.Value = 0
        Me.txtGrabados.Text = "0"
        Me.txtPendientes.Text = "0"
        Me.txtErrores.Text = "0"

        ' From here until the cleanup below, FormClosing refuses to close the form.
        Me.flag_liquidando = True
        Me.cancelar = False
        Me.Panel1.Visible = False
        Me.Panel2.Visible = True

        Dim cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
        cn.Open()
        ' Procesar legajos
        Dim ro() As DataRow = CType(Me.dgPendientes.DataSource, DataView).ToTable.Select("", "CODIGO_AREA, CODIGO_PARTICION")

        ' An exception from any legajo ends the whole loop. The remaining legajos stay pending,
        ' the message is shown, and the cleanup below still runs.
        Try
            ' Legajos run in area-then-partition order, sorted from a copy of the DataView that
            ' MostrarRecuento bound to dgPendientes, not in the grid's own name order.
            For i As Integer = 0 To ro.Length - 1
                Dim row As DataRow = ro(i)
                ' Every False result from Liquidar comes with one new row in dtErrores, so errores
                ' and the error table grow together.
                If Liquidar(CType(row("legajo"), Long)) Then
                    grabados = grabados + 1
                    Me.txtGrabados.Text = grabados.ToString
                Else
                    errores = errores + 1
                    Me.txtErrores.Text = errores.ToString
                End If
                procesados = procesados + 1
                Me.pb1.Value = procesados
                Me.txtPendientes.Text = (Total - procesados)
                Me.txtPorcentaje.Text = (Fix((procesados / Total) * 100)).ToString & " %"
                ' DoEvents repaints the counters and lets cmdCancelar set cancelar. The flag is
                ' read right after, so cancelling stops before the next legajo.
                System.Windows.Forms.Application.DoEvents()
                If cancelar = True Then
                    Exit For
                End If
            Next
        Catch exc As Exception
            MessageBox.Show(exc.Message, "ATENCION")
        End Try


        ' Restores the normal view and clears the running flag whether the loop finished, was
        ' cancelled or stopped on an exception.
        Me.Panel1.Visible = True
        Me.Panel2.Visible = False
        cn.Close()
        Me.flag_liquidando = False

        ' The compiled code is released once per run, after the last legajo.
        oCompiladorLiquidacion.TerminaCompilador()
        dgErrores.DataSource = dtErrores.DefaultView
        If dtErrores.Rows.Count > 0 Then
            MessageBox.Show("Se han encontrado " & dtErrores.Rows.Count & " errores.", "ATENCION", MessageBoxButtons.OK)
        End If
        Me.Cursor = Cursors.WaitCursor
        ' The recount moves newly saved legajos from the pending list to the saved list. Legajos
        ' that failed are listed as pending again.
        MostrarRecuento()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds one legajo's concept rows from the compiled concepts. It returns True only when no
    ''' concept failed, at least one was included, and the net is zero or more and below the cached
    ''' ceiling.
    ''' </summary>
    Friend Function Liquidar(legajo As Long) As Boolean

        Dim resultado As Boolean
        Dim Liquidados As New Collection

        Dim codigo_concepto2 As Long
        Dim incluir2 As Short
        Dim importe2 As Decimal
        Dim porcentaje2 As Decimal
        Dim precio2 As Decimal
        Dim cantidad2 As Decimal
        Dim monto2 As Decimal

        ' Counts every concept visited, active or not, and drives the second progress bar.
        Dim i As Integer = 0

        '' Inicia Codigo Dinamico para el legajo
        oCompiladorLiquidacion.LoadLegajo(legajo)

        '
        ' CARGA A MEMORIA LOS CONCEPTOS AGRUPADOS LIQUIDADOS
        '
        FALLA_CALCULO = False
        ' FALLA_CALCULO is a flag shared outside this form. It and the message are both cleared
        ' before the loop, so nothing carries over from the previous legajo.
        MENSAJE_ERROR = ""

        frmMovimientosLiquidacionGlobalProgreso.pb2.Minimum = 0
        ' The per-legajo bar on the progress form spans every concept of the collection and is
        ' reset for each legajo.
        frmMovimientosLiquidacionGlobalProgreso.pb2.Maximum = ColeccionConceptosLiquidacion.Count
        frmMovimientosLiquidacionGlobalProgreso.pb2.Step = 1
        frmMovimientosLiquidacionGlobalProgreso.pb2.Value = 0

        '
        ' Contendra los conceptos del legajo para grabar
        '
        TablaConceptosLegajo = TablaConceptos.Clone

        ' Each active concept is first checked for vigencia. Its values are then read in a fixed
        ' order (importe, porcentaje, precio, cantidad, monto) and added to the empty clone just
        ' made. The first failure ends the loop for this legajo.
        For Each Concepto As ClassConceptoLiquidacion In ColeccionConceptosLiquidacion

            ' Inactive concepts produce no row and no error; only the progress counter moves.
            If Concepto.Activo() = True Then

                ' NO INCLUYE LOS CONCEPTOS VENCIDOS
                ' --------------------------- COMIENZA VIGENCIA

                ' Si el concepto tiene vigencia de concepto fijo acabada
                If Concepto.vigencia_conceptos_fijos_hasta < Format(ANIO_ACTIVADO, "0000") & "/" & Format(MES_ACTIVADO, "00") Then
                    ' The vigencia values are compared as text against the active period, written
                    ' as a four-digit year, a slash and a two-digit month. This orders correctly
                    ' when the stored values use the same zero-padded form. An expired end is an
                    ' error for the whole legajo, not a skipped concept.
                    FALLA_CALCULO = True
                    MENSAJE_ERROR = "La vigencia del concepto " & Concepto.Codigo & " - " & Concepto.descripcion & " se estableció hasta " & Concepto.vigencia_conceptos_fijos_hasta & " en conceptos fijos y ya ha expirado." & Concepto.vigencia_conceptos_fijos_mensaje
                    Exit For
                End If

                ' Si el concepto tiene vigencia de concepto acabada
                If Concepto.vigencia_conceptos_hasta < Format(ANIO_ACTIVADO, "0000") & "/" & Format(MES_ACTIVADO, "00") Then
                    ' Same test for the concept's own vigencia. The fixed-concept test runs first,
                    ' so when both have expired only the fixed-concept message is recorded.
                    FALLA_CALCULO = True
                    MENSAJE_ERROR = "La vigencia del concepto " & Concepto.Codigo & " - " & Concepto.descripcion & " se estableció hasta " & Concepto.vigencia_conceptos_hasta & " en conceptos y ya ha expirado."
                    Exit For
                End If

                ' Si el concepto tiene vigencia de concepto fijo proximo no lo incluye
                If Concepto.vigencia_conceptos_fijos_desde > Format(ANIO_ACTIVADO, "0000") & "/" & Format(MES_ACTIVADO, "00") Then
                    ' A vigencia that starts after the active period only clears _incluir. The
                    ' concept is skipped without an error, and the legajo can still succeed.
                    Concepto._incluir = False
                End If

                ' Si el concepto tiene vigencia de concepto proximo no lo incluye
                If Concepto.vigencia_conceptos_desde > Format(ANIO_ACTIVADO, "0000") & "/" & Format(MES_ACTIVADO, "00") Then
                    Concepto._incluir = False
                End If

                ' --------------------------- FIN VIGENCIA
                incluir2 = Concepto.Incluir

                ' Incluir is read after the start-date checks, so a cleared _incluir is already in
                ' place. FALLA_CALCULO is tested after it, as after each value below, so the first
                ' failure flagged during the calculation ends the loop.
                If FALLA_CALCULO = True Then
                    Exit For
                End If

                ' Only an Incluir value of exactly 1 adds a row; any other value skips the
                ' concept.
                If incluir2 = 1 Then

                    ' Each value is read once into a local and the shared flag is checked right
                    ' after. When one of these checks ends the loop, MENSAJE_ERROR is still empty,
                    ' so FALLA_MENSAJE becomes the recorded text.
                    importe2 = Concepto.ValorImporte
                    If FALLA_CALCULO = True Then
                        Exit For
                    End If

                    porcentaje2 = Concepto.ValorPorcentaje()
                    If FALLA_CALCULO = True Then
                        Exit For
                    End If

                    precio2 = Concepto.ValorPrecio()
                    If FALLA_CALCULO = True Then
                        Exit For
                    End If

                    cantidad2 = Concepto.ValorCantidad()
                    If FALLA_CALCULO = True Then
                        Exit For
                    End If

                    monto2 = Concepto.ValorMonto()
                    If FALLA_CALCULO = True Then
                        Exit For
                    End If

                    ' Valido is checked after all five values. An invalid concept ends the loop
                    ' with its own message, and because MENSAJE_ERROR is tested first below, that
                    ' message wins.
                    If Concepto.Valido = False Then
                        MENSAJE_ERROR = Concepto.mensaje_valido & " en el código " & Concepto.Codigo & " - " & Concepto.descripcion
                        Exit For
                    End If

                    ' Carga en la tabla interna
                    Dim dr As DataRow
                    ' The row stores the computed values plus the concept's print flags and
                    ' __calculo_* settings, so GrabaRecibos can save them from the table alone.
                    dr = TablaConceptosLegajo.NewRow
                    dr("codigo") = Concepto.Codigo
                    dr("descripcion") = Concepto.descripcion
                    dr("tipo") = Concepto.tipo
                    dr("importe") = importe2
                    dr("porcentaje") = porcentaje2
                    dr("precio") = precio2
                    dr("cantidad") = cantidad2
                    dr("monto") = monto2
                    dr("print_porcentaje") = Concepto.print_porcentaje
                    dr("print_precio") = Concepto.print_precio
                    dr("print_cantidad") = Concepto.print_cantidad
                    dr("tipo_ganancias") = Concepto.tipo_ganancias
                    dr("prorratear_ganancias") = Concepto.prorratear_ganancias
                    dr("calculo_activo") = Concepto.__calculo_activo
                    dr("calculo_monto") = Concepto.__calculo_monto
                    dr("calculo_importe") = Concepto.__calculo_importe
                    dr("calculo_porcentaje") = Concepto.__calculo_porcentaje
                    dr("calculo_precio") = Concepto.__calculo_precio
                    dr("calculo_cantidad") = Concepto.__calculo_cantidad
                    dr("calculo_valido") = Concepto.__calculo_valido
                    TablaConceptosLegajo.Rows.Add(dr)

                End If
            End If
            i = i + 1
            ' The counter stops at the concept where the loop exited, so the bar stays partly
            ' filled for a failed legajo.
            frmMovimientosLiquidacionGlobalProgreso.pb2.Value = i
            System.Windows.Forms.Application.DoEvents()
        Next

        ' The outcome is chosen in a fixed order: explicit message, then calculation flag, then an
        ' empty concept list, then the net checks. Exactly one branch either adds an error row or
        ' accepts the legajo.
        If MENSAJE_ERROR <> "" Then

            ' carga tabla de errores
            Dim dr As DataRow
            dr = Me.dtErrores.NewRow
            dr("legajo") = legajo
            ' The name is looked up for each failure. Legajo and name are filled the same way in
            ' every branch; only the comment text differs.
            dr("nombre") = oLEGAJOS.SELECT_NOMBRE(legajo)
            dr("comentarios") = MENSAJE_ERROR
            Me.dtErrores.Rows.Add(dr)
            resultado = False

        ElseIf FALLA_CALCULO = True Then
            ' carga tabla de errores
            Dim dr As DataRow
            dr = Me.dtErrores.NewRow
            dr("legajo") = legajo
            dr("nombre") = oLEGAJOS.SELECT_NOMBRE(legajo)
            ' FALLA_MENSAJE is the shared text that goes with FALLA_CALCULO. It is used only when
            ' this form set no message of its own.
            dr("comentarios") = FALLA_MENSAJE
            Me.dtErrores.Rows.Add(dr)
            resultado = False

        ElseIf TablaConceptosLegajo.Rows.Count = 0 Then
            ' carga tabla de errores
            Dim dr As DataRow
            dr = Me.dtErrores.NewRow
            dr("legajo") = legajo
            dr("nombre") = oLEGAJOS.SELECT_NOMBRE(legajo)
            ' Reached when every concept was inactive, not included or future-dated, so the
            ' receipt would have no lines.
            dr("comentarios") = "No hay conceptos incluídos"
            Me.dtErrores.Rows.Add(dr)
            resultado = False

        ' ******** CHEQUEA EL NETO CALCULADO
        ' A zero net passes (the deductions may take the whole gross); only a negative net is
        ' refused.
        ElseIf NETO() >= 0 Then
            ' The upper bound is strict and uses the value cached at load. With a limit of
            ' 1,000,000.00, a net of 999,999.99 is saved and a net of exactly 1,000,000.00 is
            ' rejected.
            If NETO() < max_neto Then
                ' GrabaRecibos runs here, before ResetColeccionConceptos at the end, because it
                ' passes ColeccionConceptosLiquidacion to the income-tax calculation while the
                ' collection is still loaded for this legajo.
                If Not SoloCalcular Then GrabaRecibos(legajo, TablaConceptosLegajo)
                resultado = True
            Else
                ' carga tabla de errores
                Dim dr As DataRow
                dr = Me.dtErrores.NewRow
                dr("legajo") = legajo
                dr("nombre") = oLEGAJOS.SELECT_NOMBRE(legajo)
                ' The message reads the limit again from the parameters instead of the cached
                ' field. Format groups thousands and keeps two decimals, using the current
                ' culture's separators.
                dr("comentarios") = "El importe Neto supera el parámetro de control $ " & Format(oPARAMETROS.SELECT_MAX_NETO, "###,###,###,##0.00") & "."
                Me.dtErrores.Rows.Add(dr)
                resultado = False
            End If
        Else
            ' carga tabla de errores
            Dim dr As DataRow
            dr = Me.dtErrores.NewRow
            dr("legajo") = legajo
            dr("nombre") = oLEGAJOS.SELECT_NOMBRE(legajo)
            ' Only reached when NETO() is below zero.
            dr("comentarios") = "El Neto resultó negativo"
            Me.dtErrores.Rows.Add(dr)
            resultado = False
        End If

        ' The collection is reset after every legajo, on success and on every error path alike.
        oCompiladorLiquidacion.ResetColeccionConceptos()
        Return resultado

    End Function
    ''' <summary>
    ''' Saves one legajo's receipt in one transaction committed at the end: the header, the concept
    ''' rows, the family members when a family-allowance concept is present, and the income-tax
    ''' breakdown when enabled.
    ''' </summary>
    Private Sub GrabaRecibos(legajo As Long, ConceptosRecibo As DataTable)
        ' Graba los movimientos del legajo
        ' Hace el update en la tabla movimientos

        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' Stays Nothing unless both the F1357 flag of the liquidation type and the live
            ' parameter are set. The income-tax insert later tests this reference.
            Dim Ganancias As LansaLin.ClassGanancias = Nothing
            '
            ' Calcula las ganancias cuando debe
            If Me.chkGenera_F1357.Checked = True Then
                If oPARAMETROS.SELECT_GANANCIAS_CALCULAR Then
                    Ganancias = New LansaLin.ClassGanancias
                    ' The calculation mode depends on the period type and the month. A non-FINAL
                    ' period in months 1 to 11 is Mensual, a non-FINAL period in month 12 is
                    ' Complementaria_1raProporcional, and a FINAL period is
                    ' Complementaria_2daProporcional in any month.
                    If oLIQUIDACIONES.SELECT_TIPO_PERIODO(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO) <> "FINAL" Then
                        If MES_ACTIVADO < 12 Then
                            Ganancias.Calcular(legajo, ANIO_ACTIVADO, MES_ACTIVADO, Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.Mensual, ColeccionConceptosLiquidacion)
                        Else
                            Ganancias.Calcular(legajo, ANIO_ACTIVADO, MES_ACTIVADO, Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.Complementaria_1raProporcional, ColeccionConceptosLiquidacion)
                        End If
                    Else
                        Ganancias.Calcular(legajo, ANIO_ACTIVADO, MES_ACTIVADO, Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.Complementaria_2daProporcional, ColeccionConceptosLiquidacion)
                    End If
                End If
            End If

            ' The income-tax calculation above runs outside the transaction; every write from here
            ' on shares trans. If anything throws before Commit, disposing the connection rolls
            ' the pending transaction back. The header passes Nothing as its date when the
            ' placeholder is shown; otherwise CDate converts the dd/MM/yyyy text back.
            Dim trans As SqlTransaction = cn.BeginTransaction

            ' The saved payslip goes in the same transaction as the new one.
            If Reemplazar Then oLIQUIDACIONES_RECIBOS.DELETE_LIQUIDACIONES_RECIBOS(trans, ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, legajo)

            ' inserta el maestro del recibo
            oLIQUIDACIONES_RECIBOS.INSERT_LIQUIDACIONES_RECIBOS(trans, _
                                                                ANIO_ACTIVADO, _
                                                                MES_ACTIVADO, _
                                                                LIQUIDACION_ACTIVADO, _
                                                                legajo, _
                                                                If(Me.txtFecha_liquidacion.Text <> "__/__/____", CDate(Me.txtFecha_liquidacion.Text), Nothing), _
                                                                M_LEGAJOS.DiasTrabajadosMes30(legajo, ANIO_ACTIVADO, MES_ACTIVADO), _
                                                                M_CONCEPTOS.NETO(), _
                                                                M_CONCEPTOS.COMPROMISO())

            ' Set when any concept row has the family-allowance receipt type. One such row is
            ' enough for the family members to be copied once.
            Dim genera_asignaciones_familiares As Boolean = False
            ' Before the insert, the row's Double values are converted through their text to
            ' Decimal and the code to Integer. The print flags are passed in the order porcentaje,
            ' cantidad, precio.
            For Each dr As DataRow In ConceptosRecibo.Rows

                ' inserta los conceptos
                oLIQUIDACIONES_RECIBOS_CONCEPTOS.INSERT_LIQUIDACIONES_RECIBOS_CONCEPTOS(trans, _
                                                                                        ANIO_ACTIVADO, _
                                                                                        MES_ACTIVADO, _
                                                                                        LIQUIDACION_ACTIVADO, _
                                                                                        legajo, _
                                                                                        Integer.Parse(dr("codigo").ToString), _
                                                                                        dr("descripcion").ToString, _
                                                                                        dr("tipo").ToString, _
                                                                                        Decimal.Parse(dr("importe").ToString), _
                                                                                        Decimal.Parse(dr("porcentaje").ToString), _
                                                                                        Decimal.Parse(dr("precio").ToString), _
                                                                                        Decimal.Parse(dr("cantidad").ToString), _
                                                                                        Decimal.Parse(dr("monto").ToString), _
                                                                                        dr("print_porcentaje"), _
                                                                                        dr("print_cantidad"), _
                                                                                        dr("print_precio"), _
                                                                                        CByte(dr("tipo_ganancias")), _
                                                                                        dr("prorratear_ganancias"), _
                                                                                        dr("calculo_activo"), _
                                                                                        dr("calculo_monto"), _
                                                                                        dr("calculo_importe"), _
                                                                                        dr("calculo_porcentaje"), _
                                                                                        dr("calculo_precio"), _
                                                                                        dr("calculo_cantidad"), _
                                                                                        dr("calculo_valido"))
                ' The tipo column holds text, and CByte turns it into the number compared with the
                ' receipt type. A non-numeric tipo throws here, inside the open transaction.
                If CByte(dr("tipo")) = Melrilia_Tipos_SM.mTipos.TiposRecibo.ASIGNACIONES_FAMILIARES Then
                    genera_asignaciones_familiares = True
                End If

            Next

            ' si genera asignaciones familiares
            If genera_asignaciones_familiares = True Then
                ' The family query runs on the same connection and transaction and reads only the
                ' active family members of this legajo.
                Using cm As New SqlClient.SqlCommand("SELECT * FROM LEGAJOS_FAMILIARES WHERE ACTIVO = 1 AND LEGAJO = @LEGAJO", cn, trans)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    Dim dr3 As SqlClient.SqlDataReader
                    dr3 = cm.ExecuteReader
                    While dr3.Read
                        ' The alta month and the active period are both compared as yyyyMM text,
                        ' so the six-digit strings order like the months they stand for. A member
                        ' whose alta falls after the active month is not copied.
                        If Format(CDate(dr3("alta")), "yyyyMM") <= Format(ANIO_ACTIVADO, "0000") & Format(MES_ACTIVADO, "00") Then
                            Dim nacimiento As Date
                            Dim numero_documento As Long = 0

                            ' Carga en la tabla de recibos
                            If Not IsDBNull(dr3("nacimiento")) Then
                                nacimiento = CDate(dr3("nacimiento"))
                            Else
                                nacimiento = Nothing
                            End If
                            If Not IsDBNull(dr3("numero_documento")) Then
                                numero_documento = CType(dr3("numero_documento"), Long)
                            End If
                            oLIQUIDACIONES_RECIBOS.INSERT_LIQUIDACIONES_RECIBOS_FAMILIARES(trans, ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, Convert.ToInt64(dr3("legajo")), dr3("nombre").ToString, dr3("apellido_casado").ToString, dr3("tipo_documento").ToString, numero_documento, nacimiento, dr3("sexo").ToString, dr3("nacionalidad").ToString, dr3("parentesco").ToString, dr3("estudio").ToString, dr3("anio_lectivo").ToString, dr3("tipo_constancia_escolar"), dr3("salud").ToString, dr3("alta"), dr3("adherente_os"), dr3("adherente_sf"))

                        End If
                    End While
                    dr3.Close()
                End Using
            End If

            ' The income-tax row is written only when the calculation ran and the flag cached at
            ' load is also set. Fields the calculation does not supply are sent as Decimal.Zero.
            ' The total remuneration is gravada plus exenta, so 800 and 200 give 1,000.
            If Ganancias IsNot Nothing Then
                If calcular_ganancias = True Then
                    oLIQUIDACIONES_RECIBOS_GANANCIAS.INSERT(trans,
                        ANIO_ACTIVADO,
                        MES_ACTIVADO,
                        LIQUIDACION_ACTIVADO,
                        legajo,
                        Ganancias.RESULTADO_REMUNERACION_BRUTA,
                        Ganancias.RESULTADO_REMUNERACION_BRUTA_EVENTUAL,
                        Ganancias.RESULTADO_REMUNERACION_SAC_1RACUOTA,
                        Ganancias.RESULTADO_REMUNERACION_SAC_2DACUOTA,
                        Ganancias.RESULTADO_REMUNERACION_HORAS_EXTRAS,
                        Ganancias.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS,
                        Ganancias.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO,
                        Ganancias.RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD,
                        Ganancias.RESULTADO_REMUNERACION_FALLO_CAJA,
                        Ganancias.RESULTADO_REMUNERACION_EXENTO,
                        Decimal.Zero,
                        Decimal.Zero,
                        Decimal.Zero,
                        Decimal.Zero,
                        Decimal.Zero,
                        Decimal.Zero,
                        Decimal.Zero,
                        Decimal.Zero,
                        Ganancias.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA,
                        Ganancias.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL,
                        Ganancias.RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA,
                        Ganancias.RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA,
                        Ganancias.RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES,
                        Ganancias.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES,
                        Ganancias.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES,
                        Ganancias.RESULTADO_REMUNERACION_EXENTO_EMPLEADORES,
                        Ganancias.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES,
                        Ganancias.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES,
                        Ganancias.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES,
                        Ganancias.RESULTADO_TOTAL_REMUNERACION_GRAVADA,
                        Ganancias.RESULTADO_TOTAL_REMUNERACION_EXENTA,
                        Decimal.Add(Ganancias.RESULTADO_TOTAL_REMUNERACION_GRAVADA, Ganancias.RESULTADO_TOTAL_REMUNERACION_EXENTA),
                        Ganancias.RESULTADO_DEDUCCION_JUBILACION,
                        Ganancias.RESULTADO_DEDUCCION_OBRA_SOCIAL,
                        Ganancias.RESULTADO_DEDUCCION_CUOTA_SINDICAL,
                        Ganancias.RESULTADO_DEDUCCION_OTROS_DESCUENTOS,
                        Ganancias.RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES,
                        Ganancias.RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES,
                        Ganancias.RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES,
                        Ganancias.RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES,
                        Ganancias.RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES,
                        Ganancias.RESULTADO_DEDUCCION_SEGURO_VIDA,
                        Ganancias.RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO,
                        Ganancias.RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION,
                        Ganancias.RESULTADO_DEDUCCION_GASTOS_SEPELIO,
                        Ganancias.RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS,
                        Ganancias.RESULTADO_DEDUCCION_DONACIONES_FISCO,
                        Ganancias.RESULTADO_DEDUCCION_HONORARIOS_MEDICOS,
                        Ganancias.RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS,
                        Ganancias.RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL,
                        Ganancias.RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION,
                        Ganancias.RESULTADO_DEDUCCION_ALQUILER_VIVIENDA,
                        Ganancias.RESULTADO_DEDUCCION_PERSONAL_DOMESTICO,
                        Ganancias.RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR,
                        Ganancias.RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO,
                        Ganancias.RESULTADO_TOTAL_DEDUCCION_GENERAL,
                        Ganancias.RESULTADO_DEDUCCION_GNI,
                        Ganancias.RESULTADO_DEDUCCION_ESPECIAL,
                        Decimal.Zero,
                        Decimal.Zero,
                        Ganancias.RESULTADO_DEDUCCION_ESPECIFICA,
                        Ganancias.RESULTADO_DEDUCCION_FAMILIARES,
                        Ganancias.RESULTADO_DEDUCCION_CONYUGE,
                        Ganancias.RESULTADO_CANTIDAD_HIJOS,
                        Ganancias.RESULTADO_DEDUCCION_HIJOS,
                        Ganancias.RESULTADO_TOTAL_DEDUCCION_PERSONAL,
                        Ganancias.RESULTADO_IMPUESTO_REMUNERACION_NETA,
                        Ganancias.RESULTADO_IMPUESTO_ALICUOTA_90,
                        Ganancias.RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS,
                        Ganancias.RESULTADO_IMPUESTO_DETERMINADO,
                        Ganancias.RESULTADO_IMPUESTO_RETENIDO,
                        Ganancias.RESULTADO_IMPUESTO_PAGOS_CUENTA,
                        Ganancias.RESULTADO_IMPUESTO_SALDO,
                        Decimal.Zero,
                        Decimal.Zero,
                        Decimal.Zero)

                End If
                Ganancias = Nothing
            End If

            ' Commit makes all of this legajo's writes visible together: the replacement delete,
            ' header, concepts, family members and income-tax row.
            trans.Commit()


        End Using
    End Sub

    ''' <summary>
    ''' Closing goes through FormClosing, which refuses while flag_liquidando is set.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the saved receipts of the active period, except those the two existence checks tie
    ''' to payments.
    ''' </summary>
    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click

        ' Requires the delete permission on the same module and option as the run.
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "LIQUIDACION GLOBAL") = False Then
            Exit Sub
        End If

        If chkCerrado.Checked = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Me.dgGrabados.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Si llegó hasta aca es porque es una liquidacion abierta

        If ANIO_ACTIVADO * 100 + MES_ACTIVADO <> Date.Today.Year * 100 + Date.Today.Month Then
            ' Reached only when the active period differs from today's month. Both sides are year
            ' times 100 plus month, so month 5 of year Y becomes Y*100+5. No is the default
            ' button, here and in the confirmation that follows.
            If MessageBox.Show("El período que intenta eliminar no se corresponde con la fecha actual y se sospecha que es un error de atención." & vbCrLf & vbCrLf & "Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        If MessageBox.Show("Está seguro que desea eliminar todos los registros grabados?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' Set when at least one receipt was kept because of a link; it only adds a warning at the
        ' end.
        Dim relaciones_recibos As Boolean = False
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' All deletions run in one transaction, committed after every receipt of the period
            ' has been read.
            Dim trans As SqlTransaction = cn.BeginTransaction
            Dim dr As SqlClient.SqlDataReader
            Using cm As New SqlClient.SqlCommand("SELECT * FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn, trans)
                cm.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                cm.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                cm.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)
                dr = cm.ExecuteReader
            End Using
            While dr.Read()

                ' A receipt is deleted only when neither check finds a link for that legajo;
                ' otherwise it is kept and flagged.
                If Not oLIQUIDACIONES_PAGOS2.EXISTE_PAGO_A_CUENTA(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, dr("legajo")) And Not oLIQUIDACIONES_RECIBOS.EXISE_LIQUIDACIONES_CR_MACRO2(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, dr("legajo")) Then
                    oLIQUIDACIONES_RECIBOS.DELETE_LIQUIDACIONES_RECIBOS(trans, ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, dr("legajo"))
                Else
                    relaciones_recibos = True
                End If
            End While
            trans.Commit()
            dr.Close()
        End Using

        ' The recount returns deleted legajos to the pending list or the exclusions, according to
        ' the current rules.
        MostrarRecuento()
        ' The success message that follows is shown in every case, including after this warning.
        If relaciones_recibos = True Then
            MessageBox.Show("Algunos recibos vinculados a pagos no puedieron eliminarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Me.Cursor = Cursors.Default
        MessageBox.Show("Los registros han sido borrados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Rebuilds the three lists (receipts saved for the active period, legajos still to liquidate,
    ''' and legajos excluded with a reason) and fills the counters.
    ''' </summary>
    Private Sub MostrarRecuento()
        Dim TablaPendientes As New DataTable
        TablaPendientes.Columns.Add(New DataColumn("LEGAJO", GetType(Long)))
        TablaPendientes.Columns.Add(New DataColumn("NOMBRE", GetType(String)))
        TablaPendientes.Columns.Add(New DataColumn("INGRESO", GetType(Date)))
        TablaPendientes.Columns.Add(New DataColumn("EGRESO", GetType(Date)))
        ' Area and partition are kept so cmdLiquidar can sort the pending legajos by them.
        TablaPendientes.Columns.Add(New DataColumn("CODIGO_AREA", GetType(Short)))
        TablaPendientes.Columns.Add(New DataColumn("CODIGO_PARTICION", GetType(Short)))

        ' Exclusions keep a reason text instead of area and partition.
        Dim dt_exclusiones As New DataTable
        dt_exclusiones.Columns.Add(New DataColumn("LEGAJO", GetType(Long)))
        dt_exclusiones.Columns.Add(New DataColumn("NOMBRE", GetType(String)))
        dt_exclusiones.Columns.Add(New DataColumn("INGRESO", GetType(Date)))
        dt_exclusiones.Columns.Add(New DataColumn("EGRESO", GetType(Date)))
        dt_exclusiones.Columns.Add(New DataColumn("COMENTARIOS", GetType(String)))

        Dim TablaLiquidacionGrabados As New DataTable
        Dim TablaLiquidacionLicencias As New DataTable

        Me.dgGrabados.AutoGenerateColumns = False
        Me.dgPendientes.AutoGenerateColumns = False

        ' Carga en memoria los recibos grabados
        Using da As New SqlClient.SqlDataAdapter("SELECT LEGAJO FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", CADENA_CONEXION_SQLSERVER())
            ' Saved legajos are loaded with LEGAJO as primary key, so Rows.Find below can test
            ' each candidate by key.
            da.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
            da.SelectCommand.Parameters.AddWithValue("@MES", MES_ACTIVADO)
            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)
            da.Fill(TablaLiquidacionGrabados)
            TablaLiquidacionGrabados.PrimaryKey = New DataColumn() {TablaLiquidacionGrabados.Columns("LEGAJO")}
        End Using

        ' Carga en memoria las licencias
        Using da As New SqlClient.SqlDataAdapter("SELECT * FROM LEGAJOS_LICENCIAS WHERE TIPO = 2 AND DESDE <= @HASTA AND HASTA >= @DESDE ORDER BY DESDE", CADENA_CONEXION_SQLSERVER())
            ' The overlap condition keeps every leave that touches the period, even partly. A
            ' leave ending on the period's first day, or starting on its last day, is still
            ' loaded.
            da.SelectCommand.Parameters.AddWithValue("@DESDE", Me.periodo_desde)
            da.SelectCommand.Parameters.AddWithValue("@HASTA", Me.periodo_hasta)
            da.Fill(TablaLiquidacionLicencias)
            ' The composite key of legajo, start and end is set on the loaded leaves before they
            ' are handed to DiasLicenciaSinGoceRapido.
            TablaLiquidacionLicencias.PrimaryKey = New DataColumn() {TablaLiquidacionLicencias.Columns("LEGAJO"), TablaLiquidacionLicencias.Columns("DESDE"), TablaLiquidacionLicencias.Columns("HASTA")}
        End Using

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            ' The saved grid is filled from a separate query ordered by name. Its row count is
            ' what txtGrabados shows.
            Using da As New SqlClient.SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.FECHA FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE", cn)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                da.SelectCommand.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)
                Dim dt As New DataTable
                da.Fill(dt)
                Me.dgGrabados.DataSource = dt.DefaultView
            End Using
        End Using

        ' The entry test below excludes anyone who starts after the period ends, and the exit test
        ' excludes anyone who left before it began.
        Dim hasta As Date = periodo_hasta()
        Dim desde As Date = periodo_desde()

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            ' Candidates are the active legajos that belong to the liquidation's group, in name
            ' order, which is also the order of the pending and exclusion tables.
            Using cm As New SqlClient.SqlCommand("SELECT LEGAJO, NOMBRE, VIGENCIA, COMENTARIOS_VIGENCIA, INGRESO, EGRESO, CODIGO_AREA, CODIGO_PARTICION FROM LEGAJOS WHERE ACTIVO = 1 AND EXISTS (SELECT * FROM LEGAJOS_GRUPOS WHERE LEGAJO = LEGAJOS.LEGAJO AND GRUPO = @GRUPO) ORDER BY NOMBRE", cn)
                cm.Parameters.AddWithValue("@GRUPO", Me.txtGrupo.Text)
                Dim dr As SqlClient.SqlDataReader
                dr = cm.ExecuteReader()
                While dr.Read

                    Dim archivo_incluir As Boolean = True
                    Dim comentarios As String = ""


                    ' Legajos with a saved receipt go to neither list below, so each candidate
                    ' lands in just one of the three grids.
                    If TablaLiquidacionGrabados.Rows.Find(New Object() {CType(dr("legajo"), Long)}) Is Nothing Then

                        ' Si la fecha de ingreso es superior al perído y aún no ha ingresado
                        If CType(dr("ingreso"), Date) > hasta Then
                            comentarios = "Fecha de Ingreso fuera de término. Aún no ingresado"
                            archivo_incluir = False
                        End If
                        ' Si la fecha de egreso del es menor al perído y ya no trabaja más
                        If archivo_incluir = True Then
                            ' A null egreso never excludes; only a departure before the period
                            ' start does.
                            If Not IsDBNull(dr("egreso")) Then
                                If CType(dr("egreso"), Date) < desde Then
                                    comentarios = "Fecha de Egreso fuera de término. Expiró"
                                    archivo_incluir = False
                                End If
                            End If
                        End If

                        ' Si la fecha de vigencia ha expirado
                        If dr("vigencia").ToString <> "" And dr("vigencia").ToString < txtPeriodo.Text Then
                            ' This test runs even when a date check already excluded the legajo,
                            ' and it overwrites that reason. The vigencia text is compared with
                            ' txtPeriodo as strings; an empty vigencia never excludes.
                            comentarios = "La vigencia del legajo expiró. " & dr("comentarios_vigencia").ToString
                            archivo_incluir = False
                        End If

                        ' The unpaid-leave test is skipped when the liquidation type has the
                        ' licencias flag. Otherwise a legajo whose unpaid leave days reach or
                        ' exceed its active days is excluded: with 30 active days, 30 leave days
                        ' exclude it and 29 keep it pending.
                        If archivo_incluir = True And Me.chkLicencias.Checked = False Then
                            If oCodigo.DiasLicenciaSinGoceRapido(dr("legajo"), desde, hasta, TablaLiquidacionLicencias) >= oCodigo.DiasActivoLegajo(dr("legajo"), desde, hasta, CDate(dr("ingreso")), dr("egreso")) Then
                                comentarios = "Legajo con licencia y/o suspención sin goce de haberes"
                                archivo_incluir = False
                            End If
                        End If

                        If archivo_incluir = True Then
                            ' Carga en la tabla de pendientes
                            Dim dr2 As DataRow
                            dr2 = TablaPendientes.NewRow
                            dr2("legajo") = CLng(dr("legajo"))
                            dr2("nombre") = dr("NOMBRE").ToString
                            dr2("INGRESO") = dr("INGRESO")
                            dr2("EGRESO") = dr("EGRESO")
                            dr2("codigo_area") = dr("codigo_area")
                            dr2("codigo_particion") = dr("codigo_particion")
                            TablaPendientes.Rows.Add(dr2)
                        Else
                            ' Carga en la tabla de Exclusiones
                            Dim dr2 As DataRow
                            dr2 = dt_exclusiones.NewRow
                            dr2("legajo") = CLng(dr("legajo"))
                            dr2("nombre") = dr("NOMBRE").ToString
                            dr2("INGRESO") = dr("INGRESO")
                            dr2("EGRESO") = dr("EGRESO")
                            dr2("comentarios") = comentarios
                            dt_exclusiones.Rows.Add(dr2)
                        End If
                    End If
                End While
                dr.Close()
            End Using
        End Using

        ' The pending grid gets a DataView, which cmdLiquidar casts back when it builds its work
        ' list.
        Me.dgPendientes.DataSource = TablaPendientes.DefaultView
        Me.dgExclusiones.DataSource = dt_exclusiones.DefaultView
        ' The counters come from the grids' row counts after binding.
        Me.txtGrabados.Text = dgGrabados.Rows.Count.ToString
        Me.txtPendientes.Text = dgPendientes.Rows.Count.ToString
        Me.txtExclusiones.Text = dt_exclusiones.Rows.Count.ToString
        ' The exclusion count is announced every time this runs: on load, after a run and after a
        ' delete.
        If dt_exclusiones.Rows.Count > 0 Then
            MessageBox.Show("Se encontraron " & dt_exclusiones.Rows.Count.ToString & " exclusiones.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


    End Sub

    ''' <summary>
    ''' Only raises the flag. The loop in cmdLiquidar sees it after DoEvents, once the current
    ''' legajo is done.
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelar = True
    End Sub

End Class
