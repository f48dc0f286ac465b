' Models one payroll concept whose eight values (activo, incluir, valido, importe, porcentaje,
' precio, cantidad, monto) are looked up lazily, keyed by Codigo, in DataTables held by M_LEGAJOS
' and M_MODULE1, with manual values taking precedence. Each resolver caches its answer in an
' underscore field, using MinValue as the "not resolved" marker, and records in the matching
' __calculo_ field which source supplied it. Activo gates every other resolver, and Incluir gates
' the Valor* wrappers, which also check FALLA_CALCULO first. ResetBuffer clears the caches between
' computations. IMP, POR, PRE and CAN let one concept read another's values through
' ColeccionConceptosLiquidacion.
Imports Melrilia_Tipos_SM
Imports BrareTor

''' <summary>
''' The resolvers and Clone are Overridable, so a subclass can replace any lookup chain; CopiarA is
''' the protected helper that moves override and cache state into another instance.
''' </summary>
Public Class ClassConceptoLiquidacion
    ''' <summary>
    ''' Key for every Rows.Find in this class, so each table consulted needs a primary key on the
    ''' concept code; DataRowCollection.Find throws when a table has no primary key.
    ''' </summary>
    Public Codigo As Integer
    Public descripcion As String

    Public tipo As Byte
    Public tipo_dejos As Byte
    ''' <summary>
    ''' Has no As clause, so it is Object, which matches the Object constructor parameter it
    ''' receives.
    ''' </summary>
    Public codigo_cuenta
    Public print_cantidad As Boolean = False
    Public print_precio As Boolean = False
    Public print_porcentaje As Boolean = False
    Public computa_SAC As Boolean = False


    Public tipo_ganancias As Byte = 0
    Public prorratear_ganancias As Boolean = False

    ''' <summary>
    ''' Only Monto reads this; when True, each monto it resolves, manual ones included, passes
    ''' through Redondeo51 with 2 as the second argument before being cached.
    ''' </summary>
    Public redondear As Boolean = False


    'sicoss
    Public tipo_sicoss As Integer = 0

    '####################################################################################################
    'Según el tipo del concepto hay más o menos valores calculables y/o válidos
    Public _incluir As Int16 = Int16.MinValue
    ''' <summary>
    ''' Int16.MinValue and Decimal.MinValue in these fields mean "not resolved yet"; a resolver
    ''' returns any other value straight away without touching the tables.
    ''' </summary>
    Public _valido As Int16 = Int16.MinValue
    Public _importe As Decimal = Decimal.MinValue
    Public _porcentaje As Decimal = Decimal.MinValue
    Public _precio As Decimal = Decimal.MinValue
    Public _cantidad As Decimal = Decimal.MinValue
    Public _monto As Decimal = Decimal.MinValue
    ''' <summary>
    ''' Once resolved, this holds 1 for active or 0 for inactive, unless a manual value copied in
    ''' carries some other number.
    ''' </summary>
    Public _activo As Int16 = Int16.MinValue


    'Tabla a la que está referido
    Public __calculo_incluir As Int16 = Int16.MinValue
    ''' <summary>
    ''' Source codes written by the resolvers: 1 manual, 2 dtLiquidacion_legajos_conceptos_*, 3
    ''' dtLiquidacion_conceptos_*, 4 dtLegajos_conceptos_mensuales_*, 5 dtLegajos_conceptos_fijos_*,
    ''' 6 nothing found; for activo, 5 means the fijos vigencia table and 6 the convenio table.
    ''' ResetBuffer does not clear these, and paths that return 0 from a vigencia check leave them
    ''' unchanged.
    ''' </summary>
    Public __calculo_valido As Int16 = Int16.MinValue
    Public __calculo_importe As Int16 = Int16.MinValue
    Public __calculo_porcentaje As Int16 = Int16.MinValue
    Public __calculo_precio As Int16 = Int16.MinValue
    Public __calculo_cantidad As Int16 = Int16.MinValue
    Public __calculo_monto As Int16 = Int16.MinValue
    Public __calculo_activo As Int16 = Int16.MinValue

    Public mensaje_valido As String = ""

    'Valores manuales
    Public _incluir_manual As Int16 = Int16.MinValue
    ''' <summary>
    ''' Manual values outrank every table. They survive ResetBuffer and are cleared only by
    ''' ResetValoresManuales. For example, with _importe_manual = 1500 and an active concept, each
    ''' fresh Importe returns 1500 and sets __calculo_importe to 1.
    ''' </summary>
    Public _valido_manual As Int16 = Int16.MinValue
    Public _importe_manual As Decimal = Decimal.MinValue
    Public _porcentaje_manual As Decimal = Decimal.MinValue
    Public _precio_manual As Decimal = Decimal.MinValue
    Public _cantidad_manual As Decimal = Decimal.MinValue
    Public _monto_manual As Decimal = Decimal.MinValue
    Public _activo_manual As Int16 = Int16.MinValue

    ''' <summary>
    ''' ResetBuffer sets these back to False together with the cached values.
    ''' </summary>
    Public bref_importe As Boolean = False
    Public bref_porcentaje As Boolean = False
    Public bref_precio As Boolean = False
    Public bref_cantidad As Boolean = False
    Public bref_monto As Boolean = False
    Public bref_incluir As Boolean = False
    Public bref_valido As Boolean = False

    ''' <summary>
    ''' Copies only the descriptive settings; all cache and manual fields keep their MinValue
    ''' markers, so the first call to any resolver goes to the tables.
    ''' </summary>
    Public Sub New(pCodigo As Integer, pDescripcion As String, pTipo As Byte, pTipo_dejos As Byte, pCodigo_cuenta As Object, pPrint_porcentaje As Boolean, pPrint_precio As Boolean, pPrint_cantidad As Boolean, pSac As Boolean, pRedondear As Boolean, pTipo_sicoss As mTipos.TiposConceptoSicossEnum, pMensaje_valido As String, pTipo_ganancias As Byte, pProrratear_ganancias As Boolean)
        Codigo = pCodigo
        descripcion = pDescripcion
        tipo = pTipo
        tipo_dejos = pTipo_dejos
        codigo_cuenta = pCodigo_cuenta


        print_porcentaje = pPrint_porcentaje
        print_precio = pPrint_precio
        print_cantidad = pPrint_cantidad
        computa_SAC = pSac

        redondear = pRedondear

        tipo_sicoss = pTipo_sicoss

        mensaje_valido = pMensaje_valido

        tipo_ganancias = pTipo_ganancias
        prorratear_ganancias = pProrratear_ganancias

    End Sub

    Public Function CODI() As Integer
        Return Codigo
    End Function

    ''' <summary>
    ''' Resolution order: the cached answer, then the manual value, then any of the eight per-legajo
    ''' liquidation tables (source 2). Mensual, fijo and convenio sources count only when the
    ''' concept is also admitted through a liquidation-wide table. Every outcome is cached in
    ''' _activo, so the lookups run at most once until ResetBuffer.
    ''' </summary>
    Public Function Activo() As Boolean
        ' A manual value other than 1, such as 0 or 2, is cached as it is and makes the concept
        ' inactive.
        If _activo <> Int16.MinValue Then Return _activo = 1
        If _activo_manual <> Int16.MinValue Then
            __calculo_activo = 1
            _activo = _activo_manual
            Return _activo = 1
        End If


        Dim dr As DataRow

        ' A row for this code in any per-legajo liquidation table activates the concept with no
        ' admission or vigencia check.
        dr = M_LEGAJOS.dtLiquidacion_legajos_conceptos_activo.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_activo = 2
            _activo = 1
            Return True
        End If
        dr = M_LEGAJOS.dtLiquidacion_legajos_conceptos_incluir.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_activo = 2
            _activo = 1
            Return True
        End If
        dr = M_LEGAJOS.dtLiquidacion_legajos_conceptos_importe.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_activo = 2
            _activo = 1
            Return True
        End If
        dr = M_LEGAJOS.dtLiquidacion_legajos_conceptos_porcentaje.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_activo = 2
            _activo = 1
            Return True
        End If
        dr = M_LEGAJOS.dtLiquidacion_legajos_conceptos_precio.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_activo = 2
            _activo = 1
            Return True
        End If
        dr = M_LEGAJOS.dtLiquidacion_legajos_conceptos_cantidad.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_activo = 2
            _activo = 1
            Return True
        End If
        dr = M_LEGAJOS.dtLiquidacion_legajos_conceptos_monto.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_activo = 2
            _activo = 1
            Return True
        End If
        dr = M_LEGAJOS.dtLiquidacion_legajos_conceptos_valido.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_activo = 2
            _activo = 1
            Return True
        End If


        ' Set when the concept appears in dtConceptos_tipo_liquidacion or in any of the eight
        ' dtLiquidacion_conceptos_* tables. All nine lookups run without early exit, but only the
        ' resulting flag is used.
        Dim badmitido As Boolean = False


        '##########################################################################################
        '##########################################################################################
        '##########################################################################################
        'El concepto se encuentra en la tabla de tipo liquidación, por esto esta forzado a calcular
        dr = M_LEGAJOS.dtConceptos_tipo_liquidacion.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            badmitido = True
        End If


        dr = M_LEGAJOS.dtLiquidacion_conceptos_activo.Rows.Find(Codigo)
        If Not dr Is Nothing Then badmitido = True
        dr = M_LEGAJOS.dtLiquidacion_conceptos_incluir.Rows.Find(Codigo)
        If Not dr Is Nothing Then badmitido = True
        dr = M_LEGAJOS.dtLiquidacion_conceptos_importe.Rows.Find(Codigo)
        If Not dr Is Nothing Then badmitido = True
        dr = M_LEGAJOS.dtLiquidacion_conceptos_porcentaje.Rows.Find(Codigo)
        If Not dr Is Nothing Then badmitido = True
        dr = M_LEGAJOS.dtLiquidacion_conceptos_precio.Rows.Find(Codigo)
        If Not dr Is Nothing Then badmitido = True
        dr = M_LEGAJOS.dtLiquidacion_conceptos_cantidad.Rows.Find(Codigo)
        If Not dr Is Nothing Then badmitido = True
        dr = M_LEGAJOS.dtLiquidacion_conceptos_monto.Rows.Find(Codigo)
        If Not dr Is Nothing Then badmitido = True
        dr = M_LEGAJOS.dtLiquidacion_conceptos_valido.Rows.Find(Codigo)
        If Not dr Is Nothing Then badmitido = True

        ' The mensual, fijo and convenio sources below are consulted only for admitted concepts;
        ' an unadmitted concept falls through to inactive.
        If badmitido Then
            '##########################################################################################
            '##########################################################################################
            '##########################################################################################
            dr = M_LEGAJOS.dtLegajos_conceptos_mensuales_activo.Rows.Find(Codigo)
            If Not dr Is Nothing Then
                __calculo_activo = 4
                _activo = 1
                Return True
            End If
            dr = M_LEGAJOS.dtLegajos_conceptos_mensuales_incluir.Rows.Find(Codigo)
            If Not dr Is Nothing Then
                __calculo_activo = 4
                _activo = 1
                Return True
            End If
            dr = M_LEGAJOS.dtLegajos_conceptos_mensuales_cantidad.Rows.Find(Codigo)
            If Not dr Is Nothing Then
                __calculo_activo = 4
                _activo = 1
                Return True
            End If
            dr = M_LEGAJOS.dtLegajos_conceptos_mensuales_importe.Rows.Find(Codigo)
            If Not dr Is Nothing Then
                __calculo_activo = 4
                _activo = 1
                Return True
            End If
            dr = M_LEGAJOS.dtLegajos_conceptos_mensuales_monto.Rows.Find(Codigo)
            If Not dr Is Nothing Then
                __calculo_activo = 4
                _activo = 1
                Return True
            End If
            dr = M_LEGAJOS.dtLegajos_conceptos_mensuales_porcentaje.Rows.Find(Codigo)
            If Not dr Is Nothing Then
                __calculo_activo = 4
                _activo = 1
                Return True
            End If
            dr = M_LEGAJOS.dtLegajos_conceptos_mensuales_precio.Rows.Find(Codigo)
            If Not dr Is Nothing Then
                __calculo_activo = 4
                _activo = 1
                Return True
            End If
            dr = M_LEGAJOS.dtLegajos_conceptos_mensuales_valido.Rows.Find(Codigo)
            If Not dr Is Nothing Then
                __calculo_activo = 4
                _activo = 1
                Return True
            End If
            '##########################################################################################
            '##########################################################################################
            '##########################################################################################


            dr = M_LEGAJOS.dtLegajos_conceptos_fijos_vigencia.Rows.Find(Codigo)
            If Not dr Is Nothing Then
                ' Builds a zero-padded "year/month" string, so ordinary string comparison with the
                ' stored vigencia strings follows calendar order.
                Dim cl = Format(M_PERIODO.ANIO, "0000") & "/" & Format(M_PERIODO.MES, "00")

                ' If either start vigencia lies after the current period, the concept is inactive.
                ' Missing rows give "0000/00", which never exceeds a padded period. Only the start
                ' is checked here; the end is checked in Incluir.
                If vigencia_conceptos_fijos_desde > cl OrElse vigencia_conceptos_desde > cl Then
                    'Está fuera del rango de vigencia del concepto, entonces no está activo el concepto"
                    _activo = 0
                    Return False
                End If

                __calculo_activo = 5
                _activo = 1
                Return True
            End If
            ' Reached only when the concept has no fijos vigencia row.
            dr = M_LEGAJOS.dtConceptos_convenio.Rows.Find(Codigo)
            If Not dr Is Nothing Then
                __calculo_activo = 6
                _activo = 1
                Return True
            End If
            '##########################################################################################
            '##########################################################################################
            '##########################################################################################
        End If
        ' The 0 is cached, so later calls return False without repeating the lookups until
        ' ResetBuffer.
        _activo = 0
        Return False
    End Function

    Public Function ValorMonto() As Decimal
        ' FALLA_CALCULO is read again after Incluir has run, so the monto path still returns the
        ' MinValue marker if the flag is set by then.
        If FALLA_CALCULO Then Return Decimal.MinValue
        ' An Incluir of 0 overwrites the cache with 0. For example, with Incluir = 0 and 250 in
        ' dtLegajos_conceptos_fijos_monto, ValorMonto returns 0, and a later direct Monto call
        ' also returns 0 until ResetBuffer.
        If Incluir() = 0 Then
            _monto = 0
        Else
            If FALLA_CALCULO Then Return Decimal.MinValue
            _monto = Monto()
        End If
        Return _monto
    End Function

    ''' <summary>
    ''' Order: cache, then 0 if inactive, then manual (1), liquidacion_legajos (2), liquidacion (3),
    ''' mensuales (4) and fijos (5). Each found value is converted from the "monto" column to
    ''' Decimal, so a DBNull there fails the conversion.
    ''' </summary>
    Public Overridable Function Monto() As Decimal
        Dim dr As DataRow
        If _monto <> Decimal.MinValue Then Return _monto
        If Not Activo() Then
            _monto = 0
            Return _monto
        End If
        If _monto_manual <> Decimal.MinValue Then
            __calculo_monto = 1
            _monto = _monto_manual
            If redondear Then _monto = Redondeo51(_monto, 2)
            Return _monto
        End If
        dr = M_LEGAJOS.dtLiquidacion_legajos_conceptos_monto.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_monto = 2
            _monto = dr.Item("monto")
            If redondear Then _monto = Redondeo51(_monto, 2)
            Return _monto
        End If
        dr = M_LEGAJOS.dtLiquidacion_conceptos_monto.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_monto = 3
            _monto = dr.Item("monto")
            If redondear Then _monto = Redondeo51(_monto, 2)
            Return _monto
        End If
        dr = M_LEGAJOS.dtLegajos_conceptos_mensuales_monto.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_monto = 4
            _monto = dr.Item("monto")
            If redondear Then _monto = Redondeo51(_monto, 2)
            Return _monto
        End If
        dr = M_LEGAJOS.dtLegajos_conceptos_fijos_monto.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_monto = 5
            _monto = dr.Item("monto")
            If redondear Then _monto = Redondeo51(_monto, 2)
            Return _monto
        End If
        __calculo_monto = 6
        ' With no source, the MinValue marker is returned and the cache stays unresolved, so every
        ' later call repeats the lookups.
        _monto = Decimal.MinValue
        Return _monto
    End Function

    ''' <summary>
    ''' Same gating as ValorMonto, except FALLA_CALCULO is checked only before Incluir.
    ''' </summary>
    Public Function ValorImporte() As Decimal
        If FALLA_CALCULO Then Return Decimal.MinValue
        If Incluir() = 0 Then
            _importe = 0
        Else
            _importe = Importe()
        End If
        Return _importe
    End Function

    ''' <summary>
    ''' Same source order and codes as Monto, reading the "importe" column and never rounding.
    ''' </summary>
    Public Overridable Function Importe() As Decimal
        Dim dr As DataRow
        If _importe <> Decimal.MinValue Then Return _importe
        If Not Activo() Then
            _importe = 0
            Return _importe
        End If
        If _importe_manual <> Decimal.MinValue Then
            __calculo_importe = 1
            _importe = _importe_manual
            Return _importe
        End If
        dr = M_LEGAJOS.dtLiquidacion_legajos_conceptos_importe.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_importe = 2
            _importe = dr.Item("importe")
            Return _importe
        End If
        dr = M_LEGAJOS.dtLiquidacion_conceptos_importe.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_importe = 3
            _importe = dr.Item("importe")
            Return _importe
        End If
        dr = M_LEGAJOS.dtLegajos_conceptos_mensuales_importe.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_importe = 4
            _importe = dr.Item("importe")
            Return _importe
        End If
        dr = M_LEGAJOS.dtLegajos_conceptos_fijos_importe.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_importe = 5
            _importe = dr.Item("importe")
            Return _importe
        End If
        __calculo_importe = 6
        _importe = Decimal.MinValue
        Return _importe
    End Function

    ''' <summary>
    ''' Forces 0 when Incluir is 0, otherwise delegates to Porcentaje; both paths write the result
    ''' into _porcentaje.
    ''' </summary>
    Public Function ValorPorcentaje() As Decimal
        If FALLA_CALCULO Then Return Decimal.MinValue
        If Incluir() = 0 Then
            _porcentaje = 0
        Else
            _porcentaje = Porcentaje()
        End If
        Return _porcentaje
    End Function

    ''' <summary>
    ''' Same cascade as Importe over the porcentaje tables; the value is taken exactly as stored in
    ''' the column.
    ''' </summary>
    Public Overridable Function Porcentaje() As Decimal
        Dim dr As DataRow
        If _porcentaje <> Decimal.MinValue Then Return _porcentaje
        If Not Activo() Then
            _porcentaje = 0
            Return _porcentaje
        End If
        If _porcentaje_manual <> Decimal.MinValue Then
            __calculo_porcentaje = 1
            _porcentaje = _porcentaje_manual
            Return _porcentaje
        End If
        dr = M_LEGAJOS.dtLiquidacion_legajos_conceptos_porcentaje.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_porcentaje = 2
            _porcentaje = dr.Item("porcentaje")
            Return _porcentaje
        End If
        dr = M_LEGAJOS.dtLiquidacion_conceptos_porcentaje.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_porcentaje = 3
            _porcentaje = dr.Item("porcentaje")
            Return _porcentaje
        End If
        dr = M_LEGAJOS.dtLegajos_conceptos_mensuales_porcentaje.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_porcentaje = 4
            _porcentaje = dr.Item("porcentaje")
            Return _porcentaje
        End If
        dr = M_LEGAJOS.dtLegajos_conceptos_fijos_porcentaje.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_porcentaje = 5
            _porcentaje = dr.Item("porcentaje")
            Return _porcentaje
        End If
        __calculo_porcentaje = 6
        _porcentaje = Decimal.MinValue
        Return _porcentaje
    End Function

    ''' <summary>
    ''' Gated the same way as ValorImporte and caches whatever Precio or the forced 0 gives.
    ''' </summary>
    Public Function ValorPrecio() As Decimal
        If FALLA_CALCULO Then Return Decimal.MinValue
        If Incluir() = 0 Then
            _precio = 0
        Else
            _precio = Precio()
        End If
        Return _precio
    End Function

    ''' <summary>
    ''' Same cascade as Importe over the precio tables, reading the "precio" column.
    ''' </summary>
    Public Overridable Function Precio() As Decimal
        Dim dr As DataRow
        If _precio <> Decimal.MinValue Then Return _precio
        If Not Activo() Then
            _precio = 0
            Return _precio
        End If
        If _precio_manual <> Decimal.MinValue Then
            __calculo_precio = 1
            _precio = _precio_manual
            Return _precio
        End If
        dr = M_LEGAJOS.dtLiquidacion_legajos_conceptos_precio.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_precio = 2
            _precio = dr.Item("precio")
            Return _precio
        End If
        dr = M_LEGAJOS.dtLiquidacion_conceptos_precio.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_precio = 3
            _precio = dr.Item("precio")
            Return _precio
        End If
        dr = M_LEGAJOS.dtLegajos_conceptos_mensuales_precio.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_precio = 4
            _precio = dr.Item("precio")
            Return _precio
        End If
        dr = M_LEGAJOS.dtLegajos_conceptos_fijos_precio.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_precio = 5
            _precio = dr.Item("precio")
            Return _precio
        End If
        __calculo_precio = 6
        _precio = Decimal.MinValue
        Return _precio
    End Function


    ''' <summary>
    ''' Gated the same way as ValorImporte; Cantidad itself also checks FALLA_CALCULO.
    ''' </summary>
    Public Function ValorCantidad() As Decimal

        If FALLA_CALCULO Then Return Decimal.MinValue
        If Incluir() = 0 Then
            _cantidad = 0
        Else
            _cantidad = Cantidad()
        End If
        Return _cantidad
    End Function

    Public Overridable Function Cantidad() As Decimal
        Dim dr As DataRow
        ' Unlike the other resolvers, this returns whatever _cantidad currently holds when
        ' FALLA_CALCULO is set, whether that is a cached number or the MinValue marker.
        If FALLA_CALCULO Then Return _cantidad

        If _cantidad <> Decimal.MinValue Then Return _cantidad

        If Not Activo() Then
            _cantidad = 0
            Return _cantidad
        End If
        If _cantidad_manual <> Decimal.MinValue Then
            __calculo_cantidad = 1
            _cantidad = _cantidad_manual
            Return _cantidad
        End If
        dr = M_LEGAJOS.dtLiquidacion_legajos_conceptos_cantidad.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_cantidad = 2
            _cantidad = dr.Item("cantidad")
            Return _cantidad
        End If
        dr = M_LEGAJOS.dtLiquidacion_conceptos_cantidad.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_cantidad = 3
            _cantidad = dr.Item("cantidad")
            Return _cantidad
        End If
        dr = M_LEGAJOS.dtLegajos_conceptos_mensuales_cantidad.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_cantidad = 4
            _cantidad = dr.Item("cantidad")
            Return _cantidad
        End If
        dr = M_LEGAJOS.dtLegajos_conceptos_fijos_cantidad.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_cantidad = 5
            _cantidad = dr.Item("cantidad")
            Return _cantidad
        End If
        __calculo_cantidad = 6
        _cantidad = Decimal.MinValue
        Return _cantidad
    End Function

    ''' <summary>
    ''' Table values pass through CBool and are stored as 1 or 0. When no source has a row,
    ''' __calculo_valido becomes 6 and the returned _valido is still Int16.MinValue, so callers
    ''' receive the marker and nothing is cached.
    ''' </summary>
    Public Overridable Function Valido() As Int16
        Dim dr As DataRow
        If _valido <> Int16.MinValue Then Return _valido
        If Not Activo() Then
            _valido = 0
            Return _valido
        End If
        If _valido_manual <> Int16.MinValue Then
            __calculo_valido = 1
            _valido = _valido_manual
            Return _valido
        End If
        dr = M_LEGAJOS.dtLiquidacion_legajos_conceptos_valido.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_valido = 2
            _valido = If(CBool(dr.Item("valido")), 1, 0)
            Return _valido
        Else
            dr = M_LEGAJOS.dtLiquidacion_conceptos_valido.Rows.Find(Codigo)
            If Not dr Is Nothing Then
                __calculo_valido = 3
                _valido = If(CBool(dr.Item("valido")), 1, 0)
                Return _valido
            End If

            dr = M_LEGAJOS.dtLegajos_conceptos_mensuales_valido.Rows.Find(Codigo)
            If Not dr Is Nothing Then
                __calculo_valido = 4
                _valido = If(CBool(dr.Item("valido")), 1, 0)
                Return _valido
            End If

            dr = M_LEGAJOS.dtLegajos_conceptos_fijos_valido.Rows.Find(Codigo)
            If Not dr Is Nothing Then
                __calculo_valido = 5
                _valido = If(CBool(dr.Item("valido")), 1, 0)
                Return _valido
            End If

            __calculo_valido = 6

            Return _valido
        End If
    End Function
    ''' <summary>
    ''' Uses the same cascade and CBool mapping as Valido. After the four table levels, an expired
    ''' vigencia forces 0; otherwise the MinValue marker is returned.
    ''' </summary>
    Public Overridable Function Incluir() As Int16
        Dim dr, dr2, dr3, dr4 As DataRow
        If _incluir <> Int16.MinValue Then Return _incluir
        If Not Activo() Then
            _incluir = 0
            Return _incluir
        End If
        If _incluir_manual <> Int16.MinValue Then
            __calculo_incluir = 1
            _incluir = _incluir_manual
            Return _incluir
        End If

        dr = M_LEGAJOS.dtLiquidacion_legajos_conceptos_incluir.Rows.Find(Codigo)
        If Not dr Is Nothing Then
            __calculo_incluir = 2
            _incluir = If(CBool(dr.Item("incluir")), 1, 0)
            Return _incluir
        End If
        dr2 = M_LEGAJOS.dtLiquidacion_conceptos_incluir.Rows.Find(Codigo)
        If Not dr2 Is Nothing Then
            __calculo_incluir = 3
            _incluir = If(CBool(dr2.Item("incluir")), 1, 0)
            Return _incluir
        End If

        dr3 = M_LEGAJOS.dtLegajos_conceptos_mensuales_incluir.Rows.Find(Codigo)
        If Not dr3 Is Nothing Then
            __calculo_incluir = 4
            _incluir = If(CBool(dr3.Item("incluir")), 1, 0)
            Return _incluir
        End If

        dr4 = M_LEGAJOS.dtLegajos_conceptos_fijos_incluir.Rows.Find(Codigo)
        If Not dr4 Is Nothing Then
            __calculo_incluir = 5
            _incluir = If(CBool(dr4.Item("incluir")), 1, 0)
            Return _incluir
        End If

        ' Missing vigencia rows give "9999/99", which no padded period exceeds, so those checks
        ' pass when no row exists.
        Dim cl = Format(M_PERIODO.ANIO, "0000") & "/" & Format(M_PERIODO.MES, "00")
        ' A period past the fijos end vigencia excludes the concept and caches the 0, without
        ' setting __calculo_incluir.
        If vigencia_conceptos_fijos_hasta < cl Then
            'No tiene que incluirlo si está pasado de la vigencia
            _incluir = 0
            Return _incluir
        End If

        If vigencia_conceptos_hasta < cl Then
            'No tiene que incluirlo si está pasado de la vigencia
            _incluir = 0
            Return _incluir
        End If

        ' Returning Int16.MinValue here means "included" to the Valor* wrappers, because only an
        ' exact 0 zeroes them. For example, with no include rows and default vigencias,
        ' ValorImporte goes on to call Importe.
        __calculo_incluir = 6

        Return _incluir
    End Function

    ''' <summary>
    ''' Prefers the per-legajo fijos vigencia row and otherwise reads dtConceptos, so the concept
    ''' needs a dtConceptos row whenever no fijos row exists, or the Item call on Nothing fails.
    ''' </summary>
    Public ReadOnly Property DESDE As String
        Get
            Dim desde_ As String = ""

            Dim dr2 As DataRow
            dr2 = M_LEGAJOS.dtLegajos_conceptos_fijos_vigencia.Rows.Find(Codigo)
            If Not IsNothing(dr2) Then
                desde_ = dr2.Item("desde").ToString
            Else
                Dim dra = M_MODULE1.dtConceptos.Rows.Find(Codigo)
                desde_ = dra.Item("desde").ToString
            End If

            Return desde_
        End Get
    End Property

    ''' <summary>
    ''' Uses the same source preference and precondition as DESDE, reading the "hasta" column.
    ''' </summary>
    Public ReadOnly Property HASTA As String
        Get
            Dim hasta_ As String = ""

            Dim dr2 As DataRow
            dr2 = M_LEGAJOS.dtLegajos_conceptos_fijos_vigencia.Rows.Find(Codigo)
            If Not IsNothing(dr2) Then
                hasta_ = dr2.Item("hasta").ToString
            Else
                Dim dra = M_MODULE1.dtConceptos.Rows.Find(Codigo)
                hasta_ = dra.Item("hasta").ToString
            End If

            Return hasta_

        End Get
    End Property

    'Vigencia de los conceptos estandar x codigo
    ReadOnly Property vigencia_conceptos_desde() As String
        Get
            ' The getter assigns to the property name, which serves as its return value. A missing
            ' dtConceptos row yields "0000/00", the lowest padded period.
            Dim dr3 As DataRow

            dr3 = M_MODULE1.dtConceptos.Rows.Find(Codigo)
            If Not IsNothing(dr3) Then
                vigencia_conceptos_desde = dr3.Item("desde").ToString
            Else
                vigencia_conceptos_desde = "0000/00"
            End If
        End Get
    End Property

    ReadOnly Property vigencia_conceptos_hasta() As String
        Get
            ' A missing row yields "9999/99", so the end check in Incluir passes.
            Dim dr3 As DataRow

            dr3 = M_MODULE1.dtConceptos.Rows.Find(Codigo)
            If Not IsNothing(dr3) Then
                vigencia_conceptos_hasta = dr3.Item("hasta").ToString
            Else
                vigencia_conceptos_hasta = "9999/99"
            End If
        End Get
    End Property

    'Vigencia de los conceptos fijos estándar x código
    ReadOnly Property vigencia_conceptos_fijos_desde() As String
        Get
            ' Per-legajo start vigencia, compared against the current period in Activo; "0000/00"
            ' when there is no row.
            Dim dr3 As DataRow

            dr3 = M_LEGAJOS.dtLegajos_conceptos_fijos_vigencia.Rows.Find(Codigo)
            If Not IsNothing(dr3) Then
                vigencia_conceptos_fijos_desde = dr3.Item("desde").ToString
            Else
                vigencia_conceptos_fijos_desde = "0000/00"
            End If
        End Get
    End Property

    ReadOnly Property vigencia_conceptos_fijos_hasta() As String
        Get
            ' Per-legajo end vigencia used by Incluir; "9999/99" when there is no row.
            Dim dr3 As DataRow

            dr3 = M_LEGAJOS.dtLegajos_conceptos_fijos_vigencia.Rows.Find(Codigo)
            If Not IsNothing(dr3) Then
                vigencia_conceptos_fijos_hasta = dr3.Item("hasta").ToString
            Else
                vigencia_conceptos_fijos_hasta = "9999/99"
            End If
        End Get
    End Property

    ReadOnly Property vigencia_conceptos_fijos_mensaje() As String
        Get
            ' Returns the stored "mensaje" text for the fijos vigencia row, or an empty string
            ' when there is none.
            Dim dr3 As DataRow

            dr3 = M_LEGAJOS.dtLegajos_conceptos_fijos_vigencia.Rows.Find(Codigo)

            If Not IsNothing(dr3) Then
                vigencia_conceptos_fijos_mensaje = dr3.Item("mensaje").ToString
            Else
                vigencia_conceptos_fijos_mensaje = ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Restores every cached value to its MinValue marker so the next resolver call reads the
    ''' tables again. Manual values and the __calculo_ source codes are kept.
    ''' </summary>
    Public Sub ResetBuffer()
        _importe = Decimal.MinValue
        _porcentaje = Decimal.MinValue
        _precio = Decimal.MinValue
        _cantidad = Decimal.MinValue
        _monto = Decimal.MinValue
        _incluir = Int16.MinValue
        _valido = Int16.MinValue
        _activo = Int16.MinValue

        bref_importe = False
        bref_porcentaje = False
        bref_precio = False
        bref_cantidad = False
        bref_monto = False
        bref_incluir = False
        bref_valido = False

    End Sub

    ''' <summary>
    ''' Clears the manual values only. Values already resolved from them stay cached until
    ''' ResetBuffer runs.
    ''' </summary>
    Public Sub ResetValoresManuales()
        _incluir_manual = Int16.MinValue
        _valido_manual = Int16.MinValue
        _importe_manual = Decimal.MinValue
        _porcentaje_manual = Decimal.MinValue
        _precio_manual = Decimal.MinValue
        _cantidad_manual = Decimal.MinValue
        _monto_manual = Decimal.MinValue
        _activo_manual = Int16.MinValue
    End Sub

    ''' <summary>
    ''' Finds another concept by its code's string form and returns its ValorImporte, which may
    ''' start that concept's own resolution chain. An unknown code raises error vbObjectError + 513.
    ''' </summary>
    Public Function IMP(pCodigo As Integer) As Decimal
        If ColeccionConceptosLiquidacion.Contains(pCodigo.ToString) Then
            Return CType(ColeccionConceptosLiquidacion.Item(pCodigo.ToString), ClassConceptoLiquidacion).ValorImporte
        Else
            Err.Raise(vbObjectError + 513, "Librería de Código estático", "El concepto al que se hace referencia no existe.")
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same lookup and error as IMP, returning the other concept's ValorPorcentaje.
    ''' </summary>
    Public Function POR(pCodigo As Integer) As Decimal
        If ColeccionConceptosLiquidacion.Contains(pCodigo.ToString) Then
            Return CType(ColeccionConceptosLiquidacion.Item(pCodigo.ToString), ClassConceptoLiquidacion).ValorPorcentaje
        Else
            Err.Raise(vbObjectError + 513, "Librería de Código estático", "El concepto al que se hace referencia no existe.")
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same lookup and error as IMP, returning the other concept's ValorPrecio.
    ''' </summary>
    Public Function PRE(pCodigo As Integer) As Decimal
        If ColeccionConceptosLiquidacion.Contains(pCodigo.ToString) Then
            Return CType(ColeccionConceptosLiquidacion.Item(pCodigo.ToString), ClassConceptoLiquidacion).ValorPrecio
        Else
            Err.Raise(vbObjectError + 513, "Librería de Código estático", "El concepto al que se hace referencia no existe.")
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same lookup and error as IMP, returning the other concept's ValorCantidad.
    ''' </summary>
    Public Function CAN(pCodigo As Integer) As Decimal
        If ColeccionConceptosLiquidacion.Contains(pCodigo.ToString) Then
            Return CType(ColeccionConceptosLiquidacion.Item(pCodigo.ToString), ClassConceptoLiquidacion).ValorCantidad
        Else
            Err.Raise(vbObjectError + 513, "Librería de Código estático", "El concepto al que se hace referencia no existe.")
            Return Nothing
        End If
    End Function


    ''' <summary>
    ''' Reads the column named "SICOSS_TIPOREM" followed by i; for example, i = 3 reads
    ''' SICOSS_TIPOREM3. The value is converted to Boolean implicitly, and a dtConceptos row for
    ''' Codigo must exist.
    ''' </summary>
    Public Function sicoss_ri(i As Byte) As Boolean
        Dim dr As DataRow
        dr = M_MODULE1.dtConceptos.Rows.Find(Codigo)
        Return dr.Item("SICOSS_TIPOREM" & i.ToString.Trim)
    End Function


    ''' <summary>
    ''' The base returns Nothing, so callers get a copy only from a subclass override.
    ''' </summary>
    Public Overridable Function Clone() As ClassConceptoLiquidacion
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies the manual values and the cached results into o, so o answers with the same values
    ''' without table lookups. Descriptive fields, __calculo_ codes and bref_ flags are not copied.
    ''' </summary>
    Protected Sub CopiarA(o As ClassConceptoLiquidacion)
        o._importe_manual = Me._importe_manual
        o._porcentaje_manual = Me._porcentaje_manual
        o._precio_manual = Me._precio_manual
        o._cantidad_manual = Me._cantidad_manual
        o._monto_manual = Me._monto_manual

        o._valido_manual = Me._valido_manual
        o._incluir_manual = Me._incluir_manual

        o._activo_manual = Me._activo_manual

        o._importe = Me._importe
        o._porcentaje = Me._porcentaje
        o._precio = Me._precio
        o._cantidad = Me._cantidad
        o._monto = Me._monto

        o._valido = Me._valido
        o._incluir = Me._incluir

        'Agregado para hacer más rápido el loop
        o._incluir = Me._incluir
        ' Copying _activo as well keeps o from re-running the Activo lookup chain.
        o._activo = Me._activo

    End Sub

End Class
