''' <summary>
''' Reads single values from configuration tables and opens a fresh connection for each call. NOMORG
''' returns the first ORGANIZACION name as text. CONASE returns a PARAMETROS code or DBNull.
''' </summary>
Public Module mParametros


    Public Function NOMORG() As String
        Using Conn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Conn.Open()
            Dim cmParametros As New SqlClient.SqlCommand("SELECT NOMBRE FROM ORGANIZACION", Conn)
            Dim dr As SqlClient.SqlDataReader = cmParametros.ExecuteReader

            dr.Read()

            ' ToString turns a NULL nombre into an empty String rather than raising.
            NOMORG = dr("nombre").ToString

            dr.Close()
        End Using
    End Function

    ''' <summary>
    ''' Returns Object: an Integer when a row exists and the code is not NULL, and DBNull.Value
    ''' otherwise, so callers must test IsDBNull before using the result as a number.
    ''' </summary>
    Public Function CONASE()
        Using Conn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            Conn.Open()

            Dim cmParametros As New SqlClient.SqlCommand("SELECT CODIGO_DEPENDENCIA_NACION_SEGUROS FROM PARAMETROS", Conn)
            Dim dr As SqlClient.SqlDataReader = cmParametros.ExecuteReader

            If dr.Read Then
                If Not IsDBNull(dr("codigo_dependencia_nacion_seguros")) Then
                    CONASE = CInt(dr("codigo_dependencia_nacion_seguros"))
                Else
                    CONASE = DBNull.Value
                End If
            Else
                CONASE = DBNull.Value
            End If


            dr.Close()

        End Using
    End Function

End Module
