''' <summary>
''' Stores a monthly set of deduction amounts for each LEGAJO, ANIO and MES in the F572_MENSUAL
''' table. CREATE, INSERT and DELETE run on the caller's transaction and its connection, so they
''' commit or roll back together with the caller's other work; the caller must open and finish that
''' transaction. EXISTE opens its own connection instead and is not part of any caller's
''' transaction. Because (LEGAJO, ANIO, MES) is the primary key, a month that is already stored can
''' only be replaced by a DELETE before the INSERT.
''' </summary>
Public Class oF572_DEDUCCION_MENSUAL

   Public Shared Sub [CREATE](trs As SqlClient.SqlTransaction)
      Dim cmd As String
      ' The amount columns accept NULL, but INSERT sends a Decimal for every one of them, so rows
      ' written through this class have no NULL amounts. The key constraint is named
      ' PK_F572_DEDUCCION_MENSUAL although the table is F572_MENSUAL.
      cmd = "CREATE TABLE F572_MENSUAL (" &
         "LEGAJO BIGINT NOT NULL, " &
         "ANIO SMALLINT NOT NULL, " &
         "MES SMALLINT NOT NULL, " &
         "DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES MONEY, " &
         "DEDUCCION_GASTOS_SEPELIO MONEY," &
         "DEDUCCION_GASTOS_AMORTIZACION_RODADOS MONEY," &
         "DEDUCCION_DONACIONES_FISCO MONEY," &
         "DEDUCCION_INTERESES_HIPOTECARIOS MONEY," &
         "DEDUCCION_ALQUILER_VIVIENDA MONEY," &
         "DEDUCCION_PERSONAL_DOMESTICO MONEY," &
         "DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR MONEY," &
         "DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO MONEY," &
      "CONSTRAINT PK_F572_DEDUCCION_MENSUAL PRIMARY KEY CLUSTERED (LEGAJO, ANIO, MES))"
      ' The command uses trs.Connection because the transaction belongs to that connection.
      ' Running CREATE a second time fails because the table already exists.
      Using cmm As New SqlClient.SqlCommand(cmd, trs.Connection, trs)
         cmm.ExecuteNonQuery()
      End Using

   End Sub
   Public Shared Sub INSERT(trs As SqlClient.SqlTransaction, legajo As Long, anio As Int16, mes As Int16,
                            deduccion_cuotas_medico_asistenciales As Decimal,
                            deduccion_gastos_sepelio As Decimal,
                            deduccion_gastos_amortizacion_rodados As Decimal,
                            deduccion_donaciones_fisco As Decimal,
                            deduccion_intereses_hipotecarios As Decimal,
                            deduccion_alquiler_vivienda As Decimal,
                            deduccion_personal_domestico As Decimal,
                            deduccion_gastos_viaticos_pagado_por_empleador As Decimal,
                            deduccion_gastos_indumentaria_trabajo As Decimal
                           )
      Dim cmd As String
      ' The column list and the VALUES list must stay in the same order. A new deduction has to be
      ' added to the CREATE statement, to both lists here and as a parameter below.
      cmd = "INSERT INTO F572_MENSUAL (LEGAJO, ANIO, MES, " &
         "DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES, " &
         "DEDUCCION_GASTOS_SEPELIO," &
         "DEDUCCION_GASTOS_AMORTIZACION_RODADOS," &
         "DEDUCCION_DONACIONES_FISCO," &
         "DEDUCCION_INTERESES_HIPOTECARIOS," &
         "DEDUCCION_ALQUILER_VIVIENDA," &
         "DEDUCCION_PERSONAL_DOMESTICO," &
         "DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR," &
         "DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO" &
         ") VALUES (@LEGAJO, @ANIO, @MES, @DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES, @DEDUCCION_GASTOS_SEPELIO,@DEDUCCION_GASTOS_AMORTIZACION_RODADOS," &
         "@DEDUCCION_DONACIONES_FISCO,@DEDUCCION_INTERESES_HIPOTECARIOS,@DEDUCCION_ALQUILER_VIVIENDA,@DEDUCCION_PERSONAL_DOMESTICO," &
         "@DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR,@DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO)"

      Using cmm As New SqlClient.SqlCommand(cmd, trs.Connection, trs)
         ' AddWithValue takes the SQL type from the .NET type: Long gives bigint, Int16 gives
         ' smallint and Decimal gives decimal. The server converts each decimal to MONEY, which
         ' keeps four decimal places.
         cmm.Parameters.AddWithValue("@LEGAJO", legajo)
         cmm.Parameters.AddWithValue("@ANIO", anio)
         cmm.Parameters.AddWithValue("@MES", mes)
         cmm.Parameters.AddWithValue("@DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES", deduccion_cuotas_medico_asistenciales)
         cmm.Parameters.AddWithValue("@DEDUCCION_GASTOS_SEPELIO", deduccion_gastos_sepelio)
         cmm.Parameters.AddWithValue("@DEDUCCION_GASTOS_AMORTIZACION_RODADOS", deduccion_gastos_amortizacion_rodados)
         cmm.Parameters.AddWithValue("@DEDUCCION_DONACIONES_FISCO", deduccion_donaciones_fisco)
         cmm.Parameters.AddWithValue("@DEDUCCION_INTERESES_HIPOTECARIOS", deduccion_intereses_hipotecarios)
         cmm.Parameters.AddWithValue("@DEDUCCION_ALQUILER_VIVIENDA", deduccion_alquiler_vivienda)
         cmm.Parameters.AddWithValue("@DEDUCCION_PERSONAL_DOMESTICO", deduccion_personal_domestico)
         cmm.Parameters.AddWithValue("@DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR", deduccion_gastos_viaticos_pagado_por_empleador)
         cmm.Parameters.AddWithValue("@DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO", deduccion_gastos_indumentaria_trabajo)
         cmm.ExecuteNonQuery()
      End Using

   End Sub
   Public Shared Sub [DELETE](trs As SqlClient.SqlTransaction, legajo As Long, anio As Int16, mes As Int16)
      Dim cmd As String
      ' Deletes the single month that the key identifies; if no row matches, this is not an error.
      cmd = "DELETE FROM F572_MENSUAL WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES"
      Using cmm As New SqlClient.SqlCommand(cmd, trs.Connection, trs)
         cmm.Parameters.AddWithValue("@LEGAJO", legajo)
         cmm.Parameters.AddWithValue("@ANIO", anio)
         cmm.Parameters.AddWithValue("@MES", mes)
         cmm.ExecuteNonQuery()
      End Using

   End Sub
   ''' <summary>
   ''' The parameters come in the order (anio, mes, legajo), unlike INSERT and DELETE, which take
   ''' legajo first. The separate connection keeps this query out of any caller's transaction.
   ''' </summary>
   Public Shared Function [EXISTE](anio As Int16, mes As Int16, legajo As Long) As Boolean
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         Dim cmd As String
         cmd = "SELECT COUNT(*) FROM F572_MENSUAL WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES"
         Using cmm As New SqlClient.SqlCommand(cmd, cnn)
            cmm.Parameters.AddWithValue("@LEGAJO", legajo)
            cmm.Parameters.AddWithValue("@ANIO", anio)
            cmm.Parameters.AddWithValue("@MES", mes)
            ' Because of the primary key, the count is 0 or 1.
            Dim resultado As Int64 = CLng(cmm.ExecuteScalar)
            If resultado > 0 Then
               Return True
            Else
               Return False
            End If

         End Using
      End Using

   End Function

End Class
