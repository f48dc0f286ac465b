' Computes amount totals for the shared LEGAJO from two sources: the in-memory
' ColeccionConceptosLiquidacion of ClassConceptoLiquidacion entries, and stored rows of
' LIQUIDACIONES_RECIBOS_CONCEPTOS read with SqlClient. Many public names are thin wrappers that
' fix a TiposConceptoENUM, a TiposDejosEnum or a code range. They hand off to private helpers such
' as TOTTIPO, TOTRANGO, TOTDJ, TMTIPO and TPTIPO, and formulas like NETO, BRUTO and COMPROMISO
' combine those helpers. The in-memory loops test the shared FALLA_CALCULO flag as they go. Each
' database function opens its own connection from CADENA_CONEXION_SQLSERVER(Integer.MinValue) and
' filters by an ANIO and MES that are either passed in or taken from the shared values. The
' collection and the shared LEGAJO, ANIO and MES must be set before any of these functions is
' called.
Imports System.Data.SqlClient
Imports BrimeLin.Module1
Imports BrareTor.Module2
Imports Melrilia_Tipos_SM.mTipos

Public Module M_CONCEPTOS
  ''' <summary>
  ''' Holds ClassConceptoLiquidacion items keyed by the concept code written as a decimal string,
  ''' because CON looks entries up with Codigo.ToString. This module never creates it, so it must be
  ''' assigned and filled before any in-memory total runs. The For Each loops cast every item to
  ''' ClassConceptoLiquidacion, so an item of any other kind makes them throw.
  ''' </summary>
  Public ColeccionConceptosLiquidacion As Microsoft.VisualBasic.Collection

  ''' <summary>
  ''' Returns the ValorMonto of the one entry whose key is the code's text; for example, Codigo 105
  ''' looks up the key "105". When no entry has that key, Err.Raise throws with the given number and
  ''' source, so a wrong code reaches the caller as an error and not as a silent zero.
  ''' </summary>
  Public Function CON(ByVal Codigo As Integer) As Decimal
    If ColeccionConceptosLiquidacion.Contains(Codigo.ToString) Then
      CON = DirectCast(ColeccionConceptosLiquidacion.Item(Codigo.ToString), ClassConceptoLiquidacion).ValorMonto
    Else
      Err.Raise(-2147220991, "Librería de Código estático", "El concepto al que se hace referencia no existe.")
      CON = 0
    End If
  End Function

  ''' <summary>
  ''' Adds CON for each code in the order given; for example, SCON(100, 200) with amounts 1500 and
  ''' 300 gives 1800. With no arguments it returns 0, and a code missing from the collection raises
  ''' through CON and ends the sum.
  ''' </summary>
  Public Function SCON(ByVal ParamArray Parametros() As Integer) As Decimal
    SCON = 0
    Dim Concepto As Integer
    For Each Concepto In Parametros
      SCON = SCON + CON(Concepto)
      ' Once FALLA_CALCULO is set the loop stops, and the partial sum so far is returned with no
      ' marker value.
      If FALLA_CALCULO Then Exit For
    Next
  End Function

  ''' <summary>
  ''' Uses the shared ANIO and MES, so it reads the stored rows of the period already selected
  ''' elsewhere.
  ''' </summary>
  Public Function TMCON(ByVal codigo As Long) As Decimal
    Return TMCON(codigo, ANIO, MES)
  End Function

  ''' <summary>
  ''' Sums MONTO of stored rows for the shared LEGAJO, the given period and the given code. ISNULL
  ''' turns the NULL of an empty match into 0, so a code with no rows gives 0 and not an error. Each
  ''' call opens and closes its own connection.
  ''' </summary>
  Public Function TMCON(ByVal codigo As Long, ByVal anio As Short, ByVal mes As Short) As Decimal
    TMCON = 0
    Using SqlConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      SqlConnection.Open()
      Using SqlCommand As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) AS SUMA " &
                                                   "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                                   "WHERE ANIO = @ANIO AND MES = @MES " &
                                                   "AND LEGAJO = @LEGAJO " &
                                                   "AND CODIGO = @CODIGO", SqlConnection)
        SqlCommand.Parameters.AddWithValue("@ANIO", anio)
        SqlCommand.Parameters.AddWithValue("@MES", mes)
        SqlCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
        SqlCommand.Parameters.AddWithValue("@CODIGO", codigo)
        ' ExecuteScalar returns an Object, and the assignment converts it to Decimal implicitly.
        TMCON = SqlCommand.ExecuteScalar()
      End Using
    End Using
  End Function

  ''' <summary>
  ''' Calls TMCON once per code for the shared period, so n codes mean n separate connections and
  ''' queries, and FALLA_CALCULO is not consulted. For example, STMCON(10, 20) with stored sums 400
  ''' and 250 gives 650.
  ''' </summary>
  Public Function STMCON(ByVal ParamArray Parametros() As Long) As Decimal
    STMCON = 0
    Dim codigo As Long
    For Each codigo In Parametros
      STMCON = STMCON + TMCON(codigo)
    Next
  End Function

  ''' <summary>
  ''' Private counterpart of TMCON that filters on the TIPO column instead of CODIGO. The enum goes
  ''' to AddWithValue as is, while TPTIPO converts it with CByte first.
  ''' </summary>
  Private Function TMTIPO(ByVal anio As Short,
                          ByVal mes As Short,
                          ByVal tipo As TiposConceptoENUM) As Decimal
    TMTIPO = 0
    Using SqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      SqlConnection.Open()
      Using SqlCommand As New SqlCommand("SELECT ISNULL(SUM(MONTO), 0) AS SUMA " &
                                         "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                         "WHERE ANIO = @ANIO AND MES = @MES " &
                                         "AND LEGAJO = @LEGAJO " &
                                         "AND TIPO = @TIPO", SqlConnection)
        SqlCommand.Parameters.AddWithValue("@ANIO", anio)
        SqlCommand.Parameters.AddWithValue("@MES", mes)
        SqlCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
        SqlCommand.Parameters.AddWithValue("@TIPO", tipo)
        TMTIPO = SqlCommand.ExecuteScalar()
      End Using
    End Using
  End Function

  ''' <summary>
  ''' Shortcut that uses the shared ANIO and MES; TMNT relies on it.
  ''' </summary>
  Private Function TMTIPO(ByVal tipo As TiposConceptoENUM) As Decimal
    Return TMTIPO(ANIO, MES, tipo)
  End Function

  ''' <summary>
  ''' Sums MONTO of one code for the shared LEGAJO over a range of periods given as text. Both
  ''' bounds are inclusive and are compared as strings, so they must have the same shape the query
  ''' builds.
  ''' </summary>
  Public Function TPCON(ByVal Codigo As Long,
                        ByVal desde As String,
                        ByVal hasta As String) As Decimal

    TPCON = 0

    Using SqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
    SqlConnection.Open()

    ' The query rebuilds each row's period as the year text, a slash and the month padded to two
    ' digits, so MES 3 becomes '03'. Text comparison orders periods only when the bounds are
    ' padded the same way. A hasta written with month '3' also lets months 10 to 12 of that year
    ' through, because '1' sorts before '3'.
    Dim SqlCommand As New SqlCommand("SELECT SUM(MONTO) AS SUMA " &
                     "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                     "WHERE LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) >= @DESDE AND " &
                     "LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) <= @HASTA AND " &
                     "LEGAJO = @LEGAJO AND CODIGO = @CODIGO", SqlConnection)
    ' A Nothing bound is sent as String.Empty, so each parameter always carries a string value.
    SqlCommand.Parameters.AddWithValue("@DESDE", If(desde, String.Empty))
    SqlCommand.Parameters.AddWithValue("@HASTA", If(hasta, String.Empty))
    SqlCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
    SqlCommand.Parameters.AddWithValue("@CODIGO", Codigo)
    Dim SqlDataReader As SqlDataReader = SqlCommand.ExecuteReader

    ' SUM without ISNULL gives NULL when no row matches, and the reader returns it as DBNull,
    ' whose text is empty. That case and a missing row therefore both leave the result at 0.
    If SqlDataReader.Read Then
      If SqlDataReader("suma").ToString <> "" Then
        TPCON = Decimal.Parse(SqlDataReader("suma").ToString)
      Else
        TPCON = 0
      End If
    Else
      TPCON = 0
    End If

    SqlDataReader.Close()
    End Using

  End Function

  ''' <summary>
  ''' Combines stored totals of the shared period by tipo. It adds Remunerativo, Sujeto_a_Aportes,
  ''' No_Remunerativo, Reintegro_Descuento and Aporte_Patronal, and subtracts Descuento and
  ''' Reintegro_Tickets. This is NETO's formula over stored rows, and it runs seven queries on seven
  ''' connections. For example, 1000 - 150 + 0 + 0 + 0 + 200 - 50 = 1000.
  ''' </summary>
  Public Function TMNT() As Decimal
    Return TMTIPO(TiposConceptoENUM.Remunerativo) -
           TMTIPO(TiposConceptoENUM.Descuento) +
           TMTIPO(TiposConceptoENUM.Sujeto_a_Aportes) +
           TMTIPO(TiposConceptoENUM.No_Remunerativo) +
           TMTIPO(TiposConceptoENUM.Reintegro_Descuento) +
           TMTIPO(TiposConceptoENUM.Aporte_Patronal) -
           TMTIPO(TiposConceptoENUM.Reintegro_Tickets)
  End Function

  ''' <summary>
  ''' Same range query as TPCON, but filtered on TIPO, with the enum sent as a byte. The text-period
  ''' rules of TPCON apply to desde and hasta here too.
  ''' </summary>
  Private Function TPTIPO(ByVal tipo As TiposConceptoENUM,
                          ByVal desde As String,
                          ByVal hasta As String) As Decimal
    TPTIPO = 0

    Using SqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
    SqlConnection.Open()

    Dim SqlCommand As New SqlCommand("SELECT SUM(MONTO) AS SUMA " &
                     "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                     "WHERE LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) >= @DESDE AND " &
                     "LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) <= @HASTA AND " &
                     "LEGAJO = @LEGAJO AND " &
                     "TIPO = @TIPO", SqlConnection)
    SqlCommand.Parameters.AddWithValue("@DESDE", If(desde, String.Empty))
    SqlCommand.Parameters.AddWithValue("@HASTA", If(hasta, String.Empty))
    SqlCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
    SqlCommand.Parameters.AddWithValue("@TIPO", CByte(tipo))
    Dim SqlDataReader As SqlDataReader = SqlCommand.ExecuteReader

    If SqlDataReader.Read Then
      If SqlDataReader("suma").ToString <> "" Then
        TPTIPO = Decimal.Parse(SqlDataReader("suma").ToString)
      Else
        TPTIPO = 0
      End If
    Else
      TPTIPO = 0
    End If

    SqlDataReader.Close()
    End Using

  End Function

  ''' <summary>
  ''' TPRE through TPOT each fix one TiposConceptoENUM value and pass the text period bounds
  ''' straight to TPTIPO.
  ''' </summary>
  Public Function TPRE(ByVal desde As String,
                       ByVal hasta As String) As Decimal
    Return TPTIPO(TiposConceptoENUM.Remunerativo, desde, hasta)
  End Function

  Public Function TPDS(ByVal desde As String,
                       ByVal hasta As String) As Decimal
    Return TPTIPO(TiposConceptoENUM.Descuento, desde, hasta)
  End Function

  Public Function TPSA(ByVal desde As String,
                       ByVal hasta As String) As Decimal
    Return TPTIPO(TiposConceptoENUM.Sujeto_a_Aportes, desde, hasta)
  End Function

  Public Function TPNR(ByVal desde As String,
                       ByVal hasta As String) As Decimal
    Return TPTIPO(TiposConceptoENUM.No_Remunerativo, desde, hasta)
  End Function

  Public Function TPRD(ByVal desde As String,
                       ByVal hasta As String) As Decimal
    Return TPTIPO(TiposConceptoENUM.Reintegro_Descuento, desde, hasta)
  End Function

  Public Function TPAF(ByVal desde As String,
                       ByVal hasta As String) As Decimal
    Return TPTIPO(TiposConceptoENUM.Aporte_Patronal, desde, hasta)
  End Function

  Public Function TPRT(ByVal desde As String,
                       ByVal hasta As String) As Decimal
    Return TPTIPO(TiposConceptoENUM.Reintegro_Tickets, desde, hasta)
  End Function

  Public Function TPCT(ByVal desde As String,
                       ByVal hasta As String) As Decimal
    Return TPTIPO(TiposConceptoENUM.Cooperativa_Tickets, desde, hasta)
  End Function

  Public Function TPPS(ByVal desde As String,
                       ByVal hasta As String) As Decimal
    Return TPTIPO(TiposConceptoENUM.Prima_SAC, desde, hasta)
  End Function

  Public Function TPNT(ByVal desde As String,
                       ByVal hasta As String) As Decimal
    Return TPTIPO(TiposConceptoENUM.No_Titulo, desde, hasta)
  End Function

  Public Function TPOT(ByVal desde As String,
                       ByVal hasta As String) As Decimal
    Return TPTIPO(TiposConceptoENUM.Otro_Titulo, desde, hasta)
  End Function

  ''' <summary>
  ''' TOTRE through TOTOT each total one tipo over the in-memory collection through TOTTIPO. Their
  ''' results therefore reflect the current calculation, not stored rows.
  ''' </summary>
  Public Function TOTRE() As Decimal
    Return TOTTIPO(TiposConceptoENUM.Remunerativo)
  End Function

  Public Function TOTDS() As Decimal
    Return TOTTIPO(TiposConceptoENUM.Descuento)
  End Function

  Public Function TOTSA() As Decimal
    Return TOTTIPO(TiposConceptoENUM.Sujeto_a_Aportes)
  End Function

  Public Function TOTNR() As Decimal
    Return TOTTIPO(TiposConceptoENUM.No_Remunerativo)
  End Function

  Public Function TOTRD() As Decimal
    Return TOTTIPO(TiposConceptoENUM.Reintegro_Descuento)
  End Function

  Public Function TOTAF() As Decimal
    Return TOTTIPO(TiposConceptoENUM.Aporte_Patronal)
  End Function

  Public Function TOTRT() As Decimal
    Return TOTTIPO(TiposConceptoENUM.Reintegro_Tickets)
  End Function

  Public Function TOTCT() As Decimal
    Return TOTTIPO(TiposConceptoENUM.Cooperativa_Tickets)
  End Function

  Public Function TOTPS() As Decimal
    Return TOTTIPO(TiposConceptoENUM.Prima_SAC)
  End Function

  Public Function TOTNT() As Decimal
    Return TOTTIPO(TiposConceptoENUM.No_Titulo)
  End Function

  Public Function TOTOT() As Decimal
    Return TOTTIPO(TiposConceptoENUM.Otro_Titulo)
  End Function

  ''' <summary>
  ''' Walks the whole collection and adds the ValorMonto of every entry of the given tipo; no
  ''' Descuento sign change is needed because the tipo is fixed. The sum goes through Redondeo5 with
  ''' 2 before it is returned.
  ''' </summary>
  Private Function TOTTIPO(ByVal tipo As TiposConceptoENUM) As Decimal
    TOTTIPO = 0
    Dim ConceptoLiq As ClassConceptoLiquidacion
    For Each ConceptoLiq In ColeccionConceptosLiquidacion
      If ConceptoLiq.tipo = tipo Then
        ' ValorMonto is read only for matching entries, and FALLA_CALCULO is checked right after
        ' each read.
        TOTTIPO += ConceptoLiq.ValorMonto()
        ' On failure, -1 replaces the total and is not rounded. NETO, BRUTO, COMPROMISO and
        ' REDONDEO combine these results without testing for that value.
        If FALLA_CALCULO Then Return -1
      End If
    Next
    Return (Redondeo5(TOTTIPO, 2))
  End Function

  ''' <summary>
  ''' Each TOTRGxx function and the two-argument TOTxx overload of the same tipo call TOTRANGO with
  ''' identical arguments, so both names give the same result.
  ''' </summary>
  Public Function TOTRGRE(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.Remunerativo, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTRE(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.Remunerativo, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTRGSA(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.Sujeto_a_Aportes, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTSA(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.Sujeto_a_Aportes, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTRGNR(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.No_Remunerativo, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTNR(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.No_Remunerativo, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTRGDS(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.Descuento, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTDS(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.Descuento, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTRGRT(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.Reintegro_Tickets, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTRT(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.Reintegro_Tickets, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTRGAF(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.Aporte_Patronal, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTAF(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.Aporte_Patronal, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTRGCT(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.Cooperativa_Tickets, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTCT(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.Cooperativa_Tickets, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTRGPS(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.Prima_SAC, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTPS(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.Prima_SAC, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTRGOT(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.Otro_Titulo, codigo_desde, codigo_hasta)
  End Function

  Public Function TOTOT(ByVal codigo_desde As Integer, ByVal codigo_hasta As Integer) As Decimal
    Return TOTRANGO(TiposConceptoENUM.Otro_Titulo, codigo_desde, codigo_hasta)
  End Function

  ''' <summary>
  ''' Works like TOTTIPO but also keeps only entries whose Codigo lies in the inclusive range. For
  ''' example, desde 100 and hasta 199 take codes 100 and 199 and every code between. If desde
  ''' exceeds hasta, nothing matches and the result is 0.
  ''' </summary>
  Private Function TOTRANGO(ByVal tipo As TiposConceptoENUM,
                            ByVal codigo_desde As Integer,
                            ByVal codigo_hasta As Integer) As Decimal
    TOTRANGO = 0
    Dim ConceptoLiq As ClassConceptoLiquidacion
    For Each ConceptoLiq In ColeccionConceptosLiquidacion
      If ConceptoLiq.tipo = tipo Then
        If ConceptoLiq.Codigo >= codigo_desde And ConceptoLiq.Codigo <= codigo_hasta Then
          TOTRANGO += ConceptoLiq.ValorMonto()
          ' -1 marks a failed calculation, as in TOTTIPO.
          If FALLA_CALCULO Then Return -1
        End If
      End If
    Next
    Return (Redondeo5(TOTRANGO, 2))
  End Function

  ''' <summary>
  ''' In-memory net: Remunerativo - Descuento + Sujeto_a_Aportes + No_Remunerativo +
  ''' Reintegro_Descuento + Aporte_Patronal - Reintegro_Tickets. Each TOTTIPO call walks the whole
  ''' collection, so this makes seven passes. For example, the values 1000, 150, 0, 0, 0, 200 and 50
  ''' give 1000.
  ''' </summary>
  Public Function NETO() As Decimal
    Return TOTTIPO(TiposConceptoENUM.Remunerativo) -
           TOTTIPO(TiposConceptoENUM.Descuento) +
           TOTTIPO(TiposConceptoENUM.Sujeto_a_Aportes) +
           TOTTIPO(TiposConceptoENUM.No_Remunerativo) +
           TOTTIPO(TiposConceptoENUM.Reintegro_Descuento) +
           TOTTIPO(TiposConceptoENUM.Aporte_Patronal) -
           TOTTIPO(TiposConceptoENUM.Reintegro_Tickets)
  End Function

  ''' <summary>
  ''' Uses the same first six terms as NETO, but adds Cooperativa_Tickets and Prima_SAC instead of
  ''' subtracting Reintegro_Tickets. With the NETO example and both extra tipos at 0, the result is
  ''' 1050.
  ''' </summary>
  Public Function COMPROMISO() As Decimal
    Return TOTTIPO(TiposConceptoENUM.Remunerativo) -
           TOTTIPO(TiposConceptoENUM.Descuento) +
           TOTTIPO(TiposConceptoENUM.Sujeto_a_Aportes) +
           TOTTIPO(TiposConceptoENUM.No_Remunerativo) +
           TOTTIPO(TiposConceptoENUM.Reintegro_Descuento) +
           TOTTIPO(TiposConceptoENUM.Aporte_Patronal) +
           TOTTIPO(TiposConceptoENUM.Cooperativa_Tickets) +
           TOTTIPO(TiposConceptoENUM.Prima_SAC)
  End Function

  ''' <summary>
  ''' Keeps only the first five NETO terms, so Aporte_Patronal and the ticket tipos are left out.
  ''' The NETO example gives 1000 - 150 = 850.
  ''' </summary>
  Public Function BRUTO() As Decimal
    Return TOTTIPO(TiposConceptoENUM.Remunerativo) -
           TOTTIPO(TiposConceptoENUM.Descuento) +
           TOTTIPO(TiposConceptoENUM.Sujeto_a_Aportes) +
           TOTTIPO(TiposConceptoENUM.No_Remunerativo) +
           TOTTIPO(TiposConceptoENUM.Reintegro_Descuento)
  End Function

  Public Function AF() As Decimal
    Return TOTTIPO(TiposConceptoENUM.Aporte_Patronal)
  End Function

  ''' <summary>
  ''' Sums ValorCantidad, not ValorMonto, of the entries whose tipo_sicoss matches. Unlike TOTTIPO
  ''' there is no Descuento sign change and no Redondeo5, and a set FALLA_CALCULO returns 0 rather
  ''' than -1.
  ''' </summary>
  Public Function TSICOSS(ByVal Tipo As TiposConceptoSicossEnum) As Decimal
    Dim ConceptoLiq As ClassConceptoLiquidacion
    TSICOSS = 0
    For Each ConceptoLiq In ColeccionConceptosLiquidacion
      If ConceptoLiq.tipo_sicoss = Tipo Then
        TSICOSS += ConceptoLiq.ValorCantidad
        If FALLA_CALCULO Then Return 0
      End If
    Next
    Return TSICOSS
  End Function

  ''' <summary>
  ''' TDJRE through TDJCTOS each pick one TiposDejosEnum value for TOTDJ.
  ''' </summary>
  Public Function TDJRE() As Decimal
    Return TOTDJ(TiposDejosEnum.Remuneracion_Dejos)
  End Function

  Public Function TDJNR() As Decimal
    Return TOTDJ(TiposDejosEnum.No_Remunerativo_Dejos)
  End Function

  Public Function TDJSA() As Decimal
    Return TOTDJ(TiposDejosEnum.Integra_SAC)
  End Function

  Public Function TDJAPADHOS() As Decimal
    Return TOTDJ(TiposDejosEnum.Aportes_Adherentes_Ordinaria)
  End Function

  Public Function TDJAPADHSF() As Decimal
    Return TOTDJ(TiposDejosEnum.Aportes_Adherentes_Fatiga)
  End Function

  Public Function TDJAPJU() As Decimal
    Return TOTDJ(TiposDejosEnum.Aportes_Jubilatorios)
  End Function

  Public Function TDJAPOS() As Decimal
    Return TOTDJ(TiposDejosEnum.Aportes_ObraSocial)
  End Function

  Public Function TDJAPSF() As Decimal
    Return TOTDJ(TiposDejosEnum.Aportes_Sin_Afectacion)
  End Function

  Public Function TDJOTRT() As Decimal
    Return TOTDJ(TiposDejosEnum.Otros_Reintegros)
  End Function

  Public Function TDJCTJU() As Decimal
    Return TOTDJ(TiposDejosEnum.Contribucion_Jubilatoria)
  End Function

  Public Function TDJCTOS() As Decimal
    Return TOTDJ(TiposDejosEnum.Contribucion_ObraSocial)
  End Function

  ''' <summary>
  ''' Sums the ValorMonto of entries with the given tipo_dejos, subtracting Descuento entries and
  ''' adding all others. For example, a Remunerativo entry of 800 and a Descuento entry of 120 with
  ''' the same tipo_dejos give 680.
  ''' </summary>
  Private Function TOTDJ(ByVal pTipo_dejos As TiposDejosEnum) As Decimal
    Dim ConceptoLiq As ClassConceptoLiquidacion
    TOTDJ = 0
    For Each ConceptoLiq In ColeccionConceptosLiquidacion
      If ConceptoLiq.tipo_dejos = pTipo_dejos Then
        If ConceptoLiq.tipo <> TiposConceptoENUM.Descuento Then
          TOTDJ += ConceptoLiq.ValorMonto()
        Else
          TOTDJ -= ConceptoLiq.ValorMonto()
        End If
      End If
      ' This check runs after every entry, matching or not, so a flag already set before the call
      ' makes the function return 0 at the first entry.
      If FALLA_CALCULO Then Return 0
    Next
    Return TOTDJ
  End Function

  ''' <summary>
  ''' Each TMxx pair reads stored totals for one tipo through TMTIPO. The two-argument form uses the
  ''' period passed in, and the form without arguments uses the shared ANIO and MES.
  ''' </summary>
  Public Function TMRE(ByVal anio As Short, ByVal mes As Short) As Decimal
    Return TMTIPO(anio, mes, TiposConceptoENUM.Remunerativo)
  End Function

  Public Function TMRE() As Decimal
    Return TMTIPO(ANIO, MES, TiposConceptoENUM.Remunerativo)
  End Function

  Public Function TMDS(ByVal anio As Short, ByVal mes As Short) As Decimal
    Return TMTIPO(anio, mes, TiposConceptoENUM.Descuento)
  End Function

  Public Function TMDS() As Decimal
    Return TMTIPO(ANIO, MES, TiposConceptoENUM.Descuento)
  End Function

  Public Function TMSA(ByVal anio As Short, ByVal mes As Short) As Decimal
    Return TMTIPO(anio, mes, TiposConceptoENUM.Sujeto_a_Aportes)
  End Function

  Public Function TMSA() As Decimal
    Return TMTIPO(ANIO, MES, TiposConceptoENUM.Sujeto_a_Aportes)
  End Function

  Public Function TMNR(ByVal anio As Short, ByVal mes As Short) As Decimal
    Return TMTIPO(anio, mes, TiposConceptoENUM.No_Remunerativo)
  End Function

  Public Function TMNR() As Decimal
    Return TMTIPO(ANIO, MES, TiposConceptoENUM.No_Remunerativo)
  End Function

  Public Function TMRD(ByVal anio As Short, ByVal mes As Short) As Decimal
    Return TMTIPO(anio, mes, TiposConceptoENUM.Reintegro_Descuento)
  End Function

  Public Function TMRD() As Decimal
    Return TMTIPO(ANIO, MES, TiposConceptoENUM.Reintegro_Descuento)
  End Function

  Public Function TMAF(ByVal anio As Short, ByVal mes As Short) As Decimal
    Return TMTIPO(anio, mes, TiposConceptoENUM.Aporte_Patronal)
  End Function

  Public Function TMAF() As Decimal
    Return TMTIPO(ANIO, MES, TiposConceptoENUM.Aporte_Patronal)
  End Function

  Public Function TMRT(ByVal anio As Short, ByVal mes As Short) As Decimal
    Return TMTIPO(anio, mes, TiposConceptoENUM.Reintegro_Tickets)
  End Function

  Public Function TMRT() As Decimal
    Return TMTIPO(ANIO, MES, TiposConceptoENUM.Reintegro_Tickets)
  End Function

  Public Function TMCT(ByVal anio As Short, ByVal mes As Short) As Decimal
    Return TMTIPO(anio, mes, TiposConceptoENUM.Cooperativa_Tickets)
  End Function

  Public Function TMCT() As Decimal
    Return TMTIPO(ANIO, MES, TiposConceptoENUM.Cooperativa_Tickets)
  End Function

  Public Function TMPS(ByVal anio As Short, ByVal mes As Short) As Decimal
    Return TMTIPO(anio, mes, TiposConceptoENUM.Prima_SAC)
  End Function

  Public Function TMPS() As Decimal
    Return TMTIPO(ANIO, MES, TiposConceptoENUM.Prima_SAC)
  End Function

  Public Function TMOT(ByVal anio As Short, ByVal mes As Short) As Decimal
    Return TMTIPO(anio, mes, TiposConceptoENUM.Otro_Titulo)
  End Function

  Public Function TMOT() As Decimal
    Return TMTIPO(ANIO, MES, TiposConceptoENUM.Otro_Titulo)
  End Function

  ''' <summary>
  ''' Returns how much must be added to an in-memory net amount to reach the next multiple of
  ''' 1/10^d. It returns 0 when the amount already sits on a multiple or is negative. The net
  ''' computed here leaves out Reintegro_Descuento, which NETO includes.
  ''' </summary>
  Public Function REDONDEO(Optional ByVal d As Integer = 0) As Decimal
    Dim nro_red As Decimal
    nro_red = TOTRE() - TOTDS() + TOTSA() + TOTNR() + TOTAF() - TOTRT()
    ' Truncates toward zero at d decimals: the sign times the whole part of |x|·10^d, divided back
    ' by 10^d. Because 10 ^ d is a Double, this step runs in Double arithmetic. For example, d = 2
    ' with 10.567 gives 10.56, and d = 0 with -5.3 gives -5.
    REDONDEO = Math.Sign(nro_red) * Int(Math.Abs(nro_red) * 10 ^ d) / 10 ^ d
    ' The gap is one step, 1/10^d, minus the cut-off fraction, and it is kept only when it is
    ' under one step. With d = 0, 1234.30 gives 1 - 0.30 = 0.70, while 1234.00 gives 1, which is
    ' not under 1, so 0. With d = 0, -5.3 gives 1 - (-0.3) = 1.3, so 0. With d = 2, 10.567 gives
    ' 0.01 - 0.007 = 0.003.
    REDONDEO = IIf(((1 / 10 ^ d) - (nro_red - REDONDEO) < 1 / 10 ^ d), (1 / 10 ^ d) - (nro_red - REDONDEO), 0)
  End Function

#Region "CsJ"
  ''' <summary>
  ''' Hands SSI the test RISU(i) &lt; NRTSU(i) together with both values, setting the in-memory RISU
  ''' total against the room NRTSU finds left under SICOSS_TOPERM(i) in stored rows. Each function
  ''' appears twice in the expression, so NRTSU runs its query twice per call.
  ''' </summary>
  Public Function SUIM(ByVal i As Byte) As Decimal
    Return SSI((RISU(i) < NRTSU(i)), RISU(i), NRTSU(i))
  End Function

  ''' <summary>
  ''' Same pattern for the tipo_sicoss 11 totals, with RISA set against NRTSA.
  ''' </summary>
  Public Function SAIM(ByVal i As Byte) As Decimal
    Return SSI((RISA(i) < NRTSA(i)), RISA(i), NRTSA(i))
  End Function

  ''' <summary>
  ''' Same pattern for the tipo_sicoss 14 totals, with RIVA set against NRTVA.
  ''' </summary>
  Public Function VAIM(ByVal i As Byte) As Decimal
    Return SSI((RIVA(i) < NRTVA(i)), RIVA(i), NRTVA(i))
  End Function

  ''' <summary>
  ''' tipo_sicoss 0 has no NRT counterpart, so the in-memory RIOT total comes back unchanged.
  ''' </summary>
  Public Function OTIM(ByVal i As Byte) As Decimal
    Return RIOT(i)
  End Function

  ''' <summary>
  ''' Totals in-memory entries whose sicoss_ri(i) is true and whose tipo_sicoss is 3, 10, 12, 13, 17
  ''' or 18, subtracting Descuento entries. NRTSU and TMRISU use the same set of tipo_sicoss values,
  ''' so a change here needs the same change there to keep the totals comparable.
  ''' </summary>
  Private Function RISU(ByVal i As Byte) As Decimal
    Dim MiConceptoLiq As ClassConceptoLiquidacion
    RISU = 0
    For Each MiConceptoLiq In ColeccionConceptosLiquidacion
      If MiConceptoLiq.sicoss_ri(i) And (MiConceptoLiq.tipo_sicoss = 10 Or
                                         MiConceptoLiq.tipo_sicoss = 12 Or
                                         MiConceptoLiq.tipo_sicoss = 13 Or
                                         MiConceptoLiq.tipo_sicoss = 17 Or
                                         MiConceptoLiq.tipo_sicoss = 18 Or
                                         MiConceptoLiq.tipo_sicoss = 3) Then
        If MiConceptoLiq.tipo <> TiposConceptoENUM.Descuento Then
          RISU += MiConceptoLiq.ValorMonto
        Else
          RISU -= MiConceptoLiq.ValorMonto
        End If
        ' On FALLA_CALCULO the loop ends and the partial sum is returned, without the -1 marker
        ' TOTTIPO uses.
        If FALLA_CALCULO Then Exit For
      End If
    Next
  End Function

  ''' <summary>
  ''' Same walk as RISU, limited to tipo_sicoss 11; this one is Public while RISU is Private.
  ''' </summary>
  Public Function RISA(ByVal i As Byte) As Decimal
    Dim MiConceptoLiq As ClassConceptoLiquidacion
    RISA = 0
    For Each MiConceptoLiq In ColeccionConceptosLiquidacion
      If MiConceptoLiq.sicoss_ri(i) And (MiConceptoLiq.tipo_sicoss = 11) Then
        If MiConceptoLiq.tipo <> TiposConceptoENUM.Descuento Then
          RISA += MiConceptoLiq.ValorMonto
        Else
          RISA -= MiConceptoLiq.ValorMonto
        End If
        If FALLA_CALCULO Then Exit For
      End If
    Next
  End Function

  ''' <summary>
  ''' Same walk as RISU, limited to tipo_sicoss 14.
  ''' </summary>
  Public Function RIVA(ByVal i As Byte) As Decimal
    Dim MiConceptoLiq As ClassConceptoLiquidacion
    RIVA = 0
    For Each MiConceptoLiq In ColeccionConceptosLiquidacion
      If MiConceptoLiq.sicoss_ri(i) And (MiConceptoLiq.tipo_sicoss = 14) Then
        If MiConceptoLiq.tipo <> TiposConceptoENUM.Descuento Then
          RIVA += MiConceptoLiq.ValorMonto
        Else
          RIVA -= MiConceptoLiq.ValorMonto
        End If
        If FALLA_CALCULO Then Exit For
      End If
    Next
  End Function

  ''' <summary>
  ''' Same walk as RISU, limited to tipo_sicoss 0.
  ''' </summary>
  Public Function RIOT(ByVal i As Byte) As Decimal
    Dim MiConceptoLiq As ClassConceptoLiquidacion
    RIOT = 0
    For Each MiConceptoLiq In ColeccionConceptosLiquidacion
      If MiConceptoLiq.sicoss_ri(i) And (MiConceptoLiq.tipo_sicoss = 0) Then
        If MiConceptoLiq.tipo <> TiposConceptoENUM.Descuento Then
          RIOT += MiConceptoLiq.ValorMonto
        Else
          RIOT -= MiConceptoLiq.ValorMonto
        End If
        If FALLA_CALCULO Then Exit For
      End If
    Next
  End Function

  ''' <summary>
  ''' Finds how much of SICOSS_TOPERM(i) is left after the signed stored amounts of the shared
  ''' period and LEGAJO for the tipo_sicoss set RISU uses. For example, a cap of 5000 with 3200
  ''' stored leaves 1800, and 6000 stored leaves 0, never a negative value. The Decimal result is
  ''' widened to Double on return.
  ''' </summary>
  Public Function NRTSU(ByVal i As Short) As Double 'Para este caso se tiene que tomar la guarda si es que los tipos de remuneraciones son remuneraciones
    Dim TOTAL_TOPE_MAXIMO As Decimal
    Dim TOTAL_DEJOS As Decimal
    TOTAL_DEJOS = 0
    Using SqlConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      SqlConnection.Open()
      ' The inner join with LIQUIDACIONES_RECIBOS keeps only rows with a matching header on ANIO,
      ' MES, LIQUIDACION and LEGAJO, and the flags and TIPO come from CONCEPTOS. The flag column
      ' name is built by appending i, so i = 3 reads SICOSS_TIPOREM3. The Descuento value is
      ' written into the text as its number, and Descuento rows count as negative.
      Using SqlCommand As New SqlClient.SqlCommand(
         "
         SELECT
         ISNULL(SUM(MONTO * CASE WHEN CONCEPTOS.TIPO = " & TiposConceptoENUM.Descuento & " THEN -1 ELSE 1 END), 0) AS SUMA_MONTO 
         FROM LIQUIDACIONES_RECIBOS_CONCEPTOS 
         INNER JOIN 
         LIQUIDACIONES_RECIBOS ON 
         LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND 
         LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND 
         LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND 
         LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO 
         INNER JOIN 
         CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO 
         WHERE CONCEPTOS.SICOSS_TIPOREM" & i & " = 1 AND 
         (
            CONCEPTOS.TIPO_SICOSS = 3 OR 
            CONCEPTOS.TIPO_SICOSS = 10 OR 
            CONCEPTOS.TIPO_SICOSS = 12 OR 
            CONCEPTOS.TIPO_SICOSS = 13 OR 
            CONCEPTOS.TIPO_SICOSS = 17 OR 
            CONCEPTOS.TIPO_SICOSS = 18
         ) 
         AND 
         LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND 
         LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND 
         LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO", SqlConnection)
        SqlCommand.Parameters.AddWithValue("@ANIO", ANIO)
        SqlCommand.Parameters.AddWithValue("@MES", MES)
        SqlCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
        Dim SqlDataReader As SqlClient.SqlDataReader = SqlCommand.ExecuteReader
        If SqlDataReader.Read Then
          ' Because of ISNULL, the single row always carries a number, which is converted to
          ' Decimal implicitly.
          TOTAL_DEJOS = SqlDataReader.Item(0)
        End If
        SqlDataReader.Close()
      End Using
    End Using
    ' The room left is clamped at 0 once stored amounts reach or pass the cap.
    If TOTAL_DEJOS < SICOSS_TOPERM(i) Then
      TOTAL_TOPE_MAXIMO = SICOSS_TOPERM(i) - TOTAL_DEJOS
    Else
      TOTAL_TOPE_MAXIMO = 0
    End If
    Return TOTAL_TOPE_MAXIMO
  End Function

  ''' <summary>
  ''' Same computation as NRTSU for tipo_sicoss 14, the counterpart of RIVA.
  ''' </summary>
  Public Function NRTVA(ByVal i As Short) As Double 'Para este caso se tiene que tomar la guarda si es que los tipos de remuneraciones son remuneraciones
    Dim TOTAL_TOPE_MAXIMO As Decimal
    Dim TOTAL_DEJOS As Decimal
    TOTAL_DEJOS = 0
    Using SqlConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      SqlConnection.Open()
      Using SqlCommand As New SqlClient.SqlCommand(
         "
         SELECT 
         ISNULL(SUM(MONTO * CASE WHEN CONCEPTOS.TIPO = " & TiposConceptoENUM.Descuento & " THEN -1 ELSE 1 END), 0) AS SUMA_MONTO 
         FROM LIQUIDACIONES_RECIBOS_CONCEPTOS 
         INNER JOIN 
         LIQUIDACIONES_RECIBOS ON 
         LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND 
         LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND 
         LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND 
         LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO 
         INNER JOIN 
         CONCEPTOS ON 
         CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO 
         WHERE 
         CONCEPTOS.SICOSS_TIPOREM" & i & " = 1 AND 
         CONCEPTOS.TIPO_SICOSS = 14 AND 
         LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND 
         LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND 
         LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO", SqlConnection)
        SqlCommand.Parameters.AddWithValue("@ANIO", ANIO)
        SqlCommand.Parameters.AddWithValue("@MES", MES)
        SqlCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
        Dim SqlDataReader As SqlClient.SqlDataReader = SqlCommand.ExecuteReader
        If SqlDataReader.Read Then
          TOTAL_DEJOS = SqlDataReader.Item(0)
        End If
        SqlDataReader.Close()
      End Using
    End Using
    If TOTAL_DEJOS < SICOSS_TOPERM(i) Then
      TOTAL_TOPE_MAXIMO = SICOSS_TOPERM(i) - TOTAL_DEJOS
    Else
      TOTAL_TOPE_MAXIMO = 0
    End If
    Return TOTAL_TOPE_MAXIMO
  End Function

  ''' <summary>
  ''' Same computation as NRTSU for tipo_sicoss 11, the counterpart of RISA.
  ''' </summary>
  Public Function NRTSA(ByVal i As Short) As Double 'Para este caso se tiene que tomar la guarda si es que los tipos de remuneraciones son remuneraciones
    Dim TOTAL_TOPE_MAXIMO As Decimal
    Dim TOTAL_DEJOS As Decimal
    TOTAL_DEJOS = 0
    Using SqlConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      SqlConnection.Open()
      Using SqlCommand As New SqlClient.SqlCommand(
         "
         SELECT 
         ISNULL(SUM(MONTO * CASE WHEN CONCEPTOS.TIPO = " & TiposConceptoENUM.Descuento & " THEN -1 ELSE 1 END), 0) AS SUMA_MONTO 
         FROM LIQUIDACIONES_RECIBOS_CONCEPTOS 
         INNER JOIN 
         LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND 
         LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND 
         LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND 
         LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO 
         INNER JOIN 
         CONCEPTOS ON 
         CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO 
         WHERE CONCEPTOS.SICOSS_TIPOREM" & i & " = 1 AND CONCEPTOS.TIPO_SICOSS = 11 AND 
         LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND 
         LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND 
         LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO", SqlConnection)
        SqlCommand.Parameters.AddWithValue("@ANIO", ANIO)
        SqlCommand.Parameters.AddWithValue("@MES", MES)
        SqlCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
        Dim SqlDataReader As SqlClient.SqlDataReader = SqlCommand.ExecuteReader
        If SqlDataReader.Read Then
          TOTAL_DEJOS = SqlDataReader.Item(0)
        End If
        SqlDataReader.Close()
      End Using
    End Using
    If TOTAL_DEJOS < SICOSS_TOPERM(i) Then
      TOTAL_TOPE_MAXIMO = SICOSS_TOPERM(i) - TOTAL_DEJOS
    Else
      TOTAL_TOPE_MAXIMO = 0
    End If
    Return TOTAL_TOPE_MAXIMO
  End Function

  ''' <summary>
  ''' Stored-row version of RISU: it reads every concept row of the shared period and LEGAJO, joined
  ''' with CONCEPTOS, and filters them in code rather than in SQL. Unlike NRTSU there is no join
  ''' with LIQUIDACIONES_RECIBOS, so rows without a header also count.
  ''' </summary>
  Public Function TMRISU(ByVal i As Byte) As Decimal
    TMRISU = 0
    Dim importe_tmp As Decimal
    Using SqlConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      SqlConnection.Open()
      Using SqlCommand As New SqlClient.SqlCommand("SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                            "CONCEPTOS.TIPO, " &
                            "CONCEPTOS.TIPO_SICOSS, " &
                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, " &
                            "CONCEPTOS.SICOSS_TIPOREMT, " &
                            "CONCEPTOS.SICOSS_TIPOREM1, " &
                            "CONCEPTOS.SICOSS_TIPOREM2, " &
                            "CONCEPTOS.SICOSS_TIPOREM3, " &
                            "CONCEPTOS.SICOSS_TIPOREM4, " &
                            "CONCEPTOS.SICOSS_TIPOREM5, " &
                            "CONCEPTOS.SICOSS_TIPOREM6, " &
                            "CONCEPTOS.SICOSS_TIPOREM7, " &
                            "CONCEPTOS.SICOSS_TIPOREM8, " &
                            "CONCEPTOS.SICOSS_TIPOREM9 " &
                            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                            "INNER JOIN " &
                            "CONCEPTOS ON " &
                            "CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                            "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " &
                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " &
                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO", SqlConnection)
        SqlCommand.Parameters.AddWithValue("@ANIO", ANIO)
        SqlCommand.Parameters.AddWithValue("@MES", MES)
        SqlCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
        Dim SqlDataReader As SqlClient.SqlDataReader = SqlCommand.ExecuteReader()
        While SqlDataReader.Read
          ' The flag column is picked by name, and i from 1 to 9 matches a selected
          ' SICOSS_TIPOREMn column. The reader resolves the lowercase name against the uppercase
          ' column case-insensitively. Any other i names a column absent from the result, and the
          ' reader throws.
          If (CBool(SqlDataReader("sicoss_tiporem" & i)) And
             (CByte(SqlDataReader("tipo_sicoss")) = 3 Or
             CByte(SqlDataReader("tipo_sicoss")) = 10 Or
             CByte(SqlDataReader("tipo_sicoss")) = 12 Or
             CByte(SqlDataReader("tipo_sicoss")) = 13 Or
             CByte(SqlDataReader("tipo_sicoss")) = 17 Or
             CByte(SqlDataReader("tipo_sicoss")) = 18)) Then
            ' Descuento rows are added negated, so a Descuento row of 300 lowers the total by 300.
            If CByte(SqlDataReader("tipo")) <> TiposConceptoENUM.Descuento Then
              importe_tmp = SqlDataReader("monto")
            Else
              importe_tmp = -CDec(SqlDataReader("monto"))
            End If
            TMRISU = TMRISU + importe_tmp
          End If
        End While
        SqlDataReader.Close()
      End Using
    End Using
  End Function

  ''' <summary>
  ''' Stored-row version of RISA: the same query as TMRISU, keeping only tipo_sicoss 11.
  ''' </summary>
  Public Function TMRISA(ByVal i As Byte) As Decimal
    TMRISA = 0
    Dim importe_tmp As Decimal
    Using SqlConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      SqlConnection.Open()
      Using SqlCommand As New SqlClient.SqlCommand("SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                            "CONCEPTOS.TIPO, " &
                            "CONCEPTOS.TIPO_SICOSS, " &
                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, " &
                            "CONCEPTOS.SICOSS_TIPOREMT, " &
                            "CONCEPTOS.SICOSS_TIPOREM1, " &
                            "CONCEPTOS.SICOSS_TIPOREM2, " &
                            "CONCEPTOS.SICOSS_TIPOREM3, " &
                            "CONCEPTOS.SICOSS_TIPOREM4, " &
                            "CONCEPTOS.SICOSS_TIPOREM5, " &
                            "CONCEPTOS.SICOSS_TIPOREM6, " &
                            "CONCEPTOS.SICOSS_TIPOREM7, " &
                            "CONCEPTOS.SICOSS_TIPOREM8, " &
                            "CONCEPTOS.SICOSS_TIPOREM9 " &
                            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                            "INNER JOIN " &
                            "CONCEPTOS ON " &
                            "CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                            "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " &
                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " &
                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO", SqlConnection)
        SqlCommand.Parameters.AddWithValue("@ANIO", ANIO)
        SqlCommand.Parameters.AddWithValue("@MES", MES)
        SqlCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
        Dim SqlDataReader As SqlClient.SqlDataReader = SqlCommand.ExecuteReader()
        While SqlDataReader.Read
          If CBool(SqlDataReader("sicoss_tiporem" & i)) And (CByte(SqlDataReader("tipo_sicoss")) = 11) Then
            If CByte(SqlDataReader("tipo")) <> TiposConceptoENUM.Descuento Then
              importe_tmp = SqlDataReader("monto")
            Else
              importe_tmp = -CDec(SqlDataReader("monto"))
            End If
            TMRISA = TMRISA + importe_tmp
          End If
        End While
        SqlDataReader.Close()
      End Using
    End Using
  End Function

  ''' <summary>
  ''' Stored-row version of RIVA: the same query as TMRISU, keeping only tipo_sicoss 14.
  ''' </summary>
  Public Function TMRIVA(ByVal i As Byte) As Decimal
    TMRIVA = 0
    Dim importe_tmp As Decimal
    Using SqlConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      SqlConnection.Open()
      Using SqlCommand As New SqlClient.SqlCommand("SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                            "CONCEPTOS.TIPO, " &
                            "CONCEPTOS.TIPO_SICOSS, " &
                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, " &
                            "CONCEPTOS.SICOSS_TIPOREMT, " &
                            "CONCEPTOS.SICOSS_TIPOREM1, " &
                            "CONCEPTOS.SICOSS_TIPOREM2, " &
                            "CONCEPTOS.SICOSS_TIPOREM3, " &
                            "CONCEPTOS.SICOSS_TIPOREM4, " &
                            "CONCEPTOS.SICOSS_TIPOREM5, " &
                            "CONCEPTOS.SICOSS_TIPOREM6, " &
                            "CONCEPTOS.SICOSS_TIPOREM7, " &
                            "CONCEPTOS.SICOSS_TIPOREM8, " &
                            "CONCEPTOS.SICOSS_TIPOREM9 " &
                            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                            "INNER JOIN " &
                            "CONCEPTOS ON " &
                            "CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                            "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " &
                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " &
                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO", SqlConnection)
        SqlCommand.Parameters.AddWithValue("@ANIO", ANIO)
        SqlCommand.Parameters.AddWithValue("@MES", MES)
        SqlCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
        Dim SqlDataReader As SqlClient.SqlDataReader = SqlCommand.ExecuteReader()
        While SqlDataReader.Read
          If CBool(SqlDataReader("sicoss_tiporem" & i)) And (CByte(SqlDataReader("tipo_sicoss")) = 14) Then
            If CByte(SqlDataReader("tipo")) <> TiposConceptoENUM.Descuento Then
              importe_tmp = SqlDataReader("monto")
            Else
              importe_tmp = -CDec(SqlDataReader("monto"))
            End If
            TMRIVA = TMRIVA + importe_tmp
          End If
        End While
        SqlDataReader.Close()
      End Using
    End Using
  End Function

  ''' <summary>
  ''' Stored-row version of RIOT: the same query as TMRISU, keeping only tipo_sicoss 0.
  ''' </summary>
  Public Function TMRIOT(ByVal i As Byte) As Decimal
    TMRIOT = 0
    Dim importe_tmp As Decimal
    Using SqlConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      SqlConnection.Open()
      Using SqlCommand As New SqlClient.SqlCommand("SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                            "CONCEPTOS.TIPO, " &
                            "CONCEPTOS.TIPO_SICOSS, " &
                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, " &
                            "CONCEPTOS.SICOSS_TIPOREMT, " &
                            "CONCEPTOS.SICOSS_TIPOREM1, " &
                            "CONCEPTOS.SICOSS_TIPOREM2, " &
                            "CONCEPTOS.SICOSS_TIPOREM3, " &
                            "CONCEPTOS.SICOSS_TIPOREM4, " &
                            "CONCEPTOS.SICOSS_TIPOREM5, " &
                            "CONCEPTOS.SICOSS_TIPOREM6, " &
                            "CONCEPTOS.SICOSS_TIPOREM7, " &
                            "CONCEPTOS.SICOSS_TIPOREM8, " &
                            "CONCEPTOS.SICOSS_TIPOREM9 " &
                            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                            "INNER JOIN " &
                            "CONCEPTOS ON " &
                            "CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                            "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " &
                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " &
                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO", SqlConnection)
        SqlCommand.Parameters.AddWithValue("@ANIO", ANIO)
        SqlCommand.Parameters.AddWithValue("@MES", MES)
        SqlCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
        Dim SqlDataReader As SqlClient.SqlDataReader = SqlCommand.ExecuteReader()
        While SqlDataReader.Read
          If CBool(SqlDataReader("sicoss_tiporem" & i)) And (CByte(SqlDataReader("tipo_sicoss")) = 0) Then
            If CByte(SqlDataReader("tipo")) <> TiposConceptoENUM.Descuento Then
              importe_tmp = SqlDataReader("monto")
            Else
              importe_tmp = -CDec(SqlDataReader("monto"))
            End If
            TMRIOT = TMRIOT + importe_tmp
          End If
        End While
        SqlDataReader.Close()
      End Using
    End Using
  End Function

  ''' <summary>
  ''' Caps the stored TMRISU total at SICOSS_TOPERM(i), where a cap of -1 means no cap. For example,
  ''' with a cap of 5000 a total of 6200 gives 5000 and a total of 4100 gives 4100, while a cap of
  ''' -1 gives 6200. TMRISU is called again for the value returned, so its query runs twice in those
  ''' branches.
  ''' </summary>
  Public Function TMSUIM(ByVal i As Byte) As Decimal
    If SICOSS_TOPERM(i) <> -1 Then
      If TMRISU(i) < SICOSS_TOPERM(i) Then
        Return TMRISU(i)
      Else
        Return SICOSS_TOPERM(i)
      End If
    Else
      Return TMRISU(i)
    End If
  End Function

  ''' <summary>
  ''' Same capping as TMSUIM, applied to TMRISA.
  ''' </summary>
  Public Function TMSAIM(ByVal i As Byte) As Decimal
    If SICOSS_TOPERM(i) <> -1 Then
      If TMRISA(i) < SICOSS_TOPERM(i) Then
        Return TMRISA(i)
      Else
        Return SICOSS_TOPERM(i)
      End If
    Else
      Return TMRISA(i)
    End If
  End Function

  ''' <summary>
  ''' Same capping as TMSUIM, applied to TMRIVA.
  ''' </summary>
  Public Function TMVAIM(ByVal i As Byte) As Decimal
    If SICOSS_TOPERM(i) <> -1 Then
      If TMRIVA(i) < SICOSS_TOPERM(i) Then
        Return TMRIVA(i)
      Else
        Return SICOSS_TOPERM(i)
      End If
    Else
      Return TMRIVA(i)
    End If
  End Function

  ''' <summary>
  ''' Sums the stored amounts of the shared period and LEGAJO booked to one CODIGO_CUENTA, and the
  ''' CASE negates Descuento rows. TIPO here is the column of LIQUIDACIONES_RECIBOS_CONCEPTOS
  ''' itself, not of CONCEPTOS as in NRTSU.
  ''' </summary>
  Public Function TMCTA(ByVal codigo_cuenta As Integer) As Decimal
    TMCTA = 0
    Using SqlConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      SqlConnection.Open()
      Using SqlCommand As New SqlClient.SqlCommand("SELECT SUM(CASE WHEN TIPO <> " & TiposConceptoENUM.Descuento & " THEN MONTO " &
                                           "ELSE -1 * MONTO END) " &
                                           "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                           "WHERE ANIO = @ANIO AND " &
                                           "MES = @MES AND " &
                                           "LEGAJO = @LEGAJO AND " &
                                           "CODIGO_CUENTA = @CODIGO_CUENTA", SqlConnection)
        SqlCommand.Parameters.AddWithValue("@ANIO", ANIO)
        SqlCommand.Parameters.AddWithValue("@MES", MES)
        SqlCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
        SqlCommand.Parameters.AddWithValue("@CODIGO_CUENTA", codigo_cuenta)
        Dim SqlDataReader As SqlClient.SqlDataReader
        SqlDataReader = SqlCommand.ExecuteReader()
        If SqlDataReader.Read Then
          ' SUM yields NULL when no row matches, and that case maps to 0.
          If Not IsDBNull(SqlDataReader.Item(0)) Then
            TMCTA = SqlDataReader.Item(0)
          Else
            TMCTA = 0
          End If
        End If
        SqlDataReader.Close()
      End Using
    End Using
  End Function

  ''' <summary>
  ''' In-memory counterpart of TMCTA. It takes only entries with Activo set, skips entries whose
  ''' codigo_cuenta is DBNull, and adds every ValorMonto without a Descuento sign change. It returns
  ''' -1 once FALLA_CALCULO is set.
  ''' </summary>
  Public Function TCTA(ByVal codigo_cuenta As Integer) As Decimal
    TCTA = 0
    For Each MiConceptoLiq As ClassConceptoLiquidacion In ColeccionConceptosLiquidacion
      If MiConceptoLiq.Activo Then
        If Not IsDBNull(MiConceptoLiq.codigo_cuenta) Then
          ' codigo_cuenta is compared after CInt, so it must hold a value that converts to an
          ' integer.
          If CInt(MiConceptoLiq.codigo_cuenta) = codigo_cuenta Then
            TCTA = TCTA + MiConceptoLiq.ValorMonto()
            If FALLA_CALCULO Then
              Return -1
            End If
          End If
        End If
      End If
    Next
  End Function

  ''' <summary>
  ''' Works like TMCON with the period given explicitly, but narrowed to one LIQUIDACION. The SUM
  ''' has no ISNULL, so a NULL from an empty match reaches the reader as DBNull and the text check
  ''' turns it into 0.
  ''' </summary>
  Public Function TLCON(ByVal codigo As Long, ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short) As Decimal
    TLCON = 0
    Using SqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      SqlConnection.Open()
      Using SqlCommand As New SqlCommand("SELECT SUM(MONTO) AS SUMA " &
                        "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                        "WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = " &
                        "@LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO",
                        SqlConnection)
        SqlCommand.Parameters.AddWithValue("@ANIO", anio)
        SqlCommand.Parameters.AddWithValue("@MES", mes)
        SqlCommand.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
        SqlCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
        SqlCommand.Parameters.AddWithValue("@CODIGO", codigo)
        Dim SqlDataReader As SqlDataReader = SqlCommand.ExecuteReader
        If SqlDataReader.Read Then
          If SqlDataReader("suma").ToString <> "" Then
            TLCON = Decimal.Parse(SqlDataReader("suma").ToString)
          Else
            TLCON = 0
          End If
        Else
          TLCON = 0
        End If
        SqlDataReader.Close()
      End Using
    End Using
  End Function
#End Region

End Module
