' Reads and writes employee records in the LEGAJOS table of a SQL Server database, along with the
' per-employee rows kept in related tables for loans, leave periods, holiday days and worked
' hours, and sums payroll receipts into monthly gross and net figures. Every member is Shared. The
' single-value readers and the related-table helpers each open and close their own connection from
' CADENA_CONEXION_SQLSERVER. INSERT, UPDATE, DELETE, the ACTIVO switches, the category update and
' UPDATE_HASTA instead run on the caller's SqlTransaction, so the caller decides when to commit or
' roll back. Writers store a Date equal to Nothing, a zero SICOSS_FORMA_PAGO and a Long.MinValue
' payer as NULL, and several readers turn NULL back into Nothing, zero or an empty string. Write
' methods stamp the module-level USUARIO together with F_ALTA or F_MODI.
Imports System.Data.SqlClient
Imports Melrilia_Tipos_SM
Imports Melrilia_Tipos_SM.mTipos

''' <summary>
''' The class has no fields or instance members, so calls never share in-memory state. They depend
''' on each other only through the rows one call writes and a later call reads, for example the NULL
''' conventions that INSERT/UPDATE and the SELECT_ readers keep.
''' </summary>
Public Class oLEGAJOS

  ''' <summary>
  ''' Base query for listing employee records with readable descriptions next to their codes. Every
  ''' join is a LEFT JOIN, so a legajo whose area, partition, list, situation or category code has
  ''' no matching row still appears, with NULL in that description column. The partition lookup
  ''' needs both CODIGO_AREA and CODIGO_PARTICION to match. CONVENIOS is reached through
  ''' CATEGORIAS.CODIGO_CONVENIO, so the convenio shown is the one attached to the employee's
  ''' category; a legajo with no matching category gets a NULL convenio. As written there is no
  ''' WHERE or ORDER BY clause.
  ''' </summary>
  Public Const SQL As String = "SELECT LEGAJOS.*, CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION_REVISTA, AREAS.DESCRIPCION AS DESCRIPCION_AREA, AREAS_PARTICIONES.DESCRIPCION AS DESCRIPCION_PARTICION, LISTAS_CR.DESCRIPCION AS DESCRIPCION_LISTA_ACREDITACION, CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO FROM LEGAJOS LEFT JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA LEFT JOIN AREAS_PARTICIONES ON AREAS_PARTICIONES.CODIGO = LEGAJOS.CODIGO_AREA AND AREAS_PARTICIONES.CODIGO_PARTICION = LEGAJOS.CODIGO_PARTICION LEFT JOIN LISTAS_CR ON LISTAS_CR.CODIGO = LEGAJOS.CODIGO_LISTA_CR LEFT JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LEGAJOS.CODIGO_SITUACION LEFT JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA LEFT JOIN CONVENIOS ON CONVENIOS.CODIGO = CATEGORIAS.CODIGO_CONVENIO"


    ''' <summary>
    ''' Overwrites every editable column of one existing legajo inside the caller's transaction; the
    ''' row is chosen by the legajo argument. Each column is sent from the matching argument, so
    ''' callers must pass the full current record, not only the fields that changed. Any argument
    ''' left at its default overwrites the stored value with that default, or with NULL where one of
    ''' the Nothing checks below applies.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlTransaction, legajo As Long, nombre As String, tipo_documento As String, numero_documento As Long, nacimiento As Date, sexo As String, nacionalidad As String, estado_civil As String, titulo As String, domicilio As String, localidad As String, cp As String, provincia As String, cuil As String, tipo_cuil As String, ingreso As Date, egreso As Date, condicion As Byte, antiguedad_acumulada As Decimal, codigo_situacion As Byte, fecha_situacion As Date, resolucion_situacion As String, codigo_categoria As Integer, fecha_categoria As Date, resolucion_categoria As String, funcion As String, codigo_area As Short, codigo_particion As Short, corte_control As String, codigo_lista_cr As Short, dejos_numero_lugar_pago As Integer, dejos_codigo_funcion As Integer, dejos_regjub As Integer, cr_sucursal As String, cr_cuenta As String, cr_cbu As String, sicoss_codigo_situacion As Short, sicoss_codigo_condicion As Short, sicoss_codigo_siniestrado As Short, sicoss_codigo_actividad As Short, sicoss_codigo_contratacion As Short, sicoss_localidad As String, sicoss_codigo_os As String, sijp_trabajador_convencionado As Integer, sicoss_corresponde_reduccion As Boolean, sicoss_scvo As Boolean, sicoss_porc_td As Decimal, sicoss_porc_aporte_adicional_ss As Decimal, sicoss_omitir_931 As Boolean, sicoss_omitir_931_observaciones As String, sicoss_forma_pago As Byte, ganancias_tabla_deducciones As Short, adherentes_os As Short, adherentes_sf As Short, comentarios As String, vigencia As String, comentarios_vigencia As String, leyenda_recibos As String, email As String)
        ' The SET list leaves out LEGAJO, ACTIVO, TIPO_BAJA, COMENTARIOS_BAJA, MES_BAJA_DDJJ,
        ' F_ALTA and HASTA. Those columns are written only by INSERT, the UPDATE_SET_ACTIVO_
        ' methods and UPDATE_HASTA, so an ordinary edit cannot reactivate, deactivate or re-date
        ' the record's creation.
        Dim cmd As New SqlCommand("UPDATE LEGAJOS SET " &
                              "NOMBRE = @NOMBRE, " &
                              "TIPO_DOCUMENTO = @TIPO_DOCUMENTO, " &
                              "NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO, " &
                              "NACIMIENTO = @NACIMIENTO, " &
                              "SEXO = @SEXO, " &
                              "NACIONALIDAD = @NACIONALIDAD, " &
                              "ESTADO_CIVIL = @ESTADO_CIVIL, " &
                              "TITULO = @TITULO, " &
                              "DOMICILIO = @DOMICILIO, " &
                              "LOCALIDAD = @LOCALIDAD, " &
                              "CP = @CP, " &
                              "PROVINCIA = @PROVINCIA, " &
                              "CUIL = @CUIL, " &
                              "TIPO_CUIL = @TIPO_CUIL, " &
                              "INGRESO = @INGRESO, " &
                              "EGRESO = @EGRESO, " &
                              "CONDICION = @CONDICION, " &
                              "ANTIGUEDAD_ACUMULADA = @ANTIGUEDAD_ACUMULADA, " &
                              "CODIGO_SITUACION = @CODIGO_SITUACION, " &
                              "FECHA_SITUACION = @FECHA_SITUACION, " &
                              "RESOLUCION_SITUACION = @RESOLUCION_SITUACION, " &
                              "CODIGO_CATEGORIA = @CODIGO_CATEGORIA, " &
                              "FECHA_CATEGORIA = @FECHA_CATEGORIA, " &
                              "RESOLUCION_CATEGORIA = @RESOLUCION_CATEGORIA, " &
                              "FUNCION = @FUNCION, " &
                              "CODIGO_AREA = @CODIGO_AREA, " &
                              "CODIGO_PARTICION = @CODIGO_PARTICION, " &
                              "CORTE_CONTROL = @CORTE_CONTROL, " &
                              "CODIGO_LISTA_CR = @CODIGO_LISTA_CR, " &
                              "DEJOS_NUMERO_LUGAR_PAGO = @DEJOS_NUMERO_LUGAR_PAGO, " &
                              "DEJOS_CODIGO_FUNCION = @DEJOS_CODIGO_FUNCION, " &
                              "DEJOS_REGJUB = @DEJOS_REGJUB, " &
                              "CR_SUCURSAL = @CR_SUCURSAL, " &
                              "CR_CUENTA = @CR_CUENTA, " &
                              "CR_CBU = @CR_CBU, " &
                              "SICOSS_CODIGO_SITUACION = @SICOSS_CODIGO_SITUACION, " &
                              "SICOSS_CODIGO_CONDICION = @SICOSS_CODIGO_CONDICION, " &
                              "SICOSS_CODIGO_SINIESTRADO = @SICOSS_CODIGO_SINIESTRADO, " &
                              "SICOSS_CODIGO_ACTIVIDAD = @SICOSS_CODIGO_ACTIVIDAD, " &
                              "SICOSS_CODIGO_CONTRATACION = @SICOSS_CODIGO_CONTRATACION, " &
                              "SICOSS_LOCALIDAD = @SICOSS_LOCALIDAD, " &
                              "SICOSS_CODIGO_OS = @SICOSS_CODIGO_OS, " &
                              "SICOSS_TRABAJADOR_CONVENCIONADO = @SICOSS_TRABAJADOR_CONVENCIONADO, " &
                              "SICOSS_CORRESPONDE_REDUCCION = @SICOSS_CORRESPONDE_REDUCCION, " &
                              "SICOSS_SCVO = @SICOSS_SCVO, " &
                              "SICOSS_PORC_TD = @SICOSS_PORC_TD, " &
                              "SICOSS_PORC_APORTE_ADICIONAL_SS = @SICOSS_PORC_APORTE_ADICIONAL_SS, " &
                              "SICOSS_OMITIR_931 = @SICOSS_OMITIR_931, " &
                              "SICOSS_OMITIR_931_OBSERVACIONES = @SICOSS_OMITIR_931_OBSERVACIONES, " &
                              "SICOSS_FORMA_PAGO = @SICOSS_FORMA_PAGO, " &
                              "GANANCIAS_TABLA_DEDUCCIONES = @GANANCIAS_TABLA_DEDUCCIONES, " &
                              "ADHERENTES_OS = @ADHERENTES_OS, " &
                              "ADHERENTES_SF = @ADHERENTES_SF, " &
                              "COMENTARIOS = @COMENTARIOS, " &
                              "VIGENCIA = @VIGENCIA, " &
                              "COMENTARIOS_VIGENCIA = @COMENTARIOS_VIGENCIA, " &
                              "LEYENDA_RECIBO = @LEYENDA_RECIBO, " &
                              "EMAIL = @EMAIL, " &
                              "F_MODI = @F_MODI, " &
                              "USUARIO = @USUARIO " &
                              "WHERE LEGAJO = " & legajo, trs.Connection)
        ' SqlClient requires a command that runs on a connection with a pending transaction to
        ' carry that same transaction. Without this assignment, ExecuteNonQuery throws
        ' InvalidOperationException instead of joining the caller's unit of work.
        cmd.Transaction = trs
        cmd.Parameters.AddWithValue("@nombre", nombre)
        cmd.Parameters.AddWithValue("@tipo_documento", tipo_documento)
        cmd.Parameters.AddWithValue("@numero_documento", numero_documento)
        ' A Date argument equal to Nothing is VB's default date, midnight of the first day of year
        ' one. It is treated as "no date" and stored as NULL. SELECT_EGRESO applies the reverse
        ' mapping, so an empty egreso makes the round trip as Nothing, then NULL, then Nothing.
        If nacimiento <> Nothing Then
            cmd.Parameters.AddWithValue("@nacimiento", nacimiento)
        Else
            cmd.Parameters.AddWithValue("@nacimiento", DBNull.Value)
        End If
        cmd.Parameters.AddWithValue("@sexo", sexo)
        cmd.Parameters.AddWithValue("@nacionalidad", nacionalidad)
        cmd.Parameters.AddWithValue("@estado_civil", estado_civil)
        cmd.Parameters.AddWithValue("@titulo", titulo)
        cmd.Parameters.AddWithValue("@domicilio", domicilio)
        cmd.Parameters.AddWithValue("@localidad", localidad)
        cmd.Parameters.AddWithValue("@cp", cp)
        cmd.Parameters.AddWithValue("@provincia", provincia)
        cmd.Parameters.AddWithValue("@cuil", cuil)
        cmd.Parameters.AddWithValue("@tipo_cuil", tipo_cuil)
        ' INGRESO gets no Nothing check here, unlike the other dates. A default date would
        ' therefore be sent as a real value rather than as NULL. The seniority calculations below
        ' read this column and compare against it.
        cmd.Parameters.AddWithValue("@ingreso", ingreso)
        ' EGRESO follows the same rule as nacimiento: leaving the argument at Nothing clears any
        ' stored egreso to NULL. Passing Nothing therefore actively erases an existing value; it
        ' does not leave it untouched.
        If egreso <> Nothing Then
            cmd.Parameters.AddWithValue("@egreso", egreso)
        Else
            cmd.Parameters.AddWithValue("@egreso", DBNull.Value)
        End If
        cmd.Parameters.AddWithValue("@condicion", condicion)
        cmd.Parameters.AddWithValue("@antiguedad_acumulada", antiguedad_acumulada)
        cmd.Parameters.AddWithValue("@codigo_situacion", codigo_situacion)
        If fecha_situacion <> Nothing Then
            cmd.Parameters.AddWithValue("@fecha_situacion", fecha_situacion)
        Else
            cmd.Parameters.AddWithValue("@fecha_situacion", DBNull.Value)
        End If
        cmd.Parameters.AddWithValue("@resolucion_situacion", resolucion_situacion)
        cmd.Parameters.AddWithValue("@codigo_categoria", codigo_categoria)
        If fecha_categoria <> Nothing Then
            cmd.Parameters.AddWithValue("@fecha_categoria", fecha_categoria)
        Else
            cmd.Parameters.AddWithValue("@fecha_categoria", DBNull.Value)
        End If
        cmd.Parameters.AddWithValue("@resolucion_categoria", resolucion_categoria)
        cmd.Parameters.AddWithValue("@FUNCION", funcion)
        cmd.Parameters.AddWithValue("@codigo_area", codigo_area)
        cmd.Parameters.AddWithValue("@codigo_particion", codigo_particion)
        cmd.Parameters.AddWithValue("@corte_control", corte_control)
        cmd.Parameters.AddWithValue("@codigo_lista_cr", codigo_lista_cr)
        cmd.Parameters.AddWithValue("@dejos_numero_lugar_pago", dejos_numero_lugar_pago)
        cmd.Parameters.AddWithValue("@dejos_codigo_funcion", dejos_codigo_funcion)
        cmd.Parameters.AddWithValue("@dejos_regjub", dejos_regjub)
        cmd.Parameters.AddWithValue("@cr_sucursal", cr_sucursal)
        cmd.Parameters.AddWithValue("@cr_cuenta", cr_cuenta)
        cmd.Parameters.AddWithValue("@cr_cbu", cr_cbu)
        cmd.Parameters.AddWithValue("@sicoss_codigo_situacion", sicoss_codigo_situacion)
        cmd.Parameters.AddWithValue("@sicoss_codigo_condicion", sicoss_codigo_condicion)
        cmd.Parameters.AddWithValue("@sicoss_codigo_siniestrado", sicoss_codigo_siniestrado)
        cmd.Parameters.AddWithValue("@sicoss_codigo_actividad", sicoss_codigo_actividad)
        cmd.Parameters.AddWithValue("@sicoss_codigo_contratacion", sicoss_codigo_contratacion)
        cmd.Parameters.AddWithValue("@sicoss_localidad", sicoss_localidad)
        cmd.Parameters.AddWithValue("@sicoss_codigo_os", sicoss_codigo_os)
        ' The sijp_trabajador_convencionado argument feeds the SICOSS_TRABAJADOR_CONVENCIONADO
        ' column. Only the argument name differs; INSERT uses the same pairing.
        cmd.Parameters.AddWithValue("@sicoss_trabajador_convencionado", sijp_trabajador_convencionado)
        cmd.Parameters.AddWithValue("@sicoss_corresponde_reduccion", sicoss_corresponde_reduccion)
        cmd.Parameters.AddWithValue("@sicoss_scvo", sicoss_scvo)
        cmd.Parameters.AddWithValue("@sicoss_porc_td", sicoss_porc_td)
        cmd.Parameters.AddWithValue("@sicoss_porc_aporte_adicional_ss", sicoss_porc_aporte_adicional_ss)
        cmd.Parameters.AddWithValue("@sicoss_omitir_931", sicoss_omitir_931)
        cmd.Parameters.AddWithValue("@sicoss_omitir_931_observaciones", sicoss_omitir_931_observaciones)
        ' For a Byte, Nothing means zero, so a forma de pago of 0 is stored as NULL while 1 or
        ' more is stored as given. SELECT_SICOSS_FORMA_PAGO reads NULL back as 0 through ISNULL.
        ' Callers therefore always see the value they wrote, but zero can never be stored as a
        ' literal number.
        If sicoss_forma_pago <> Nothing Then
            cmd.Parameters.AddWithValue("@SICOSS_FORMA_PAGO", sicoss_forma_pago)
        Else
            cmd.Parameters.AddWithValue("@SICOSS_FORMA_PAGO", DBNull.Value)
        End If
        cmd.Parameters.AddWithValue("@ganancias_tabla_deducciones", ganancias_tabla_deducciones)
        cmd.Parameters.AddWithValue("@adherentes_os", adherentes_os)
        cmd.Parameters.AddWithValue("@adherentes_sf", adherentes_sf)
        cmd.Parameters.AddWithValue("@comentarios", comentarios)
        cmd.Parameters.AddWithValue("@vigencia", vigencia)
        cmd.Parameters.AddWithValue("@comentarios_vigencia", comentarios_vigencia)
        ' The leyenda_recibos argument goes to the LEYENDA_RECIBO column.
        cmd.Parameters.AddWithValue("@LEYENDA_RECIBO", leyenda_recibos)
        cmd.Parameters.AddWithValue("@EMAIL", email)
        ' USUARIO here is the module-level value in scope, not an argument. Every record update is
        ' attributed to whoever is set there when the call runs.
        cmd.Parameters.AddWithValue("@usuario", USUARIO)
        ' F_MODI gets Date.Today, the date with no time part. UPDATE_UPDATE_CATEGORIA and the
        ' related-table updates stamp Date.Now instead, so F_MODI values on the same table can
        ' differ in precision.
        cmd.Parameters.AddWithValue("@f_modi", Date.Today)
        ' The affected-row count is discarded. An UPDATE whose legajo matches no row completes
        ' without error and changes nothing, so a caller that needs to know the record existed
        ' must check EXISTE first.
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Each call opens a fresh connection, runs one scalar query and closes it, outside any
    ''' transaction. It will not see uncommitted changes that a caller has made through a
    ''' SqlTransaction.
    ''' </summary>
    Public Shared Function SELECT_NOMBRE(Legajo As Long) As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Dim cmd As New SqlCommand("SELECT NOMBRE FROM LEGAJOS WHERE LEGAJO = " & Legajo, cn)
            cn.Open()
            ' ExecuteScalar returns the first column of the first row, or Nothing when no legajo
            ' matches. Assigned to the String return value, a missing legajo therefore yields
            ' Nothing rather than an empty string.
            SELECT_NOMBRE = cmd.ExecuteScalar
            cn.Close()
        End Using
    End Function
    ''' <summary>
    ''' Returns the stored CUIL text. When the legajo does not exist, ExecuteScalar gives Nothing
    ''' and so does this function.
    ''' </summary>
    Public Shared Function SELECT_CUIL(Legajo As Long) As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT CUIL FROM LEGAJOS WHERE LEGAJO = " & Legajo, cn)
                SELECT_CUIL = cmd.ExecuteScalar
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Used by CALCULA_ANTIGUEDAD and CALCULA_ANTIGUEDAD_M as their starting date, so each
    ''' seniority calculation costs one query. The value is converted straight to Date, so the
    ''' stored INGRESO is expected to be non-NULL for the legajo asked about.
    ''' </summary>
    Public Shared Function SELECT_INGRESO(Legajo As Long) As Date
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT INGRESO FROM LEGAJOS WHERE LEGAJO = " & Legajo, cn)
                SELECT_INGRESO = cmd.ExecuteScalar
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Unlike the scalar readers, this goes through a reader so it can test for NULL explicitly. A
    ''' legajo with no egreso returns Nothing, the same default date that UPDATE and INSERT turn
    ''' into NULL.
    ''' </summary>
    Public Shared Function SELECT_EGRESO(Legajo As Long) As Date
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT EGRESO FROM LEGAJOS WHERE LEGAJO = " & Legajo, cn)
                Dim rd As SqlDataReader = cmd.ExecuteReader
                ' The result of Read is not checked, so the legajo must exist. If no row comes
                ' back, the column access on the next line throws instead of returning Nothing.
                rd.Read()
                If Not IsDBNull(rd("egreso")) Then
                    SELECT_EGRESO = rd("egreso")
                Else
                    SELECT_EGRESO = Nothing
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns the situation code converted to Short. The column is stored from a Byte in UPDATE
    ''' and INSERT, so it always fits. A missing legajo gives Nothing from ExecuteScalar, which
    ''' converts to 0.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_SITUACION(Legajo As Long) As Short
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT CODIGO_SITUACION FROM LEGAJOS WHERE LEGAJO = " & Legajo, cn)
                SELECT_CODIGO_SITUACION = cmd.ExecuteScalar
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns the category code that UPDATE, INSERT and UPDATE_UPDATE_CATEGORIA maintain. A
    ''' missing legajo converts from Nothing to 0.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_CATEGORIA(Legajo As Long) As Integer
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT CODIGO_CATEGORIA FROM LEGAJOS WHERE LEGAJO = " & Legajo, cn)
                SELECT_CODIGO_CATEGORIA = cmd.ExecuteScalar
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Calling ToString on the scalar turns a NULL FUNCION (DBNull) into an empty string. A legajo
    ''' that does not exist makes ExecuteScalar return Nothing, so ToString throws; the legajo is
    ''' expected to exist.
    ''' </summary>
    Public Shared Function SELECT_FUNCION(Legajo As Long) As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT FUNCION FROM LEGAJOS WHERE LEGAJO = @LEGAJO", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", Legajo)
                SELECT_FUNCION = cmd.ExecuteScalar.ToString
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Reads the ACTIVO flag that INSERT sets to True and the UPDATE_SET_ACTIVO_ methods toggle.
    ''' The Read result is unchecked, so a nonexistent legajo makes the column access throw rather
    ''' than return False.
    ''' </summary>
    Public Shared Function SELECT_ACTIVO(legajo As Long) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT ACTIVO FROM LEGAJOS WHERE LEGAJO = " & legajo, cn)
                Dim rd As SqlDataReader = cmd.ExecuteReader
                rd.Read()
                SELECT_ACTIVO = rd("activo")
                rd.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Calling ToString on the field turns a NULL CR_SUCURSAL into an empty string, so callers
    ''' never receive Nothing for an existing legajo.
    ''' </summary>
    Public Shared Function SELECT_CR_SUCURSAL(legajo As Long) As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT CR_SUCURSAL FROM LEGAJOS WHERE LEGAJO = " & legajo, cn)
                Dim rd As SqlDataReader = cmd.ExecuteReader
                rd.Read()
                SELECT_CR_SUCURSAL = rd("cr_sucursal").ToString
                rd.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' The number is stored from a Long but returned as text through ToString. For example, a
    ''' stored 30111222 comes back as "30111222", with no separators or padding.
    ''' </summary>
    Public Shared Function SELECT_NUMERO_DOCUMENTO(legajo As Long) As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT NUMERO_DOCUMENTO FROM LEGAJOS WHERE LEGAJO = " & legajo, cn)
                Dim rd As SqlDataReader = cmd.ExecuteReader
                rd.Read()
                SELECT_NUMERO_DOCUMENTO = rd("numero_documento").ToString
                rd.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Finds the employee (LEGAJO column) who owns a loan number in LEGAJOS_PRESTAMOS_MACRO. Only
    ''' the first matching row is read; with no match the Long result is 0, which callers can use as
    ''' "not found".
    ''' </summary>
    Public Shared Function SELECT_PRESTAMOS_MACRO_LEGAJO_DEUDOR(ByVal numero_prestamo As String) As Long
        Using CON As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CON.Open()
            Using CMD As New SqlCommand("SELECT * FROM LEGAJOS_PRESTAMOS_MACRO WHERE NUMERO_PRESTAMO = @NUMERO_PRESTAMO", CON)
                ' If(numero_prestamo, "") replaces a Nothing argument with an empty string. The
                ' parameter always carries a value, and a missing number simply matches no loan
                ' instead of the command failing for lack of a parameter value.
                CMD.Parameters.AddWithValue("@NUMERO_PRESTAMO", If(numero_prestamo, ""))
                Dim RD As SqlDataReader = CMD.ExecuteReader
                If RD.Read Then
                    SELECT_PRESTAMOS_MACRO_LEGAJO_DEUDOR = RD("legajo")
                Else
                    ' Assigning Nothing to a Long gives 0, so "no such loan" reads as legajo 0.
                    SELECT_PRESTAMOS_MACRO_LEGAJO_DEUDOR = Nothing
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns the legajo stored as payer for a loan. Both "loan not found" and "loan has no payer"
    ''' come back as 0. A NULL payer is what INSERT_PRESTAMOS_MACRO and UPDATE_PRESTAMOS_MACRO store
    ''' when given Long.MinValue, so that sentinel does not survive the round trip.
    ''' </summary>
    Public Shared Function SELECT_PRESTAMOS_MACRO_LEGAJO_PAGADOR(ByVal prestamo As String) As Long
        Using CON As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CON.Open()
            Using CMD As New SqlCommand("SELECT * FROM LEGAJOS_PRESTAMOS_MACRO WHERE NUMERO_PRESTAMO = @NUMERO_PRESTAMO", CON)
                CMD.Parameters.AddWithValue("@NUMERO_PRESTAMO", If(prestamo, ""))
                Dim RD As SqlDataReader = CMD.ExecuteReader
                If RD.Read Then
                    ' The NULL test must come before the assignment, because a DBNull cannot be
                    ' converted to Long.
                    If IsDBNull(RD("legajo_pagador")) = False Then
                        SELECT_PRESTAMOS_MACRO_LEGAJO_PAGADOR = RD("legajo_pagador")
                    Else
                        SELECT_PRESTAMOS_MACRO_LEGAJO_PAGADOR = Nothing
                    End If
                Else
                    SELECT_PRESTAMOS_MACRO_LEGAJO_PAGADOR = Nothing
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Looks up the legajo that holds a document type and number pair. With no match, or a NULL
    ''' key, the result is 0. When several legajos share the pair, only the first row returned is
    ''' used.
    ''' </summary>
    Public Shared Function SELECT_NUMERO_LEGAJO(tipo_documento As String, numero_documento As Integer) As Long
        Using CON As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CON.Open()
            Using CMD As New SqlCommand("SELECT LEGAJO FROM LEGAJOS WHERE TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = " & numero_documento, CON)
                CMD.Parameters.AddWithValue("@TIPO_DOCUMENTO", If(tipo_documento, ""))
                Dim RD As SqlDataReader = CMD.ExecuteReader
                If RD.Read Then
                    If Not IsDBNull(RD("legajo")) Then
                        SELECT_NUMERO_LEGAJO = RD("legajo")
                    Else
                        SELECT_NUMERO_LEGAJO = Nothing
                    End If
                Else
                    SELECT_NUMERO_LEGAJO = Nothing
                End If
                RD.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' ExecuteScalar's result is evaluated as a Boolean. A missing legajo gives Nothing, which
    ''' converts to False, so an unknown employee is treated as not excluded.
    ''' </summary>
    Public Shared Function SELECT_SICOSS_OMITIR_931(Legajo As Long) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT SICOSS_OMITIR_931 FROM LEGAJOS WHERE LEGAJO = " & Legajo, cn)
                If cmd.ExecuteScalar Then
                    SELECT_SICOSS_OMITIR_931 = True
                Else
                    SELECT_SICOSS_OMITIR_931 = False
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' ToString on the scalar maps a NULL observation to an empty string. As with SELECT_FUNCION,
    ''' the legajo is expected to exist, because Nothing from a missing row cannot be turned into a
    ''' string this way.
    ''' </summary>
    Public Shared Function SELECT_SICOSS_OMITIR_931_OBSERVACIONES(Legajo As Long) As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT SICOSS_OMITIR_931_OBSERVACIONES FROM LEGAJOS WHERE LEGAJO = " & Legajo, cn)
                SELECT_SICOSS_OMITIR_931_OBSERVACIONES = cmd.ExecuteScalar.ToString
            End Using
        End Using
    End Function

    ''' <summary>
    ''' COUNT(*) always returns exactly one row, so ExecuteScalar never yields Nothing here. The
    ''' count is 0 or more, and anything above 0 means the legajo is present.
    ''' </summary>
    Public Shared Function EXISTE(Legajo As Long) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS WHERE LEGAJO = " & Legajo, cn)
                Dim res As Long = cmd.ExecuteScalar
                If res > 0 Then
                    EXISTE = True
                Else
                    EXISTE = False
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Checks whether any legajo already holds this document type and number pair. A Nothing type
    ''' is sent as an empty string and so counts only rows whose type is empty.
    ''' </summary>
    Public Shared Function EXISTE_NUMERO_DOCUMENTO(tipo_documento As String, numero_documento As Integer) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS WHERE TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = " & numero_documento, cn)
                cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", If(tipo_documento, ""))
                Dim res As Long = cmd.ExecuteScalar
                If res > 0 Then
                    EXISTE_NUMERO_DOCUMENTO = True
                Else
                    EXISTE_NUMERO_DOCUMENTO = False
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Counts legajos holding the given CR_CUENTA, so a caller can detect an account already
    ''' assigned before saving. SELECT_LEGAJO_CR_CUENTA returns which legajo holds it.
    ''' </summary>
    Public Shared Function EXISTE_CR_CUENTA(cr_cuenta As String) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS WHERE CR_CUENTA = @CR_CUENTA", cn)
                cmd.Parameters.AddWithValue("@CR_CUENTA", cr_cuenta)
                Dim res As Long = cmd.ExecuteScalar
                If res > 0 Then
                    EXISTE_CR_CUENTA = True
                Else
                    EXISTE_CR_CUENTA = False
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Same count as EXISTE_CR_CUENTA but on CR_CBU. Its companion SELECT_LEGAJO_CR_CBU returns the
    ''' owning legajo.
    ''' </summary>
    Public Shared Function EXISTE_CR_CBU(cr_cbu As String) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS WHERE CR_CBU = @CR_CBU", cn)
                cmd.Parameters.AddWithValue("@CR_CBU", cr_cbu)
                Dim res As Long = cmd.ExecuteScalar
                If res > 0 Then
                    EXISTE_CR_CBU = True
                Else
                    EXISTE_CR_CBU = False
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns the legajo whose CR_CBU equals the argument, or 0 when none matches or the key is
    ''' NULL. With duplicate CBUs, only the first row returned is used.
    ''' </summary>
    Public Shared Function SELECT_LEGAJO_CR_CBU(cr_cbu As String) As Long
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT LEGAJO FROM LEGAJOS WHERE CR_CBU = @CR_CBU", cn)
                cmd.Parameters.AddWithValue("@CR_CBU", cr_cbu)
                Dim RD As SqlDataReader = cmd.ExecuteReader
                If RD.Read Then
                    If Not RD("LEGAJO") Is DBNull.Value Then
                        SELECT_LEGAJO_CR_CBU = RD("LEGAJO")
                    Else
                        SELECT_LEGAJO_CR_CBU = Nothing
                    End If
                Else
                    SELECT_LEGAJO_CR_CBU = Nothing
                End If
                RD.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns the legajo whose CR_CUENTA matches, or 0 when none does. This pairs with
    ''' EXISTE_CR_CUENTA to tell a caller both that an account is taken and by whom.
    ''' </summary>
    Public Shared Function SELECT_LEGAJO_CR_CUENTA(cr_cuenta As String) As Long
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT LEGAJO FROM LEGAJOS WHERE CR_CUENTA = @CR_CUENTA", cn)
                cmd.Parameters.AddWithValue("@CR_CUENTA", cr_cuenta)
                Dim RD As SqlDataReader = cmd.ExecuteReader
                If RD.Read Then
                    If Not RD("LEGAJO") Is DBNull.Value Then
                        SELECT_LEGAJO_CR_CUENTA = RD("LEGAJO")
                    Else
                        SELECT_LEGAJO_CR_CUENTA = Nothing
                    End If
                Else
                    SELECT_LEGAJO_CR_CUENTA = Nothing
                End If
                RD.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Creates a new legajo row inside the caller's transaction, taking the key from the caller
    ''' rather than generating it. NUEVO_LEGAJO in this class computes MAX+1 as a candidate. Its
    ''' arguments and NULL handling mirror UPDATE; in addition it fixes the status columns that
    ''' UPDATE never touches.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, legajo As Long, nombre As String, tipo_documento As String, numero_documento As Long, nacimiento As Date, sexo As String, nacionalidad As String, estado_civil As String, titulo As String, domicilio As String, localidad As String, cp As String, provincia As String, cuil As String, tipo_cuil As String, ingreso As Date, egreso As Date, condicion As Byte, antiguedad_acumulada As Decimal, codigo_situacion As Byte, fecha_situacion As Date, resolucion_situacion As String, codigo_categoria As Integer, fecha_categoria As Date, resolucion_categoria As String, funcion As String, codigo_area As Short, codigo_particion As Short, corte_control As String, codigo_lista_cr As Short, dejos_numero_lugar_pago As Integer, dejos_codigo_funcion As Integer, dejos_regjub As Integer, cr_sucursal As String, cr_cuenta As String, cr_cbu As String, sicoss_codigo_situacion As Short, sicoss_codigo_condicion As Short, sicoss_codigo_siniestrado As Short, sicoss_codigo_actividad As Short, sicoss_codigo_contratacion As Short, sicoss_localidad As String, sicoss_codigo_os As String, sijp_trabajador_convencionado As Integer, sicoss_corresponde_reduccion As Boolean, sicoss_scvo As Boolean, sicoss_porc_td As Decimal, sicoss_porc_aporte_adicional_ss As Decimal, sicoss_omitir_931 As Boolean, sicoss_omitir_931_observaciones As String, sicoss_forma_pago As Byte, ganancias_tabla_deducciones As Short, adherentes_os As Short, adherentes_sf As Short, comentarios As String, vigencia As String, comentarios_vigencia As String, leyenda_recibos As String, email As String)
        Dim cmd As New SqlCommand("
      INSERT INTO LEGAJOS (
      LEGAJO, 
      NOMBRE, 
      TIPO_DOCUMENTO, 
      NUMERO_DOCUMENTO, 
      NACIMIENTO, 
      SEXO, 
      NACIONALIDAD, 
      ESTADO_CIVIL, 
      TITULO, 
      DOMICILIO, 
      LOCALIDAD, 
      CP, 
      PROVINCIA, 
      CUIL, 
      TIPO_CUIL, 
      INGRESO, 
      EGRESO, 
      CONDICION, 
      ANTIGUEDAD_ACUMULADA, 
      CODIGO_SITUACION, 
      FECHA_SITUACION, 
      RESOLUCION_SITUACION, 
      CODIGO_CATEGORIA, 
      FECHA_CATEGORIA, 
      RESOLUCION_CATEGORIA, 
      FUNCION, 
      CODIGO_AREA, 
      CODIGO_PARTICION, 
      CORTE_CONTROL, 
      CODIGO_LISTA_CR, 
      DEJOS_NUMERO_LUGAR_PAGO, 
      DEJOS_CODIGO_FUNCION, 
      DEJOS_REGJUB, 
      CR_SUCURSAL, 
      CR_CUENTA, 
      CR_CBU, 
      SICOSS_CODIGO_SITUACION, 
      SICOSS_CODIGO_CONDICION, 
      SICOSS_CODIGO_SINIESTRADO, 
      SICOSS_CODIGO_ACTIVIDAD, 
      SICOSS_CODIGO_CONTRATACION, 
      SICOSS_LOCALIDAD, 
      SICOSS_CODIGO_OS, 
      SICOSS_TRABAJADOR_CONVENCIONADO, 
      SICOSS_CORRESPONDE_REDUCCION, 
      SICOSS_SCVO, 
      SICOSS_PORC_TD, 
      SICOSS_PORC_APORTE_ADICIONAL_SS, 
      SICOSS_OMITIR_931, 
      SICOSS_OMITIR_931_OBSERVACIONES, 
      SICOSS_FORMA_PAGO, 
      GANANCIAS_TABLA_DEDUCCIONES, 
      ADHERENTES_OS, 
      ADHERENTES_SF, 
      COMENTARIOS, 
      VIGENCIA, 
      COMENTARIOS_VIGENCIA, 
      ACTIVO, 
      COMENTARIOS_BAJA, 
      LEYENDA_RECIBO, 
      EMAIL, 
      TIPO_BAJA, 
      F_ALTA, 
      USUARIO) VALUES (
      @LEGAJO, 
      @NOMBRE, 
      @TIPO_DOCUMENTO, 
      @NUMERO_DOCUMENTO, 
      @NACIMIENTO, 
      @SEXO, 
      @NACIONALIDAD, 
      @ESTADO_CIVIL, 
      @TITULO, 
      @DOMICILIO, 
      @LOCALIDAD, 
      @CP, 
      @PROVINCIA, 
      @CUIL, 
      @TIPO_CUIL, 
      @INGRESO, 
      @EGRESO, 
      @CONDICION, 
      @ANTIGUEDAD_ACUMULADA, 
      @CODIGO_SITUACION, 
      @FECHA_SITUACION, 
      @RESOLUCION_SITUACION, 
      @CODIGO_CATEGORIA, 
      @FECHA_CATEGORIA, 
      @RESOLUCION_CATEGORIA, 
      @FUNCION, 
      @CODIGO_AREA, 
      @CODIGO_PARTICION, 
      @CORTE_CONTROL, 
      @CODIGO_LISTA_CR, 
      @DEJOS_NUMERO_LUGAR_PAGO, 
      @DEJOS_CODIGO_FUNCION, 
      @DEJOS_REGJUB, 
      @CR_SUCURSAL, 
      @CR_CUENTA, 
      @CR_CBU, 
      @SICOSS_CODIGO_SITUACION, 
      @SICOSS_CODIGO_CONDICION, 
      @SICOSS_CODIGO_SINIESTRADO, 
      @SICOSS_CODIGO_ACTIVIDAD, 
      @SICOSS_CODIGO_CONTRATACION, 
      @SICOSS_LOCALIDAD, 
      @SICOSS_CODIGO_OS, 
      @SICOSS_TRABAJADOR_CONVENCIONADO, 
      @SICOSS_CORRESPONDE_REDUCCION, 
      @SICOSS_SCVO, 
      @SICOSS_PORC_TD, 
      @SICOSS_PORC_APORTE_ADICIONAL_SS, 
      @SICOSS_OMITIR_931, 
      @SICOSS_OMITIR_931_OBSERVACIONES, 
      @SICOSS_FORMA_PAGO, 
      @GANANCIAS_TABLA_DEDUCCIONES, 
      @ADHERENTES_OS, 
      @ADHERENTES_SF, 
      @COMENTARIOS, 
      @VIGENCIA, 
      @COMENTARIOS_VIGENCIA, 
      @ACTIVO, 
      @COMENTARIOS_BAJA, 
      @LEYENDA_RECIBO, 
      @EMAIL, 
      @TIPO_BAJA, 
      @F_ALTA, 
      @USUARIO)", trs.Connection)
        ' The command must carry the caller's transaction, for the same reason as in UPDATE, or
        ' execution fails because the connection has a pending transaction.
        cmd.Transaction = trs
        ' A legajo that already exists makes the insert fail if LEGAJO is a key; EXISTE can be
        ' checked beforehand.
        cmd.Parameters.AddWithValue("@legajo", legajo)
        cmd.Parameters.AddWithValue("@nombre", nombre)
        cmd.Parameters.AddWithValue("@tipo_documento", tipo_documento)
        cmd.Parameters.AddWithValue("@numero_documento", numero_documento)
        ' Nothing dates become NULL exactly as in UPDATE, so a record inserted without a birth
        ' date reads back with NULL there.
        If nacimiento <> Nothing Then
            cmd.Parameters.AddWithValue("@nacimiento", nacimiento)
        Else
            cmd.Parameters.AddWithValue("@nacimiento", DBNull.Value)
        End If
        cmd.Parameters.AddWithValue("@sexo", sexo)
        cmd.Parameters.AddWithValue("@nacionalidad", nacionalidad)
        cmd.Parameters.AddWithValue("@estado_civil", estado_civil)
        cmd.Parameters.AddWithValue("@titulo", titulo)
        cmd.Parameters.AddWithValue("@domicilio", domicilio)
        cmd.Parameters.AddWithValue("@localidad", localidad)
        cmd.Parameters.AddWithValue("@cp", cp)
        cmd.Parameters.AddWithValue("@provincia", provincia)
        cmd.Parameters.AddWithValue("@cuil", cuil)
        cmd.Parameters.AddWithValue("@tipo_cuil", tipo_cuil)
        cmd.Parameters.AddWithValue("@ingreso", ingreso)
        If egreso <> Nothing Then
            cmd.Parameters.AddWithValue("@egreso", egreso)
        Else
            cmd.Parameters.AddWithValue("@egreso", DBNull.Value)
        End If
        cmd.Parameters.AddWithValue("@condicion", condicion)
        cmd.Parameters.AddWithValue("@antiguedad_acumulada", antiguedad_acumulada)
        cmd.Parameters.AddWithValue("@codigo_situacion", codigo_situacion)
        If fecha_situacion <> Nothing Then
            cmd.Parameters.AddWithValue("@fecha_situacion", fecha_situacion)
        Else
            cmd.Parameters.AddWithValue("@fecha_situacion", DBNull.Value)
        End If
        cmd.Parameters.AddWithValue("@resolucion_situacion", resolucion_situacion)
        cmd.Parameters.AddWithValue("@codigo_categoria", codigo_categoria)
        If fecha_categoria <> Nothing Then
            cmd.Parameters.AddWithValue("@fecha_categoria", fecha_categoria)
        Else
            cmd.Parameters.AddWithValue("@fecha_categoria", DBNull.Value)
        End If
        cmd.Parameters.AddWithValue("@resolucion_categoria", resolucion_categoria)
        cmd.Parameters.AddWithValue("@FUNCION", funcion)
        cmd.Parameters.AddWithValue("@codigo_area", codigo_area)
        cmd.Parameters.AddWithValue("@codigo_particion", codigo_particion)
        cmd.Parameters.AddWithValue("@corte_control", corte_control)
        cmd.Parameters.AddWithValue("@codigo_lista_cr", codigo_lista_cr)
        cmd.Parameters.AddWithValue("@dejos_numero_lugar_pago", dejos_numero_lugar_pago)
        cmd.Parameters.AddWithValue("@dejos_codigo_funcion", dejos_codigo_funcion)
        cmd.Parameters.AddWithValue("@dejos_regjub", dejos_regjub)
        cmd.Parameters.AddWithValue("@cr_sucursal", cr_sucursal)
        cmd.Parameters.AddWithValue("@cr_cuenta", cr_cuenta)
        cmd.Parameters.AddWithValue("@cr_cbu", cr_cbu)
        cmd.Parameters.AddWithValue("@sicoss_codigo_situacion", sicoss_codigo_situacion)
        cmd.Parameters.AddWithValue("@sicoss_codigo_condicion", sicoss_codigo_condicion)
        cmd.Parameters.AddWithValue("@sicoss_codigo_siniestrado", sicoss_codigo_siniestrado)
        cmd.Parameters.AddWithValue("@sicoss_codigo_actividad", sicoss_codigo_actividad)
        cmd.Parameters.AddWithValue("@sicoss_codigo_contratacion", sicoss_codigo_contratacion)
        cmd.Parameters.AddWithValue("@sicoss_localidad", sicoss_localidad)
        cmd.Parameters.AddWithValue("@sicoss_codigo_os", sicoss_codigo_os)
        cmd.Parameters.AddWithValue("@sicoss_trabajador_convencionado", sijp_trabajador_convencionado)
        cmd.Parameters.AddWithValue("@sicoss_corresponde_reduccion", sicoss_corresponde_reduccion)
        cmd.Parameters.AddWithValue("@sicoss_scvo", sicoss_scvo)
        cmd.Parameters.AddWithValue("@sicoss_porc_td", sicoss_porc_td)
        cmd.Parameters.AddWithValue("@sicoss_porc_aporte_adicional_ss", sicoss_porc_aporte_adicional_ss)
        cmd.Parameters.AddWithValue("@sicoss_omitir_931", sicoss_omitir_931)
        cmd.Parameters.AddWithValue("@sicoss_omitir_931_observaciones", sicoss_omitir_931_observaciones)
        ' A zero forma de pago is stored as NULL, matching UPDATE and the ISNULL read in
        ' SELECT_SICOSS_FORMA_PAGO.
        If sicoss_forma_pago <> Nothing Then
            cmd.Parameters.AddWithValue("@SICOSS_FORMA_PAGO", sicoss_forma_pago)
        Else
            cmd.Parameters.AddWithValue("@SICOSS_FORMA_PAGO", DBNull.Value)
        End If
        cmd.Parameters.AddWithValue("@ganancias_tabla_deducciones", ganancias_tabla_deducciones)
        cmd.Parameters.AddWithValue("@adherentes_os", adherentes_os)
        cmd.Parameters.AddWithValue("@adherentes_sf", adherentes_sf)
        cmd.Parameters.AddWithValue("@comentarios", comentarios)
        cmd.Parameters.AddWithValue("@vigencia", vigencia)
        cmd.Parameters.AddWithValue("@comentarios_vigencia", comentarios_vigencia)
        ' Every new legajo starts active with an empty reason for leaving. These are the states
        ' UPDATE_SET_ACTIVO_FALSO later changes and UPDATE_SET_ACTIVO_SI restores.
        cmd.Parameters.AddWithValue("@activo", True)
        cmd.Parameters.AddWithValue("@comentarios_baja", "")
        cmd.Parameters.AddWithValue("@LEYENDA_RECIBO", leyenda_recibos)
        cmd.Parameters.AddWithValue("@EMAIL", email)
        ' TIPO_BAJA starts as TiposBajaENUM.Ninguna, the same value UPDATE_SET_ACTIVO_SI writes
        ' back on reactivation. The enum is sent through AddWithValue as its underlying numeric
        ' value.
        cmd.Parameters.AddWithValue("@TIPO_BAJA", TiposBajaENUM.Ninguna)
        cmd.Parameters.AddWithValue("@usuario", USUARIO)
        ' F_ALTA is the creation date without a time part, while USUARIO records who created the
        ' row.
        cmd.Parameters.AddWithValue("@f_alta", Date.Today)
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Removes a legajo and its per-employee rows from 27 related tables. Every statement shares
    ''' the caller's transaction, so if any one fails the caller can roll back and keep the record
    ''' whole. An unknown legajo deletes nothing and raises no error. LEGAJOS_DIAS_FERIADOS and
    ''' LEGAJOS_HORAS_TRABAJADAS are not among the tables listed.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, legajo As Long)
        ' The main LEGAJOS row is deleted first and the related tables after it. All of it stays
        ' invisible to other connections until the caller commits.
        Using cmd1 As New SqlCommand("DELETE FROM LEGAJOS WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd1.ExecuteNonQuery()
        End Using
        Using cmd2 As New SqlCommand("DELETE FROM LEGAJOS_GRUPOS WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd2.ExecuteNonQuery()
        End Using
        Using cmd3 As New SqlCommand("DELETE FROM LEGAJOS_FAMILIARES WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd3.ExecuteNonQuery()
        End Using
        Using cmd4 As New SqlCommand("DELETE FROM LEGAJOS_PRESTAMOS_MACRO WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd4.ExecuteNonQuery()
        End Using
        Using cmd5 As New SqlCommand("DELETE FROM LEGAJOS_CATEGORIAS WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd5.ExecuteNonQuery()
        End Using
        Using cmd6 As New SqlCommand("DELETE FROM LEGAJOS_LICENCIAS WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd6.ExecuteNonQuery()
        End Using
        Using cmd7 As New SqlCommand("DELETE FROM LEGAJOS_EGRESOS WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd7.ExecuteNonQuery()
        End Using
        Using cmd8 As New SqlCommand("DELETE FROM LEGAJOS_EVENTOS WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd8.ExecuteNonQuery()
        End Using
        Using cmd9 As New SqlCommand("DELETE FROM LEGAJOS_FALTAS WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd9.ExecuteNonQuery()
        End Using
        Using cmd10 As New SqlCommand("DELETE FROM LEGAJOS_INGRESOS WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd10.ExecuteNonQuery()
        End Using
        Using cmd11 As New SqlCommand("DELETE FROM LEGAJOS_SITUACION_SICOSS WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd11.ExecuteNonQuery()
        End Using
        Using cmd12 As New SqlCommand("DELETE FROM LEGAJOS_VACACIONES WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd12.ExecuteNonQuery()
        End Using
        Using cmd13 As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd13.ExecuteNonQuery()
        End Using
        Using cmd14 As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd14.ExecuteNonQuery()
        End Using
        Using cmd15 As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd15.ExecuteNonQuery()
        End Using
        Using cmd16 As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd16.ExecuteNonQuery()
        End Using
        Using cmd17 As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd17.ExecuteNonQuery()
        End Using
        Using cmd18 As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd18.ExecuteNonQuery()
        End Using
        Using cmd19 As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd19.ExecuteNonQuery()
        End Using
        Using cmd20 As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_FIJOS_VALIDO WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd20.ExecuteNonQuery()
        End Using
        Using cmd21 As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd21.ExecuteNonQuery()
        End Using
        Using cmd22 As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd22.ExecuteNonQuery()
        End Using
        Using cmd23 As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd23.ExecuteNonQuery()
        End Using
        Using cmd24 As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_MENSUALES_MONTO WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd24.ExecuteNonQuery()
        End Using
        Using cmd25 As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd25.ExecuteNonQuery()
        End Using
        Using cmd26 As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_MENSUALES_PRECIO WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd26.ExecuteNonQuery()
        End Using
        Using cmd27 As New SqlCommand("DELETE FROM LEGAJOS_CONCEPTOS_MENSUALES_VALIDO WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd27.ExecuteNonQuery()
        End Using
        Using cmd28 As New SqlCommand("DELETE FROM LEGAJOS_CONTRATOS WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd28.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Marks a legajo as inactive and records the leaving type, the comments and the declaration
    ''' month given by the caller, all inside the caller's transaction. EGRESO is not written here;
    ''' UPDATE_EGRESO and UPDATE handle that column.
    ''' </summary>
    Public Shared Sub UPDATE_SET_ACTIVO_FALSO(ByVal trs As SqlTransaction, legajo As Long, comentarios_baja As String, mes_baja_ddjj As String, tipo_baja As mTipos.TiposBajaENUM)
        Dim ingreso, egreso As Date
        Using cmd1 As New SqlCommand("SELECT INGRESO, EGRESO FROM LEGAJOS WHERE LEGAJO = " & legajo, trs.Connection, trs)
            Dim RD As SqlDataReader = cmd1.ExecuteReader
            ' The Read result is unchecked, and INGRESO is read without a NULL test, so the legajo
            ' must exist and have an INGRESO or this line and the next throw.
            RD.Read()
            ingreso = RD("ingreso")
            If Not IsDBNull(RD("egreso")) Then egreso = RD("egreso")
            ' The reader must be closed before cmd2 runs on the same transaction's connection. An
            ' open reader keeps the connection busy, and the following ExecuteNonQuery would fail.
            RD.Close()
        End Using
        Using cmd2 As New SqlCommand("UPDATE LEGAJOS SET ACTIVO = @ACTIVO, " &
                                     "TIPO_BAJA = @TIPO_BAJA, " &
                                     "COMENTARIOS_BAJA = @COMENTARIOS_BAJA, " &
                                     "MES_BAJA_DDJJ = @MES_BAJA_DDJJ" &
                                     " WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd2.Parameters.AddWithValue("@ACTIVO", False)
            ' tipo_baja is stored as its underlying numeric value. UPDATE_SET_ACTIVO_SI later
            ' resets this column to Ninguna.
            cmd2.Parameters.AddWithValue("@TIPO_BAJA", tipo_baja)
            cmd2.Parameters.AddWithValue("@COMENTARIOS_BAJA", comentarios_baja)
            cmd2.Parameters.AddWithValue("@MES_BAJA_DDJJ", mes_baja_ddjj)

            cmd2.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Reactivates a legajo inside the caller's transaction by setting ACTIVO back to True and
    ''' TIPO_BAJA back to Ninguna. COMENTARIOS_BAJA and MES_BAJA_DDJJ keep whatever
    ''' UPDATE_SET_ACTIVO_FALSO wrote.
    ''' </summary>
    Public Shared Sub UPDATE_SET_ACTIVO_SI(ByVal trs As SqlTransaction, legajo As Long)
        Using cmd2 As New SqlCommand("UPDATE LEGAJOS SET ACTIVO = @ACTIVO, " &
                                     "TIPO_BAJA = @TIPO_BAJA" &
                                     " WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd2.Parameters.AddWithValue("@ACTIVO", True)
            cmd2.Parameters.AddWithValue("@TIPO_BAJA", TiposBajaENUM.Ninguna)
            cmd2.ExecuteNonQuery()
        End Using
        Dim ingreso As Date

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd1 As New SqlCommand("SELECT INGRESO FROM LEGAJOS WHERE LEGAJO = " & legajo, trs.Connection, trs)
                ingreso = cmd1.ExecuteScalar
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Changes only the category fields, with F_MODI and USUARIO, for one legajo in the caller's
    ''' transaction. The rest of the record is left alone, unlike UPDATE, which rewrites every
    ''' column. A Nothing fecha_categoria is stored as NULL, as in UPDATE.
    ''' </summary>
    Public Shared Sub UPDATE_UPDATE_CATEGORIA(trs As SqlTransaction, legajo As Long, codigo_categoria As Integer, resolucion_categoria As String, fecha_categoria As Date)
        Using cmd As New SqlCommand("UPDATE LEGAJOS SET CODIGO_CATEGORIA = @CODIGO_CATEGORIA, RESOLUCION_CATEGORIA = @RESOLUCION_CATEGORIA, FECHA_CATEGORIA = @FECHA_CATEGORIA, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = " & legajo, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@CODIGO_CATEGORIA", codigo_categoria)
            cmd.Parameters.AddWithValue("@RESOLUCION_CATEGORIA", resolucion_categoria)
            If fecha_categoria <> Nothing Then
                cmd.Parameters.AddWithValue("@FECHA_CATEGORIA", fecha_categoria)
            Else
                cmd.Parameters.AddWithValue("@FECHA_CATEGORIA", DBNull.Value)
            End If
            ' Here F_MODI includes the time of day (Date.Now). UPDATE stamps only the date.
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Counts family-member rows by document number across every legajo, not for one employee. True
    ''' therefore means the person appears as a relative somewhere in the table.
    ''' </summary>
    Public Shared Function EXISTE_FAMILIARES(numero_documento As Integer) As Boolean
        EXISTE_FAMILIARES = False
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_FAMILIARES WHERE NUMERO_DOCUMENTO = " & numero_documento, cn)
                EXISTE_FAMILIARES = CShort(cmd.ExecuteScalar) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Tells whether a loan number is already recorded for any legajo. A Nothing number is sent as
    ''' an empty string.
    ''' </summary>
    Public Shared Function EXISTE_PRESTAMOS_MACRO(prestamo As String) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_PRESTAMOS_MACRO WHERE NUMERO_PRESTAMO = @NUMERO_PRESTAMO", cn)
                cmd.Parameters.AddWithValue("@NUMERO_PRESTAMO", If(prestamo, ""))
                Dim res As Long = cmd.ExecuteScalar
                If res > 0 Then
                    EXISTE_PRESTAMOS_MACRO = True
                Else
                    EXISTE_PRESTAMOS_MACRO = False
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Adds one loan row on its own connection, outside any transaction. F_ALTA is when the row was
    ''' saved, while fecha_alta is the loan's own date supplied by the caller.
    ''' </summary>
    Public Shared Sub INSERT_PRESTAMOS_MACRO(legajo As Long, numero_prestamo As String, fecha_alta As Date, legajo_pagador As Long, activo As Boolean, comentarios As String)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("INSERT INTO LEGAJOS_PRESTAMOS_MACRO (LEGAJO, NUMERO_PRESTAMO, FECHA_ALTA, LEGAJO_PAGADOR, ACTIVO, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @NUMERO_PRESTAMO, @FECHA_ALTA, @LEGAJO_PAGADOR, @ACTIVO, @COMENTARIOS, @F_ALTA, @USUARIO)", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@NUMERO_PRESTAMO", numero_prestamo)
                ' A Nothing fecha_alta is stored as NULL, the same date convention used for
                ' LEGAJOS.
                If fecha_alta <> Nothing Then
                    cmd.Parameters.AddWithValue("@FECHA_ALTA", fecha_alta)
                Else
                    cmd.Parameters.AddWithValue("@FECHA_ALTA", DBNull.Value)
                End If
                ' Long.MinValue is the "no payer" sentinel and is stored as NULL. Any other value,
                ' including 0, is stored as given. SELECT_PRESTAMOS_MACRO_LEGAJO_PAGADOR reads
                ' NULL back as 0, not as Long.MinValue.
                If legajo_pagador <> Long.MinValue Then
                    cmd.Parameters.AddWithValue("@LEGAJO_PAGADOR", legajo_pagador)
                Else
                    cmd.Parameters.AddWithValue("@LEGAJO_PAGADOR", DBNull.Value)
                End If
                cmd.Parameters.AddWithValue("@ACTIVO", activo)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Removes every LEGAJOS_PRESTAMOS_MACRO row carrying this loan number, whatever legajo it
    ''' belongs to. A Nothing number is sent as an empty string.
    ''' </summary>
    Public Shared Sub DELETE_PRESTAMOS_MACRO(legajo As Long, numero_prestamo As String)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("DELETE LEGAJOS_PRESTAMOS_MACRO WHERE NUMERO_PRESTAMO = @NUMERO_PRESTAMO", cn)
                cmd.Parameters.AddWithValue("@NUMERO_PRESTAMO", If(numero_prestamo, ""))
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Rewrites a loan's date, payer, active flag and comments. The row is selected by both the
    ''' owning legajo and the loan number, so a number stored under a different legajo is not
    ''' touched.
    ''' </summary>
    Public Shared Sub UPDATE_PRESTAMOS_MACRO(legajo As Long, numero_prestamo As String, fecha_alta As Date, legajo_pagador As Long, activo As Boolean, comentarios As String)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("UPDATE LEGAJOS_PRESTAMOS_MACRO SET FECHA_ALTA = @FECHA_ALTA, LEGAJO_PAGADOR = @LEGAJO_PAGADOR, ACTIVO = @ACTIVO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = " & legajo & " AND NUMERO_PRESTAMO = @NUMERO_PRESTAMO", cn)
                cmd.Parameters.AddWithValue("@NUMERO_PRESTAMO", If(numero_prestamo, ""))
                ' fecha_alta is bound directly here, with no Nothing-to-NULL mapping like the one
                ' INSERT_PRESTAMOS_MACRO applies.
                cmd.Parameters.AddWithValue("@FECHA_ALTA", fecha_alta)
                ' Same Long.MinValue sentinel as the insert: that value clears the payer to NULL.
                If legajo_pagador <> Long.MinValue Then
                    cmd.Parameters.AddWithValue("@LEGAJO_PAGADOR", legajo_pagador)
                Else
                    cmd.Parameters.AddWithValue("@LEGAJO_PAGADOR", DBNull.Value)
                End If
                cmd.Parameters.AddWithValue("ACTIVO", activo)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Unlike most single-column readers, this one checks Read. A missing legajo returns an empty
    ''' string, and a NULL CR_CUENTA also becomes an empty string through ToString.
    ''' </summary>
    Public Shared Function SELECT_CR_CUENTA(legajo As Long) As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT CR_CUENTA FROM LEGAJOS WHERE LEGAJO = " & legajo, cn)
                Dim RD As SqlDataReader = cmd.ExecuteReader
                If RD.Read Then
                    SELECT_CR_CUENTA = RD("CR_CUENTA").ToString
                Else
                    SELECT_CR_CUENTA = ""
                End If
                RD.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Tests whether any leave period of the legajo overlaps the range desde–hasta, with both ends
    ''' inclusive.
    ''' </summary>
    Public Shared Function EXISTE_LICENCIAS(legajo As Long, desde As Date, hasta As Date) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Dim desdes As String = Format(desde, "yyyyMMyy")
            Dim hastas As String = Format(hasta, "yyyyMMyy")
            ' Two ranges overlap when each one starts no later than the other ends. For example,
            ' an existing leave from the 10th to the 20th and a request from the 15th to the 25th
            ' give 15 <= 20 and 25 >= 10, so the count is 1. Requests that only touch on a shared
            ' day also count as overlapping.
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_LICENCIAS WHERE LEGAJO = @LEGAJO AND @DESDE <= HASTA AND @HASTA >= DESDE", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@DESDE", desde)
                cmd.Parameters.AddWithValue("@HASTA", hasta)
                Dim res As Integer = cmd.ExecuteScalar
                If res > 0 Then
                    EXISTE_LICENCIAS = True
                Else
                    EXISTE_LICENCIAS = False
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Stores one leave period with its causal, type, presentismo flag and comments. Nothing here
    ''' checks for overlap; EXISTE_LICENCIAS provides that test. Leave rows carry no F_ALTA or
    ''' USUARIO.
    ''' </summary>
    Public Shared Sub INSERT_LICENCIAS(legajo As Long, causal As TiposCaulsalLicencia, desde As Date, hasta As Date, tipo As Short, presentismo As Boolean, comentarios As String)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("INSERT INTO LEGAJOS_LICENCIAS (LEGAJO, CAUSAL, DESDE, HASTA, TIPO, PRESENTISMO, COMENTARIOS) VALUES (@LEGAJO, @CAUSAL, @DESDE, @HASTA, @TIPO, @PRESENTISMO, @COMENTARIOS)", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@CAUSAL", causal)
                cmd.Parameters.AddWithValue("@DESDE", desde)
                cmd.Parameters.AddWithValue("@HASTA", hasta)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                cmd.Parameters.AddWithValue("@PRESENTISMO", presentismo)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' A leave period has no separate id, so it is found by legajo plus its old DESDE and HASTA and
    ''' then given the new range and attributes. The caller must pass the dates exactly as stored,
    ''' or no row matches and nothing changes.
    ''' </summary>
    Public Shared Sub UPDATE_LICENCIAS(legajo As Long, causal As TiposCaulsalLicencia, desdeantes As Date, hastaantes As Date, desdenuevo As Date, hastanuevo As Date, tipo As Short, presentismo As Boolean, comentarios As String)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The old dates are written as yyyyMMdd literals. SQL Server reads that unseparated
            ' form the same way under any language or date-format setting.
            Using cmd As New SqlCommand("UPDATE LEGAJOS_LICENCIAS SET CAUSAL = @CAUSAL, DESDE = @DESDE, HASTA = @HASTA, TIPO = @TIPO, PRESENTISMO = @PRESENTISMO, COMENTARIOS = @COMENTARIOS WHERE LEGAJO = " & legajo & " AND DESDE = '" & Format(desdeantes, "yyyyMMdd") & "' AND HASTA = '" & Format(hastaantes, "yyyyMMdd") & "'", cn)
                cmd.Parameters.AddWithValue("@CAUSAL", causal)
                cmd.Parameters.AddWithValue("@DESDE", desdenuevo)
                cmd.Parameters.AddWithValue("@HASTA", hastanuevo)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                cmd.Parameters.AddWithValue("@PRESENTISMO", presentismo)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Deletes the leave row identified by legajo and its exact DESDE/HASTA pair, using the same
    ''' yyyyMMdd literals as UPDATE_LICENCIAS. A pair that matches nothing deletes nothing.
    ''' </summary>
    Public Shared Sub DELETE_LICENCIAS(legajo As Long, desde As Date, hasta As Date)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("DELETE FROM LEGAJOS_LICENCIAS WHERE LEGAJO = " & legajo & " AND DESDE = '" & Format(desde, "yyyyMMdd") & "' AND HASTA = '" & Format(hasta, "yyyyMMdd") & "'", cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Proposes the next legajo number as the current maximum plus one. For example, a highest
    ''' existing legajo of 1045 gives 1046. On an empty table, MAX returns NULL, so numbering starts
    ''' at 1000.
    ''' </summary>
    Public Shared Function NUEVO_LEGAJO() As Long
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT MAX(LEGAJO) FROM LEGAJOS", cn)
                Dim RD As SqlDataReader = cmd.ExecuteReader
                ' MAX over no rows still returns one row holding NULL, so the IsDBNull test, not
                ' Read, is what catches the empty-table case.
                If RD.Read AndAlso Not IsDBNull(RD.Item(0)) Then
                    NUEVO_LEGAJO = CLng(RD.Item(0)) + 1
                Else
                    NUEVO_LEGAJO = 1000
                End If
                RD.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Sets or clears EGRESO on its own connection, outside any transaction, without touching
    ''' F_MODI or USUARIO. A Nothing date clears the column to NULL, which SELECT_EGRESO then
    ''' reports as Nothing.
    ''' </summary>
    Public Shared Sub UPDATE_EGRESO(legajo As Long, egreso As Date)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("UPDATE LEGAJOS SET EGRESO = @EGRESO WHERE LEGAJO = @LEGAJO", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                If egreso <> Nothing Then
                    cmd.Parameters.AddWithValue("@EGRESO", egreso)
                Else
                    cmd.Parameters.AddWithValue("@EGRESO", DBNull.Value)
                End If
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Same pattern as UPDATE_EGRESO, for INGRESO. Clearing it to NULL leaves SELECT_INGRESO, and
    ''' the seniority calculations that call it, unable to convert the value to Date.
    ''' </summary>
    Public Shared Sub UPDATE_INGRESO(legajo As Long, ingreso As Date)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("UPDATE LEGAJOS SET INGRESO = @INGRESO WHERE LEGAJO = @LEGAJO", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                If ingreso <> Nothing Then
                    cmd.Parameters.AddWithValue("@INGRESO", ingreso)
                Else
                    cmd.Parameters.AddWithValue("@INGRESO", DBNull.Value)
                End If
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Stores the holiday-day count for one legajo and month, keyed by LEGAJO, ANIO and MES.
    ''' EXISTE_DIAS_FERIADOS tests the same key, so a caller can choose between this insert and
    ''' UPDATE_DIAS_FERIADOS.
    ''' </summary>
    Public Shared Sub INSERT_DIAS_FERIADOS(legajo As Long, anio As Short, mes As Short, cantidad As Short, comentarios As String)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("INSERT INTO LEGAJOS_DIAS_FERIADOS (LEGAJO, ANIO, MES, CANTIDAD, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @ANIO, @MES, @CANTIDAD, @COMENTARIOS, @F_ALTA, @USUARIO)", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Replaces the count and comments of an existing month and stamps F_MODI and USUARIO. If the
    ''' month was never inserted, nothing is updated and no error is raised.
    ''' </summary>
    Public Shared Sub UPDATE_DIAS_FERIADOS(legajo As Long, anio As Short, mes As Short, cantidad As Short, comentarios As String)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("UPDATE LEGAJOS_DIAS_FERIADOS SET CANTIDAD = @CANTIDAD, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Tests the LEGAJO/ANIO/MES key shared by the insert, update, delete and read methods for
    ''' LEGAJOS_DIAS_FERIADOS.
    ''' </summary>
    Public Shared Function EXISTE_DIAS_FERIADOS(legajo As Long, anio As Short, mes As Short) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_DIAS_FERIADOS WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                Dim res As Long = cmd.ExecuteScalar
                If res > 0 Then
                    EXISTE_DIAS_FERIADOS = True
                Else
                    EXISTE_DIAS_FERIADOS = False
                End If
            End Using
        End Using
    End Function
    Public Shared Sub DELETE_DIAS_FERIADOS(legajo As Long, anio As Short, mes As Short)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("DELETE FROM LEGAJOS_DIAS_FERIADOS WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Returns the stored count for the month, or 0 when no row exists. A missing month and a month
    ''' recorded with zero days therefore look the same to the caller.
    ''' </summary>
    Public Shared Function SELECT_DIAS_FERIADOS_CANTIDAD(legajo As Long, anio As Short, mes As Short) As Integer
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT CANTIDAD FROM LEGAJOS_DIAS_FERIADOS WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                Dim rd As SqlDataReader = cmd.ExecuteReader
                If rd.Read Then
                    SELECT_DIAS_FERIADOS_CANTIDAD = Convert.ToInt32(rd(0))
                Else
                    SELECT_DIAS_FERIADOS_CANTIDAD = 0
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Stores worked hours for one payroll run, keyed by LEGAJO, ANIO, MES and LIQUIDACION, so the
    ''' same month can hold several runs. EXISTE_HORAS_TRABAJADAS tests the same four-part key.
    ''' </summary>
    Public Shared Sub INSERT_HORAS_TRABAJADAS(legajo As Long, anio As Short, mes As Short, liquidacion As Short, cantidad As Short, comentarios As String)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("INSERT INTO LEGAJOS_HORAS_TRABAJADAS (LEGAJO, ANIO, MES, LIQUIDACION, CANTIDAD, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @ANIO, @MES, @LIQUIDACION, @CANTIDAD, @COMENTARIOS, @F_ALTA, @USUARIO)", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Updates hours and comments for an existing month and liquidacion, stamping F_MODI and
    ''' USUARIO. It changes nothing if that key was never inserted.
    ''' </summary>
    Public Shared Sub UPDATE_HORAS_TRABAJADAS(legajo As Long, anio As Short, mes As Short, liquidacion As Short, cantidad As Short, comentarios As String)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("UPDATE LEGAJOS_HORAS_TRABAJADAS SET CANTIDAD = @CANTIDAD, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Tests the four-part key used by the LEGAJOS_HORAS_TRABAJADAS insert, update, delete and
    ''' single-run read.
    ''' </summary>
    Public Shared Function EXISTE_HORAS_TRABAJADAS(legajo As Long, anio As Short, mes As Short, liquidacion As Short) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_HORAS_TRABAJADAS WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                Dim res As Long = cmd.ExecuteScalar
                If res > 0 Then
                    EXISTE_HORAS_TRABAJADAS = True
                Else
                    EXISTE_HORAS_TRABAJADAS = False
                End If
            End Using
        End Using
    End Function
    Public Shared Sub DELETE_HORAS_TRABAJADAS(legajo As Long, anio As Short, mes As Short, liquidacion As Short)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("DELETE FROM LEGAJOS_HORAS_TRABAJADAS WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Returns hours for one exact run, or 0 when the run has no row.
    ''' </summary>
    Public Shared Function SELECT_HORAS_TRABAJADAS_CANTIDAD(legajo As Long, anio As Short, mes As Short, liquidacion As Short) As Short
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT CANTIDAD FROM LEGAJOS_HORAS_TRABAJADAS WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                Dim rd As SqlDataReader = cmd.ExecuteReader
                If rd.Read Then
                    SELECT_HORAS_TRABAJADAS_CANTIDAD = rd(0)
                Else
                    SELECT_HORAS_TRABAJADAS_CANTIDAD = 0
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Filters only by legajo, year and month, so it reads the first row returned, not a sum across
    ''' runs. When a month has several liquidaciones, use SELECT_HORAS_TRABAJADAS_CANTIDAD with the
    ''' run number to get a specific one. Returns 0 when the month has no rows.
    ''' </summary>
    Public Shared Function SELECT_HORAS_TRABAJADAS_CANTIDAD_MENSUAL(legajo As Long, anio As Short, mes As Short) As Short
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT CANTIDAD FROM LEGAJOS_HORAS_TRABAJADAS WHERE LEGAJO = " & legajo & " AND ANIO = " & anio & " AND MES = " & mes, cn)
                Dim rd As SqlDataReader = cmd.ExecuteReader
                If rd.Read Then
                    SELECT_HORAS_TRABAJADAS_CANTIDAD_MENSUAL = Convert.ToInt16(rd(0))
                Else
                    SELECT_HORAS_TRABAJADAS_CANTIDAD_MENSUAL = 0
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Computes the month's gross amount from the receipt concepts of every liquidacion of that
    ''' legajo, year and month. TIPO selects the bucket: 1 remunerative, 2 deduction, 3 SAC, 4
    ''' non-remunerative, 5 rounding.
    ''' </summary>
    Public Shared Function CALCULA_BRUTO_MES(legajo As Long, anio As Short, mes As Short) As Decimal
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The join matches each concept to its receipt on year, month, liquidacion and legajo.
            ' Each SUM(CASE ...) adds only the amounts of one TIPO and treats the others as 0.
            ' Without GROUP BY, the query returns one row even when nothing matches, with NULL in
            ' every column.
            Using cmd As New SqlCommand("SELECT SUM(CASE TIPO WHEN 1 THEN MONTO ELSE 0 END) AS REMUNERATIVO, SUM(CASE TIPO WHEN 2 THEN MONTO ELSE 0 END) AS DESCUENTO, SUM(CASE TIPO WHEN 3 THEN MONTO ELSE 0 END) AS SAC, SUM(CASE TIPO WHEN 4 THEN MONTO ELSE 0 END) AS NO_REMUNERATIVO, SUM(CASE TIPO WHEN 5 THEN MONTO ELSE 0 END) AS REDONDEO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND LIQUIDACIONES_RECIBOS.ANIO = " & anio & " AND LIQUIDACIONES_RECIBOS.MES = " & mes, cn)
                Dim rd As SqlDataReader = cmd.ExecuteReader
                If rd.Read Then
                    Dim remunerativo, descuento, sac, no_remunerativo, redondeo As Decimal
                    ' A month with no concepts of some type gives NULL for that sum. Each bucket
                    ' defaults to 0 so the arithmetic below does not fail.
                    If IsDBNull(rd("remunerativo")) = False Then
                        remunerativo = rd("remunerativo")
                    Else
                        remunerativo = 0
                    End If
                    If IsDBNull(rd("descuento")) = False Then
                        descuento = rd("descuento")
                    Else
                        descuento = 0
                    End If
                    If IsDBNull(rd("sac")) = False Then
                        sac = rd("sac")
                    Else
                        sac = 0
                    End If
                    If IsDBNull(rd("no_remunerativo")) = False Then
                        no_remunerativo = rd("no_remunerativo")
                    Else
                        no_remunerativo = 0
                    End If
                    If IsDBNull(rd("redondeo")) = False Then
                        redondeo = rd("redondeo")
                    Else
                        redondeo = 0
                    End If
                    ' Deductions are subtracted and every other bucket is added. For example,
                    ' remunerative 100000, deduction 15000, SAC 0, non-remunerative 20000 and
                    ' rounding 0.50 give 100000 - 15000 + 0 + 20000 + 0.50 = 105000.50.
                    CALCULA_BRUTO_MES = remunerativo - descuento + sac + no_remunerativo + redondeo
                Else
                    CALCULA_BRUTO_MES = 0
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Adds the NETO of every receipt the legajo has for the year and month, across all
    ''' liquidaciones. A month with no receipts makes SUM return NULL, which becomes 0.
    ''' </summary>
    Public Shared Function CALCULA_NETO_MES(legajo As Long, anio As Short, mes As Short) As Decimal
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT SUM(NETO) AS NETO FROM LIQUIDACIONES_RECIBOS WHERE LIQUIDACIONES_RECIBOS.LEGAJO = " & legajo & " AND LIQUIDACIONES_RECIBOS.ANIO = " & anio & " AND LIQUIDACIONES_RECIBOS.MES = " & mes, cn)
                Dim rd As SqlDataReader = cmd.ExecuteReader
                If rd.Read Then
                    If IsDBNull(rd("neto")) = False Then
                        CALCULA_NETO_MES = rd("neto")
                    Else
                        CALCULA_NETO_MES = 0
                    End If
                Else
                    CALCULA_NETO_MES = 0
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Counts whole months of seniority from INGRESO up to fecha_antiguedad. A date before INGRESO
    ''' gives 0.
    ''' </summary>
    Public Shared Function CALCULA_ANTIGUEDAD_M(legajo As Long, fecha_antiguedad As Date) As Integer
        Dim ingreso As Date = SELECT_INGRESO(legajo)
        If fecha_antiguedad >= ingreso Then
            ' DateDiff in months counts calendar-month boundaries and ignores the day. The
            ' two-digit day strings compare like numbers, and one is subtracted when the day of
            ' the month has not yet been reached. For example, INGRESO on 31 January and a date of
            ' 1 February give DateDiff 1; "01" is below "31", so the result is 0.
            If Format(fecha_antiguedad, "dd") >= Format(ingreso, "dd") Then
                CALCULA_ANTIGUEDAD_M = DateDiff(DateInterval.Month, ingreso, fecha_antiguedad)
            Else
                CALCULA_ANTIGUEDAD_M = DateDiff(DateInterval.Month, ingreso, fecha_antiguedad) - 1
            End If
        Else
            CALCULA_ANTIGUEDAD_M = 0
        End If
    End Function
    ''' <summary>
    ''' Counts whole years of seniority from INGRESO up to fecha_antiguedad, or 0 when the date is
    ''' earlier than INGRESO.
    ''' </summary>
    Public Shared Function CALCULA_ANTIGUEDAD(legajo As Long, fecha_antiguedad As Date) As Integer
        Dim ingreso As Date = SELECT_INGRESO(legajo)
        If fecha_antiguedad >= ingreso Then
            ' DateDiff in years counts calendar-year boundaries. The "MMdd" strings compare month
            ' and day as a single number to see whether the anniversary has passed. For example,
            ' INGRESO on 15 June and a date of 14 June five calendar years later give DateDiff 5;
            ' "0614" is below "0615", so the result is 4. A 29 February INGRESO completes each
            ' year only from 1 March in non-leap years.
            If Format(fecha_antiguedad, "MMdd") >= Format(ingreso, "MMdd") Then
                CALCULA_ANTIGUEDAD = DateDiff(DateInterval.Year, ingreso, fecha_antiguedad)
            Else
                CALCULA_ANTIGUEDAD = DateDiff(DateInterval.Year, ingreso, fecha_antiguedad) - 1
            End If
        Else
            CALCULA_ANTIGUEDAD = 0
        End If
    End Function

    ''' <summary>
    ''' Adds the DIAS_VACACIONES of all vacation rows for the legajo and year. The SUM row is always
    ''' present, and a NULL sum from no rows becomes 0.
    ''' </summary>
    Public Shared Function CALCULA_DIAS_VACACIONES(legajo As Long, anio As Short) As Integer
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT SUM(DIAS_VACACIONES) FROM LEGAJOS_VACACIONES WHERE LEGAJO = " & legajo & " AND ANIO = " & anio, cn)
                Dim rd As SqlDataReader = cmd.ExecuteReader
                If rd.Read Then
                    If rd(0) IsNot System.DBNull.Value Then
                        CALCULA_DIAS_VACACIONES = rd(0)
                    Else
                        CALCULA_DIAS_VACACIONES = 0
                    End If
                Else
                    CALCULA_DIAS_VACACIONES = 0
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Sets LEGAJOS.HASTA inside the caller's transaction. No other method in this class writes
    ''' that column, and UPDATE leaves it alone.
    ''' </summary>
    Public Shared Sub UPDATE_HASTA(trs As SqlTransaction, legajo As Long, hasta As Date)
        Using cmd As New SqlCommand("UPDATE LEGAJOS SET HASTA = @HASTA WHERE LEGAJO = @LEGAJO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@HASTA", hasta)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Returns the stored e-mail text, or Nothing when the legajo does not exist.
    ''' </summary>
    Public Shared Function SELECT_EMAIL(Legajo As Long) As String
        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            Using CMD As New SqlCommand("SELECT EMAIL FROM LEGAJOS WHERE LEGAJO = @LEGAJO", CN)
                CMD.Parameters.AddWithValue("@LEGAJO", Legajo)
                SELECT_EMAIL = CMD.ExecuteScalar
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns the stored CBU text, or Nothing when the legajo does not exist. EXISTE_CR_CBU and
    ''' SELECT_LEGAJO_CR_CBU search in the opposite direction.
    ''' </summary>
    Public Shared Function SELECT_CR_CBU(Legajo As Long) As String
        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            Using CMD As New SqlCommand("SELECT CR_CBU FROM LEGAJOS WHERE LEGAJO = @LEGAJO", CN)
                CMD.Parameters.AddWithValue("@LEGAJO", Legajo)
                SELECT_CR_CBU = CMD.ExecuteScalar
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns the area code, the same code the SQL constant joins to AREAS. A missing legajo
    ''' converts from Nothing to 0.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_AREA(Legajo As Long) As Short
        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            Using CMD As New SqlCommand("SELECT CODIGO_AREA FROM LEGAJOS WHERE LEGAJO = @LEGAJO", CN)
                CMD.Parameters.AddWithValue("@LEGAJO", Legajo)
                SELECT_CODIGO_AREA = CMD.ExecuteScalar
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns CONDICION, stored from a Byte, widened to Short. A missing legajo gives 0.
    ''' </summary>
    Public Shared Function SELECT_CONDICION(Legajo As Long) As Short
        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            Using CMD As New SqlCommand("SELECT CONDICION FROM LEGAJOS WHERE LEGAJO = @LEGAJO", CN)
                CMD.Parameters.AddWithValue("@LEGAJO", Legajo)
                SELECT_CONDICION = CMD.ExecuteScalar
            End Using
        End Using
    End Function

    ''' <summary>
    ''' ISNULL turns the NULL that UPDATE and INSERT store for a zero forma de pago back into 0, so
    ''' the conversion to the enum never sees DBNull. A missing legajo also gives 0.
    ''' </summary>
    Public Shared Function SELECT_SICOSS_FORMA_PAGO(Legajo As Long) As mTipos.TiposSicossFormaPagoENUM
        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            Using CMD As New SqlCommand("SELECT ISNULL(SICOSS_FORMA_PAGO, 0) FROM LEGAJOS WHERE LEGAJO = @LEGAJO", CN)
                CMD.Parameters.AddWithValue("@LEGAJO", Legajo)
                SELECT_SICOSS_FORMA_PAGO = CMD.ExecuteScalar
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns the list code the SQL constant joins to LISTAS_CR, or 0 when the legajo does not
    ''' exist.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_LISTA_CR(Legajo As Long) As Short
        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            Using CMD As New SqlCommand("SELECT CODIGO_LISTA_CR FROM LEGAJOS WHERE LEGAJO = @LEGAJO", CN)
                CMD.Parameters.AddWithValue("@LEGAJO", Legajo)
                SELECT_CODIGO_LISTA_CR = CMD.ExecuteScalar
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns DEJOS_NUMERO_LUGAR_PAGO as an Integer, the type used when UPDATE and INSERT write
    ''' it. A missing legajo converts from Nothing to 0.
    ''' </summary>
    Public Shared Function SELECT_DEJOS_NUMERO_LUGAR_PAGO(Legajo As Long) As Integer
        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            Using CMD As New SqlCommand("SELECT DEJOS_NUMERO_LUGAR_PAGO FROM LEGAJOS WHERE LEGAJO = @LEGAJO", CN)
                CMD.Parameters.AddWithValue("@LEGAJO", Legajo)
                SELECT_DEJOS_NUMERO_LUGAR_PAGO = CMD.ExecuteScalar
            End Using
        End Using
    End Function

End Class
