''' <summary>
''' Brackets of the income-tax scale (article 90), one row per period (yyyy/MM) and bracket
''' (RENGLON). A net income up to HASTA and above EXCEDENTE, the bracket's lower limit, pays
''' MONTO plus PORCENTAJE percent of what exceeds EXCEDENTE.
''' </summary>
Public Class oGANANCIAS_ESCALA90

    ''' <summary>
    ''' Runs on trs.Connection inside trs; the caller commits or rolls back.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction,
                             ByVal periodo As String,
                             ByVal renglon As Short,
                             ByVal hasta As Decimal,
                             ByVal monto As Decimal,
                             ByVal porcentaje As Decimal,
                             ByVal excedente As Decimal)

        Using cmd As New SqlClient.SqlCommand("INSERT INTO GANANCIAS_ESCALA90 " & _
                                              "(PERIODO, RENGLON, HASTA, MONTO, PORCENTAJE, EXCEDENTE) " & _
                                              "VALUES " & _
                                              "(@PERIODO, @RENGLON, @HASTA, @MONTO, @PORCENTAJE, @EXCEDENTE)", trs.Connection, trs)

            cmd.Parameters.AddWithValue("@PERIODO", If(periodo, String.Empty))
            cmd.Parameters.AddWithValue("@RENGLON", renglon)
            cmd.Parameters.AddWithValue("@HASTA", hasta)
            cmd.Parameters.AddWithValue("@MONTO", monto)
            cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
            cmd.Parameters.AddWithValue("@EXCEDENTE", excedente)

            cmd.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Overwrites one bracket of one period on its own connection. An unknown period or bracket
    ''' changes no rows and raises no error.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal periodo As String,
                             ByVal renglon As Short,
                             ByVal hasta As Decimal,
                             ByVal monto As Decimal,
                             ByVal porcentaje As Decimal,
                             ByVal excedente As Decimal)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New SqlClient.SqlCommand("
         UPDATE GANANCIAS_ESCALA90 
         SET 
         HASTA = @HASTA, 
         MONTO = @MONTO, 
         PORCENTAJE = @PORCENTAJE, 
         EXCEDENTE = @EXCEDENTE 
         WHERE 
         PERIODO = @PERIODO AND RENGLON = @RENGLON", cnn)

                cmd.Parameters.AddWithValue("@HASTA", hasta)
                cmd.Parameters.AddWithValue("@MONTO", monto)
                cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
                cmd.Parameters.AddWithValue("@EXCEDENTE", excedente)
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, String.Empty))
                cmd.Parameters.AddWithValue("@RENGLON", renglon)

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

End Class
