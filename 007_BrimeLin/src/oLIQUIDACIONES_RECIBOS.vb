' Reads and writes payroll receipt rows in LIQUIDACIONES_RECIBOS, along with the child rows keyed
' by the same ANIO, MES, LIQUIDACION and LEGAJO. INSERT_LIQUIDACIONES_RECIBOS loads the employee's
' current data through CargarDatosLegajo, picks a planilla number and the next receipt number, and
' copies those values into a new receipt. DELETE_LIQUIDACIONES_RECIBOS removes a receipt together
' with its concept, family and ganancias rows. Members that take a SqlTransaction run on the
' caller's connection and transaction, so their reads see earlier uncommitted writes made in it.
' Most other members open a new connection from CADENA_CONEXION_SQLSERVER(Integer.MinValue) and
' dispose it before returning, and no state is kept between calls.
Imports System.Data.SqlClient

Public Class oLIQUIDACIONES_RECIBOS

    ''' <summary>
    ''' Base listing text: it returns at most 10000 rows and adds one correlated subquery per total,
    ''' each summing LIQUIDACIONES_RECIBOS_CONCEPTOS rows with the same ANIO, MES, LIQUIDACION and
    ''' LEGAJO. MES 3 is padded by RIGHT('00' + '3', 2) to '03'; YYYYMM puts the year first and
    ''' PERIODO puts the month first. TOTAL_BRUTO adds TIPO 1, 3, 4 and 5 and subtracts TIPO 2, so
    ''' 1000 (TIPO 1), 100 (TIPO 2) and 50 (TIPO 3) give 950. A total is NULL, not 0, when no
    ''' concept row matches its subquery's WHERE.
    ''' </summary>
    Public Const SQL As String = "SELECT " &
                                    "TOP 10000 " &
                                    "LIQUIDACIONES_RECIBOS.*, " &
                                    "LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) AS YYYYMM, " &
                                    "RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) + '/' + LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) AS PERIODO, " &
                                    "LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, " &
                                    "TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION, " &
                                    "(SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, " &
                                    "(SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, " &
                                    "(SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, " &
                                    "(SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, " &
                                    "(SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION, " &
                                    "(SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION, " &
                                    "(SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC, " &
                                    "(SELECT SUM(CASE WHEN TIPO <> 2 THEN MONTO ELSE -1 * MONTO END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND (TIPO = 1 OR TIPO = 2 OR TIPO = 3 OR TIPO = 4 OR TIPO = 5)) AS TOTAL_BRUTO " &
                                "FROM " &
                                    "LIQUIDACIONES_RECIBOS " &
                                "LEFT JOIN " &
                                    "TIPOS_CONDICION ON TIPOS_CONDICION.TIPO = LIQUIDACIONES_RECIBOS.CONDICION " &
                                "LEFT JOIN " &
                                    "LIQUIDACIONES ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION " &
                                "LEFT JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA " &
                                "LEFT JOIN AREAS_PARTICIONES ON AREAS_PARTICIONES.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA AND AREAS_PARTICIONES.CODIGO_PARTICION = LIQUIDACIONES_RECIBOS.CODIGO_PARTICION"

    ''' <summary>
    ''' Copies the employee's current data into a new receipt inside trs. All of its reads (employee
    ''' data, highest planilla, highest receipt) use that same transaction, so receipts inserted
    ''' earlier in it count toward the next numbers. dias_trabados, neto and compromiso are stored
    ''' as given; basico and the descriptions come from the employee's category, convenio,
    ''' situation, area and partition at the moment of insert.
    ''' </summary>
    Public Shared Sub INSERT_LIQUIDACIONES_RECIBOS(ByVal trs As SqlTransaction, ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long, ByVal fecha As Date, ByVal dias_trabados As Decimal, ByVal neto As Decimal, ByVal compromiso As Decimal)
        Dim ds As DataSet = CargarDatosLegajo(trs, legajo, anio, mes, liquidacion)
        ' CargarDatosLegajo joins with INNER JOINs, so an unknown legajo, or one missing any
        ' related row, leaves LEGAJOS empty. Rows(0) then throws before anything is written.
        Dim legajo_drw As DataRow = ds.Tables("LEGAJOS").Rows(0)
        ' When there is no LIQUIDACIONES row or FECHA_PAGO is NULL, fecha_pago keeps the default
        ' Date value. The @FECHA_PAGO step below stores that case as NULL.
        Dim fecha_pago As Date = If(ds.Tables("LIQUIDACION").Rows.Count > 0 AndAlso Not IsDBNull(ds.Tables("LIQUIDACION").Rows(0)("FECHA_PAGO")), CDate(ds.Tables("LIQUIDACION").Rows(0)("FECHA_PAGO")), Nothing)
        Dim liquidacion_en_planilla As Boolean = CLng(legajo_drw("CANTIDAD_PLANILLA")) > 0
        Dim codigo_convenio As String = legajo_drw("CODIGO_CONVENIO").ToString
        Dim descripcion_convenio As String = legajo_drw("DESCRIPCION_CONVENIO").ToString
        Dim descripcion_area As String = legajo_drw("DESCRIPCION_AREA").ToString
        Dim descripcion_particion As String = legajo_drw("DESCRIPCION_PARTICION").ToString
        Dim descripcion_situacion As String = legajo_drw("DESCRIPCION_SITUACION").ToString
        Dim descripcion_categoria As String = legajo_drw("DESCRIPCION_CATEGORIA").ToString
        Dim basico As Decimal = legajo_drw("BASICO")

        Dim numero_planilla As Integer = 0

        If Not legajo_drw("NUMERO_PLANILLA") Is DBNull.Value Then 'el mismo numero de planilla que el resto del area
            ' The loaded NUMERO_PLANILLA comes from a TOP 1 subquery with no ORDER BY that matches
            ' on CODIGO_AREA only, not on partition. A new receipt therefore joins the planilla of
            ' whichever receipt of its area that subquery returns.
            numero_planilla = legajo_drw("NUMERO_PLANILLA")
        Else 'es el unico de la planilla
            ' No receipt of this area exists yet in this liquidation, so the number is one above
            ' the highest planilla of the whole year, across all months and liquidaciones. A
            ' highest value of 41 gives 42, and none at all gives 0 + 1 = 1.
            numero_planilla = SELECT_MAX_NUMERO_PLANILLA(trs, anio) + 1
        End If

        'añade el recibo
        Dim cmd As New SqlCommand("
      INSERT INTO LIQUIDACIONES_RECIBOS 
      (
      ANIO, 
      MES, 
      LIQUIDACION, 
      LEGAJO, 
      NOMBRE, 
      FECHA, 
      TIPO_DOCUMENTO, 
      NUMERO_DOCUMENTO, 
      SEXO, 
      ESTADO_CIVIL, 
      TITULO, 
      INGRESO, 
      EGRESO, 
      ANTIGUEDAD_ACUMULADA, 
      CONDICION, 
      CODIGO_SITUACION, 
      DESCRIPCION_SITUACION, 
      ANTIGUEDAD, 
      ADHERENTES_OS, 
      ADHERENTES_SF, 
      CUIL, 
      DEJOS_REGJUB, 
      CODIGO_CATEGORIA, 
      DESCRIPCION_CATEGORIA, 
      FECHA_CATEGORIA, 
      CODIGO_CONVENIO, 
      DESCRIPCION_CONVENIO, 
      FUNCION, 
      CODIGO_AREA, 
      DESCRIPCION_AREA, 
      CORTE_CONTROL, 
      CODIGO_PARTICION, 
      DESCRIPCION_PARTICION, 
      NUMERO_PLANILLA, 
      NUMERO_RECIBO, 
      DIAS_TRABAJADOS, 
      BASICO, 
      NETO, 
      COMPROMISO, 
      TIPO_TABLA_DEDUCCION_GANANCIAS, 
      SICOSS_FORMA_PAGO, 
      FECHA_PAGO, 
      MAIL, 
      FECHA_MAIL,
      USUARIO,
      F_ALTA
      ) VALUES (
      @ANIO, 
      @MES, 
      @LIQUIDACION, 
      @LEGAJO, 
      @NOMBRE, 
      @FECHA, 
      @TIPO_DOCUMENTO, 
      @NUMERO_DOCUMENTO, 
      @SEXO, 
      @ESTADO_CIVIL, 
      @TITULO, 
      @INGRESO, 
      @EGRESO, 
      @ANTIGUEDAD_ACUMULADA, 
      @CONDICION, 
      @CODIGO_SITUACION, 
      @DESCRIPCION_SITUACION, 
      @ANTIGUEDAD, 
      @ADHERENTES_OS, 
      @ADHERENTES_SF, 
      @CUIL, 
      @DEJOS_REGJUB, 
      @CODIGO_CATEGORIA, 
      @DESCRIPCION_CATEGORIA, 
      @FECHA_CATEGORIA, 
      @CODIGO_CONVENIO, 
      @DESCRIPCION_CONVENIO, 
      @FUNCION, 
      @CODIGO_AREA, 
      @DESCRIPCION_AREA, 
      @CORTE_CONTROL, 
      @CODIGO_PARTICION, 
      @DESCRIPCION_PARTICION, 
      @NUMERO_PLANILLA, 
      @NUMERO_RECIBO, 
      @DIAS_TRABAJADOS, 
      @BASICO, 
      @NETO, 
      @COMPROMISO, 
      @TIPO_TABLA_DEDUCCION_GANANCIAS, 
      @SICOSS_FORMA_PAGO, 
      @FECHA_PAGO, 
      @MAIL, 
      @FECHA_MAIL,
      @USUARIO,
      @F_ALTA)", trs.Connection, trs)

        cmd.Transaction = trs
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
        ' LEGAJO is taken from the loaded row rather than the argument; the two match because
        ' CargarDatosLegajo filtered on that legajo.
        cmd.Parameters.AddWithValue("@LEGAJO", legajo_drw("legajo"))

        cmd.Parameters.AddWithValue("@NOMBRE", legajo_drw("nombre").ToString)
        ' Comparing a Date with Nothing tests for the default Date value. A caller passing
        ' Nothing, or an unset Date, therefore stores NULL in FECHA.
        cmd.Parameters.AddWithValue("@FECHA", If(fecha <> Nothing, CObj(fecha), DBNull.Value))
        cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", legajo_drw("tipo_documento").ToString)
        cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", legajo_drw("numero_documento").ToString)
        cmd.Parameters.AddWithValue("@SEXO", legajo_drw("sexo").ToString)
        cmd.Parameters.AddWithValue("@ESTADO_CIVIL", legajo_drw("estado_civil").ToString)
        cmd.Parameters.AddWithValue("@TITULO", legajo_drw("titulo").ToString)
        ' ingreso goes through its string form. A NULL ingreso becomes an empty string, and
        ' DateTime.Parse throws on it.
        cmd.Parameters.AddWithValue("@INGRESO", DateTime.Parse(legajo_drw("ingreso").ToString))

        If Not IsDBNull(legajo_drw("egreso")) Then
            cmd.Parameters.AddWithValue("@EGRESO", legajo_drw("egreso"))
        Else
            cmd.Parameters.AddWithValue("@EGRESO", DBNull.Value)
        End If

        cmd.Parameters.AddWithValue("@ANTIGUEDAD_ACUMULADA", legajo_drw("antiguedad_acumulada"))
        cmd.Parameters.AddWithValue("@CONDICION", legajo_drw("condicion").ToString)
        cmd.Parameters.AddWithValue("@CODIGO_SITUACION", legajo_drw("codigo_situacion"))
        cmd.Parameters.AddWithValue("@DESCRIPCION_SITUACION", descripcion_situacion)
        ' Whole years of seniority, measured at the last day of the receipt's month plus
        ' antiguedad_acumulada; the arithmetic is in CalculaAntiguedad.
        cmd.Parameters.AddWithValue("@ANTIGUEDAD", CalculaAntiguedad(anio, mes, DateTime.Parse(legajo_drw("ingreso").ToString), Decimal.Parse(legajo_drw("antiguedad_acumulada").ToString)))
        cmd.Parameters.AddWithValue("@ADHERENTES_OS", legajo_drw("adherentes_os"))
        cmd.Parameters.AddWithValue("@ADHERENTES_SF", legajo_drw("adherentes_sf"))
        cmd.Parameters.AddWithValue("@CUIL", legajo_drw("cuil"))
        cmd.Parameters.AddWithValue("@DEJOS_REGJUB", legajo_drw("dejos_regjub"))
        cmd.Parameters.AddWithValue("@CODIGO_CATEGORIA", legajo_drw("codigo_categoria"))
        cmd.Parameters.AddWithValue("@DESCRIPCION_CATEGORIA", descripcion_categoria)
        cmd.Parameters.AddWithValue("@FECHA_CATEGORIA", legajo_drw("fecha_categoria"))
        cmd.Parameters.AddWithValue("@CODIGO_CONVENIO", codigo_convenio)
        cmd.Parameters.AddWithValue("@DESCRIPCION_CONVENIO", descripcion_convenio)

        cmd.Parameters.AddWithValue("@FUNCION", legajo_drw("FUNCION"))

        cmd.Parameters.AddWithValue("@CODIGO_AREA", legajo_drw("codigo_area"))
        cmd.Parameters.AddWithValue("@DESCRIPCION_AREA", descripcion_area)
        cmd.Parameters.AddWithValue("@CORTE_CONTROL", legajo_drw("corte_control"))
        cmd.Parameters.AddWithValue("@CODIGO_PARTICION", legajo_drw("codigo_particion"))
        cmd.Parameters.AddWithValue("@DESCRIPCION_PARTICION", descripcion_particion)
        cmd.Parameters.AddWithValue("@NUMERO_PLANILLA", numero_planilla)
        ' Receipt numbers run per ANIO and MES across all liquidaciones. A highest value of 57
        ' gives 58, and the first receipt of a month gets 1. Because the maximum is read inside
        ' trs, two receipts inserted in one transaction get consecutive numbers.
        cmd.Parameters.AddWithValue("@NUMERO_RECIBO", SELECT_MAX_NUMERO_RECIBO(trs, anio, mes) + 1)

        cmd.Parameters.AddWithValue("@DIAS_TRABAJADOS", dias_trabados)
        cmd.Parameters.AddWithValue("@BASICO", basico)
        cmd.Parameters.AddWithValue("@NETO", neto)
        cmd.Parameters.AddWithValue("@COMPROMISO", compromiso)
        ' CShort throws if ganancias_tabla_deducciones is NULL, which aborts the insert.
        cmd.Parameters.AddWithValue("@TIPO_TABLA_DEDUCCION_GANANCIAS", CShort(legajo_drw("ganancias_tabla_deducciones")))
        cmd.Parameters.AddWithValue("@SICOSS_FORMA_PAGO", legajo_drw("SICOSS_FORMA_PAGO"))

        If fecha_pago <> Nothing Then
            cmd.Parameters.AddWithValue("@FECHA_PAGO", fecha_pago)
        Else
            cmd.Parameters.AddWithValue("@FECHA_PAGO", DBNull.Value)
        End If

        ' MAIL starts as an empty string and FECHA_MAIL as NULL; UPDATE_MAIL later sets both
        ' together.
        cmd.Parameters.AddWithValue("@MAIL", String.Empty)
        cmd.Parameters.AddWithValue("@FECHA_MAIL", DBNull.Value)
        cmd.Parameters.AddWithValue("@USUARIO", Module1.USUARIO)
        ' F_ALTA is the local clock of the machine running this code, not the server's time.
        cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)

        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Runs a two-statement batch with the four shared parameters. It returns a DataSet whose first
    ''' table holds the employee row joined to its category, convenio, situation, area and
    ''' partition, plus CANTIDAD_PLANILLA (receipts of the employee's area in this liquidation) and
    ''' NUMERO_PLANILLA (one of those receipts' planilla). The second table holds the liquidation's
    ''' FECHA_PAGO.
    ''' </summary>
    Private Shared Function CargarDatosLegajo(ByVal trs As SqlTransaction, ByVal legajo As Long, ByVal anio As Integer, ByVal mes As Integer, ByVal liquidacion As Integer) As DataSet
        Dim ds As New DataSet
        Dim dta As New DataTable

        Dim sql As String = "SELECT *, 
        (
            SELECT COUNT(*) AS CANTIDAD 
            FROM LIQUIDACIONES_RECIBOS 
            WHERE 
            ANIO = @ANIO AND 
            MES = @MES AND 
            LIQUIDACION = @LIQUIDACION AND 
            CODIGO_AREA = LEGAJOS.CODIGO_AREA
        ) AS CANTIDAD_PLANILLA, 
        CATEGORIAS.CODIGO_CONVENIO, 
        CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, 
        CATEGORIAS.BASICO, 
        CONVENIOS.CODIGO AS CODIGO_CONVENIO, 
        CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO, 
        SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, 
        AREAS.DESCRIPCION AS DESCRIPCION_AREA, 
        (
            SELECT TOP 1 NUMERO_PLANILLA 
            FROM LIQUIDACIONES_RECIBOS 
            WHERE 
            ANIO = @ANIO AND 
            MES = @MES AND 
            LIQUIDACION = @LIQUIDACION AND 
            CODIGO_AREA = LEGAJOS.CODIGO_AREA
        ) AS NUMERO_PLANILLA, 
        AREAS_PARTICIONES.DESCRIPCION AS DESCRIPCION_PARTICION 
        FROM 
        LEGAJOS INNER JOIN 
        CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA INNER JOIN 
        CONVENIOS ON CONVENIOS.CODIGO = CATEGORIAS.CODIGO_CONVENIO INNER JOIN 
        SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LEGAJOS.CODIGO_SITUACION INNER JOIN 
        AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA INNER JOIN 
        AREAS_PARTICIONES ON AREAS_PARTICIONES.CODIGO = AREAS.CODIGO AND AREAS_PARTICIONES.CODIGO_PARTICION = LEGAJOS.CODIGO_PARTICION 
        WHERE LEGAJO = @LEGAJO;


        SELECT FECHA_PAGO 
        FROM LIQUIDACIONES 
        WHERE 
        ANIO = @ANIO AND 
        MES = @MES AND 
        LIQUIDACION = @LIQUIDACION;"

        Dim dt As String()

        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)

            Using da As New SqlDataAdapter(cmd)
                ' Filling from a multi-statement batch creates one table per result set, in
                ' statement order.
                da.Fill(ds)
            End Using
        End Using

        ' Tables are renamed by position. The loop relies on the batch returning exactly two
        ' result sets, since dt holds only two names.
        dt = {"LEGAJOS", "LIQUIDACION"}
        For i As Integer = 0 To ds.Tables.Count - 1
            ds.Tables(i).TableName = dt(i)
        Next

        Return ds
    End Function

    ''' <summary>
    ''' Returns the planilla number stored on one employee's receipt. A same-named overload below
    ''' takes codigo_area As Short where this one takes legajo As Long. An Integer argument widens
    ''' to Long but not to Short, so it resolves to this overload.
    ''' </summary>
    Public Shared Function SELECT_LIQUIDACIONES_RECIBOS_NUMERO_PLANILLA(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long) As Integer
        'Retorna el numero de planilla
        Dim resultado As Integer

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()

            Using cmd As New SqlCommand("SELECT NUMERO_PLANILLA FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo, cnn)
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader()
                ' The result of Read is not checked, so with no matching receipt the field access
                ' throws. A NULL NUMERO_PLANILLA fails the conversion to Integer.
                dr.Read()

                resultado = dr("numero_planilla")
                dr.Close()
            End Using
        End Using

        Return resultado
    End Function

    ''' <summary>
    ''' Returns the area copied onto the receipt at insert time, which can differ from the
    ''' employee's current CODIGO_AREA in LEGAJOS.
    ''' </summary>
    Public Shared Function SELECT_LIQUIDACIONES_RECIBOS_CODIGO_AREA(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long) As Short
        'Retorna el codigo de area
        Dim resultado As Short

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()

            Using cmd As New SqlCommand("SELECT CODIGO_AREA FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo, cnn)
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader()
                dr.Read()

                ' As in the planilla lookup above, a missing receipt makes this field access
                ' throw, because Read's result is not checked.
                resultado = dr("codigo_area")
                dr.Close()
            End Using
        End Using

        Return resultado
    End Function

    ''' <summary>
    ''' Takes FUNCION from the month's receipt with the highest LIQUIDACION number. When there is no
    ''' receipt, ExecuteScalar returns Nothing and ToString throws; a NULL FUNCION returns an empty
    ''' string.
    ''' </summary>
    Public Shared Function SELECT_FUNCION_MES(ByVal anio As Short, ByVal mes As Short, ByVal legajo As Long) As String
        Dim resultado As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()

            Using cmd As New SqlCommand("SELECT TOP 1 FUNCION FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO ORDER BY LIQUIDACION DESC", cnn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)

                resultado = cmd.ExecuteScalar.ToString()
            End Using
        End Using

        Return resultado
    End Function

    ''' <summary>
    ''' Uses the same rule of taking the month's highest LIQUIDACION. A NULL category returns
    ''' Integer.MinValue.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_CATEGORIA_MES(ByVal anio As Short, ByVal mes As Short, ByVal legajo As Long) As Integer
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT TOP 1 CODIGO_CATEGORIA FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO ORDER BY LIQUIDACION DESC", cnn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)

                Dim RESULTADO As Object = cmd.ExecuteScalar

                ' When there is no receipt at all, ExecuteScalar returns Nothing, which is not
                ' DBNull.Value. CInt(Nothing) then yields 0, not Integer.MinValue.
                If RESULTADO IsNot DBNull.Value Then
                    Return CInt(RESULTADO)
                Else
                    Return Integer.MinValue
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Removes one receipt and its rows in LIQUIDACIONES_RECIBOS_CONCEPTOS, _FAMILIARES and
    ''' _GANANCIAS within trs. If the caller rolls back, all four deletes are undone together.
    ''' </summary>
    Public Shared Sub DELETE_LIQUIDACIONES_RECIBOS(ByVal trs As SqlTransaction, ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long)
        Dim codigo_particion As Short, codigo_area As Short
        Dim cant As Long
        Dim dr As SqlDataReader

        Using cmd As New SqlCommand("SELECT CODIGO_PARTICION, CODIGO_AREA FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo, trs.Connection, trs)
            dr = cmd.ExecuteReader
            ' Area and partition must be read before the receipt row is deleted. If no receipt
            ' matches, Read's result is unchecked and the field access throws, so nothing is
            ' deleted.
            dr.Read()
            codigo_particion = Short.Parse(dr("codigo_particion").ToString)
            codigo_area = dr("codigo_area")
            dr.Close()
        End Using

        ' This count runs before the deletes, so it includes the receipt being removed.
        Using cmd As New SqlCommand("SELECT COUNT (*) FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO_PARTICION = " & codigo_particion & " AND CODIGO_AREA = " & codigo_area, trs.Connection, trs)
            cant = cmd.ExecuteScalar
        End Using

        Using cmd As New SqlCommand("DELETE FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' The child tables are cleared after the parent row. A child table with no rows for this
        ' receipt just affects zero rows.
        Using cmd As New SqlCommand("DELETE FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlCommand("DELETE FROM LIQUIDACIONES_RECIBOS_FAMILIARES WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlCommand("DELETE FROM LIQUIDACIONES_RECIBOS_GANANCIAS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' COUNT(*) always yields exactly one row, so the result is True when at least one receipt
    ''' exists for this key.
    ''' </summary>
    Public Shared Function EXISTE(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT TOP 1 COUNT(*) FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO", cnn)
                cmd.Parameters.AddWithValue("ANIO", anio)
                cmd.Parameters.AddWithValue("MES", mes)
                cmd.Parameters.AddWithValue("LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("LEGAJO", legajo)

                Return CLng(cmd.ExecuteScalar) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' With no matching receipt, ExecuteScalar returns Nothing, which converts to 0. A NULL NETO
    ''' fails the conversion to Decimal.
    ''' </summary>
    Public Shared Function SELECT_NETO(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long) As Decimal
        'retorna el neto
        Dim resultado As Decimal

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()

            Using cmd As New SqlCommand("SELECT NETO FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION =  " & liquidacion & " AND LEGAJO = " & legajo, cnn)
                resultado = cmd.ExecuteScalar
            End Using
        End Using

        Return resultado
    End Function

    Public Shared Function SELECT_NETO_MENSUAL(ByVal anio As Short, ByVal mes As Short, ByVal legajo As Long) As Decimal
        'retorna el neto
        Dim resultado As Decimal

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()

            ' Adds NETO over every liquidacion of the month. With no receipts, SUM yields
            ' NULL, which ISNULL turns into 0.
            Using cmd As New SqlCommand("SELECT ISNULL(SUM(NETO), 0) FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LEGAJO = " & legajo, cnn)
                resultado = cmd.ExecuteScalar
            End Using
        End Using

        Return resultado
    End Function

    ''' <summary>
    ''' Adds one family-member row to the receipt within trs. Each call inserts a new row and
    ''' nothing checks for an existing one.
    ''' </summary>
    Public Shared Sub INSERT_LIQUIDACIONES_RECIBOS_FAMILIARES(ByVal trs As SqlTransaction, ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long, ByVal nombre As String, ByVal apellido_casado As String, ByVal tipo_documento As String, ByVal numero_documento As Long, ByVal nacimiento As Date, ByVal sexo As String, ByVal nacionalidad As String, ByVal parentesco As String, ByVal estudio As String, ByVal anio_lectivo As String, ByVal tipo_constancia_escolar As Short, ByVal salud As String, ByVal alta As Date, ByVal adherente_os As Boolean, ByVal adherente_sf As Boolean)
        'agrega el familiar al recibo

        Using cmd As New SqlCommand("INSERT INTO LIQUIDACIONES_RECIBOS_FAMILIARES (ANIO, MES, LIQUIDACION, LEGAJO, NOMBRE, APELLIDO_CASADO, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, NACIMIENTO, SEXO, NACIONALIDAD, PARENTESCO, ESTUDIO, ANIO_LECTIVO, TIPO_CONSTANCIA_ESCOLAR, SALUD, ALTA, ADHERENTE_OS, ADHERENTE_SF) VALUES (@ANIO, @MES, @LIQUIDACION, @LEGAJO, @NOMBRE, @APELLIDO_CASADO, @TIPO_DOCUMENTO, @NUMERO_DOCUMENTO, @NACIMIENTO, @SEXO, @NACIONALIDAD, @PARENTESCO, @ESTUDIO, @ANIO_LECTIVO, @TIPO_CONSTANCIA_ESCOLAR, @SALUD, @ALTA, @ADHERENTE_OS, @ADHERENTE_SF)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@APELLIDO_CASADO", apellido_casado)
            cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)

            ' A default nacimiento is stored as NULL. alta has no such mapping and is sent as
            ' given.
            If nacimiento <> Nothing Then
                cmd.Parameters.AddWithValue("@NACIMIENTO", nacimiento)
            Else
                cmd.Parameters.AddWithValue("@NACIMIENTO", DBNull.Value)
            End If

            cmd.Parameters.AddWithValue("@SEXO", sexo)
            cmd.Parameters.AddWithValue("@NACIONALIDAD", nacionalidad)
            cmd.Parameters.AddWithValue("@PARENTESCO", parentesco)
            cmd.Parameters.AddWithValue("@ESTUDIO", estudio)
            cmd.Parameters.AddWithValue("@ANIO_LECTIVO", anio_lectivo)
            cmd.Parameters.AddWithValue("@TIPO_CONSTANCIA_ESCOLAR", tipo_constancia_escolar)
            cmd.Parameters.AddWithValue("@SALUD", salud)
            cmd.Parameters.AddWithValue("@ALTA", alta)
            cmd.Parameters.AddWithValue("@ADHERENTE_OS", adherente_os)
            cmd.Parameters.AddWithValue("@ADHERENTE_SF", adherente_sf)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' True when at least one receipt of the area exists in this liquidation, whatever its
    ''' partition.
    ''' </summary>
    Public Shared Function EXISTE_LIQUIDACIONES_AREA(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal codigo_area As Short) As Boolean
        Dim resultado As Long

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO_AREA = " & codigo_area, cnn)
                resultado = cmd.ExecuteScalar()

                If resultado > 0 Then Return True

                Return False
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the planilla of one receipt of the area, picked by TOP 1 with no ORDER BY. INSERT
    ''' gives new receipts of an area the number already found there, but
    ''' UPDATE_LIQUIDACIONES_RECIBOS_NUMERO_PLANILLA can change single rows. The same unchecked Read
    ''' applies, so an area with no receipts throws.
    ''' </summary>
    Public Shared Function SELECT_LIQUIDACIONES_RECIBOS_NUMERO_PLANILLA(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal codigo_area As Short) As Integer
        'Retorna el numero de planilla
        Dim resultado As Integer

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()

            Using cmd As New SqlCommand("SELECT TOP 1 NUMERO_PLANILLA FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO_AREA = " & codigo_area, cnn)
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader()
                dr.Read()

                resultado = dr("numero_planilla")
                dr.Close()
            End Using
        End Using

        Return resultado
    End Function

    ''' <summary>
    ''' DateSerial with day 0 gives the last day of mes_actual; for mes_actual 12, month 13 rolls
    ''' over to the next year. DateDiff "m" counts month boundaries crossed. Worked example: 30
    ''' months, reduced to 29 by the day check, gives 29 / 12 = 2.4167; adding 1.5 accumulated gives
    ''' 3.9167, and Int returns 3.
    ''' </summary>
    Public Shared Function CalculaAntiguedad(anio_actual As Short, mes_actual As Short, ByVal ingreso As Date, ByVal antiguedad_acumulada As Double) As Double
        Dim fecha_mes_inicio As Date
        Dim antiguedad As Double

        fecha_mes_inicio = DateSerial(anio_actual, mes_actual + 1, 0)
        antiguedad = DateDiff("m", ingreso, fecha_mes_inicio)

        ' The month-end day can only be lower than ingreso's day when the month is shorter, e.g.
        ' ingreso on the 31st and a period ending on the 30th. In that case the last month is not
        ' complete. Both values are two-digit strings, so comparing them as strings orders them
        ' the same as numbers.
        If Format(fecha_mes_inicio, "dd") < Format(ingreso, "dd") Then antiguedad = antiguedad - 1

        Return Int(antiguedad / 12 + antiguedad_acumulada)
    End Function

    ''' <summary>
    ''' The maximum spans the whole year across months and liquidaciones, and ISNULL makes an empty
    ''' year give 0. Reading inside trs makes planillas added earlier in the transaction count.
    ''' </summary>
    Public Shared Function SELECT_MAX_NUMERO_PLANILLA(trs As SqlTransaction, ByVal anio_periodo As Short) As Integer
        Using cmd As New SqlCommand("SELECT ISNULL(MAX(NUMERO_PLANILLA), 0) FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio_periodo, trs.Connection, trs)
            Return cmd.ExecuteScalar
        End Using
    End Function

    ''' <summary>
    ''' The maximum spans every liquidación of the month, and ISNULL makes an empty month give 0.
    ''' </summary>
    Public Shared Function SELECT_MAX_NUMERO_RECIBO(trs As SqlTransaction, ByVal anio As Short, ByVal mes As Short) As Long
        Using cmd As New SqlCommand("SELECT ISNULL(MAX(NUMERO_RECIBO), 0) FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)

            Return cmd.ExecuteScalar
        End Using
    End Function

    Public Shared Function EXISE_LIQUIDACIONES_CR_MACRO2(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long) As Boolean
        'retorna si en la macro2 fue transferido
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            ' Counts LIQUIDACIONES_CR_MACRO2 rows for the employee whose MACRO1 row (matched on
            ' ANIO, MES, LIQUIDACION and NUMERO) has TIPO_PAGO equal to
            ' SICOSS_FORMAS_PAGO.PLANILLA_NORMAL. That enum value is written into the text as its
            ' Byte value.
            Dim sql As String = "SELECT COUNT(*) FROM LIQUIDACIONES_CR_MACRO2 INNER JOIN LIQUIDACIONES_CR_MACRO1 ON LIQUIDACIONES_CR_MACRO1.ANIO = LIQUIDACIONES_CR_MACRO2.ANIO AND LIQUIDACIONES_CR_MACRO1.MES = LIQUIDACIONES_CR_MACRO2.MES AND LIQUIDACIONES_CR_MACRO1.LIQUIDACION = LIQUIDACIONES_CR_MACRO2.LIQUIDACION AND LIQUIDACIONES_CR_MACRO1.NUMERO = LIQUIDACIONES_CR_MACRO2.NUMERO WHERE LIQUIDACIONES_CR_MACRO2.ANIO = " & anio & " AND LIQUIDACIONES_CR_MACRO2.MES = " & mes & " AND LIQUIDACIONES_CR_MACRO2.LIQUIDACION = " & liquidacion & " AND LIQUIDACIONES_CR_MACRO2.LEGAJO = " & legajo & " AND LIQUIDACIONES_CR_MACRO1.TIPO_PAGO = " & CByte(Enumeraciones.SICOSS_FORMAS_PAGO.PLANILLA_NORMAL)
            Using cmd As SqlCommand = New SqlCommand(sql, cnn)
                Return CLng(cmd.ExecuteScalar) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the DESCRIPCION of a concept code as found on any receipt of the liquidation, picked
    ''' by TOP 1 without ORDER BY, or an empty string when the code does not appear.
    ''' </summary>
    Public Shared Function SELECT_LIQUIDACIONES_RECIBOS_CONCEPTOS_DESCRIPCION_LIQUIDACION(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal codigo As Long) As String

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()

            Using cmd As New SqlCommand("SELECT TOP 1 DESCRIPCION FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = " & anio & " AND MES =  " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo, cnn)
                Dim dr As SqlDataReader = cmd.ExecuteReader

                If dr.Read Then
                    Return dr(0).ToString
                Else
                    Return ""
                End If
            End Using
        End Using
    End Function

    Public Shared Function SELECT_LIQUIDACIONES_RECIBOS_CONCEPTOS_DESCRIPCION_PERIODO(ByVal desde As String, ByVal hasta As String, ByVal codigo As Long) As String

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()

            ' Only the ANIO column is compared, against the values GetAnioPeriodo returns for
            ' desde and hasta; MES is not filtered. The bounds are inclusive at both ends.
            Using cmd As New SqlCommand("SELECT TOP 1 DESCRIPCION FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO >= " & GetAnioPeriodo(desde) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO <= " & GetAnioPeriodo(hasta) & " AND CODIGO = " & codigo, cnn)
                Dim dr As SqlDataReader = cmd.ExecuteReader

                If dr.Read Then
                    Return dr(0).ToString
                Else
                    Return ""
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Changes the planilla of a single receipt only; other receipts of the same area keep their
    ''' number. This changes what the TOP 1 area lookups may return.
    ''' </summary>
    Public Shared Sub UPDATE_LIQUIDACIONES_RECIBOS_NUMERO_PLANILLA(ByVal trs As SqlTransaction, ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long, ByVal numero_planilla As Integer)
        'actualiza el numero de planilla a un recibo

        Using cmd As New SqlCommand("UPDATE LIQUIDACIONES_RECIBOS SET NUMERO_PLANILLA = @NUMERO_PLANILLA WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@NUMERO_PLANILLA", numero_planilla)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Sub UPDATE_LIQUIDACIONES_RECIBOS_FECHA(ByVal trs As SqlTransaction, ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long, ByVal fecha As Date)
        'actualiza la fecha de un recibo
        Using cmd As New SqlCommand("UPDATE LIQUIDACIONES_RECIBOS SET FECHA = @FECHA WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo, trs.Connection, trs)
            ' fecha is sent as given; unlike INSERT, a default Date is not turned into NULL.
            cmd.Parameters.AddWithValue("@FECHA", fecha)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Adds the IMPORTE totals from LIQUIDACIONES_PAGOS2 and LIQUIDACIONES_CR_MACRO2 for one
    ''' receipt, each read on its own connection. SUM over no rows gives NULL, which becomes 0, so
    ''' 1000 in PAGOS2 and no MACRO2 rows return 1000. Unlike EXISE_LIQUIDACIONES_CR_MACRO2, the
    ''' MACRO2 sum is not filtered by TIPO_PAGO.
    ''' </summary>
    Public Shared Function SELECT_PAGOS(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long) As Decimal
        Dim importe_planilla_normal As Decimal
        Dim importe_macro As Decimal

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT SUM(IMPORTE) FROM LIQUIDACIONES_PAGOS2 WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo, cnn)
                Dim dr As SqlDataReader

                dr = cmd.ExecuteReader
                dr.Read()

                If Not IsDBNull(dr(0)) Then
                    importe_planilla_normal = dr(0)
                Else
                    importe_planilla_normal = 0
                End If

                dr.Close()
            End Using
        End Using

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT SUM(IMPORTE) FROM LIQUIDACIONES_CR_MACRO2 WHERE ANIO = " & anio & "  AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo, cnn)
                Dim dr As SqlDataReader

                dr = cmd.ExecuteReader
                dr.Read()

                If Not IsDBNull(dr(0)) Then
                    importe_macro = dr(0)
                Else
                    importe_macro = 0
                End If

                dr.Close()
            End Using
        End Using

        Return importe_planilla_normal + importe_macro
    End Function

    ''' <summary>
    ''' Works the same way as SELECT_PAGOS but without a LIQUIDACION filter, so payments from every
    ''' liquidación of the month are added.
    ''' </summary>
    Public Shared Function SELECT_PAGOS_MENSUAL(ByVal anio As Short, ByVal mes As Short, ByVal legajo As Long) As Decimal
        Dim importe_planilla_normal As Decimal
        Dim importe_macro As Decimal

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT SUM(IMPORTE) FROM LIQUIDACIONES_PAGOS2 WHERE ANIO = " & anio & " AND MES = " & mes & " AND LEGAJO = " & legajo, cnn)
                Dim dr As SqlDataReader

                dr = cmd.ExecuteReader
                dr.Read()

                If Not IsDBNull(dr(0)) Then
                    importe_planilla_normal = dr(0)
                Else
                    importe_planilla_normal = 0
                End If

                dr.Close()
            End Using
        End Using

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT SUM(IMPORTE) FROM LIQUIDACIONES_CR_MACRO2 WHERE ANIO = " & anio & "  AND MES = " & mes & " AND LEGAJO = " & legajo, cnn)
                Dim dr As SqlDataReader

                dr = cmd.ExecuteReader
                dr.Read()

                If Not IsDBNull(dr(0)) Then
                    importe_macro = dr(0)
                Else
                    importe_macro = 0
                End If

                dr.Close()
            End Using
        End Using

        Return importe_planilla_normal + importe_macro
    End Function

    ''' <summary>
    ''' Sets MAIL and FECHA_MAIL together on one receipt within trs; a key with no receipt updates
    ''' zero rows without error.
    ''' </summary>
    Public Shared Sub UPDATE_MAIL(ByVal trs As SqlTransaction, ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long, ByVal mail As String, ByVal fecha_mail As Date)
        Using cmd As New SqlCommand("
      UPDATE LIQUIDACIONES_RECIBOS 
      SET 
      MAIL = @MAIL,
      FECHA_MAIL = @FECHA_MAIL 
      WHERE 
      ANIO = @ANIO AND 
      MES = @MES AND 
      LIQUIDACION = @LIQUIDACION AND 
      LEGAJO = @LEGAJO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@MAIL", mail)
            cmd.Parameters.AddWithValue("@FECHA_MAIL", fecha_mail)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function EXISTE_MENSUAL(ByVal anio As Short, ByVal mes As Short, ByVal legajo As Long) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            ' Counts receipts of the employee in any liquidación of the month, where EXISTE checks
            ' a single liquidación.
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cnn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)

                Return CInt(cmd.ExecuteScalar) > 0
            End Using
        End Using
    End Function

End Class
