''' <summary>
''' Wraps the PLANTILLAS_REPORTE table, keyed by NOMBRE, in five calls: insert a name with its
''' template text, replace the template of a name, delete by name, read one template, and test
''' whether a name exists. Each call opens and disposes its own connection and passes values as
''' parameters, so names with quotes go through as data. Insert does not check whether the name
''' already exists, and update and delete on an unknown name affect no rows and raise no error.
''' SELECT expects the name to exist: with no row, ExecuteScalar returns Nothing and ToString
''' throws, while a NULL PLANTILLA comes back as an empty string.
''' </summary>
Public Module mPlantillasReportes
    Public Sub INSERT_PLANTILLAS_REPORTES(nombre As String, plantilla As String)
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("INSERT INTO PLANTILLAS_REPORTE (NOMBRE, PLANTILLA) VALUES (@NOMBRE, @PLANTILLA)", cn)
                cm.Parameters.AddWithValue("@NOMBRE", nombre)
                cm.Parameters.AddWithValue("@PLANTILLA", plantilla)
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Sub UPDATE_PLANTILLAS_REPORTES(nombre As String, plantilla As String)
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("UPDATE PLANTILLAS_REPORTE SET PLANTILLA = @PLANTILLA WHERE NOMBRE = @NOMBRE", cn)
                cm.Parameters.AddWithValue("@NOMBRE", nombre)
                cm.Parameters.AddWithValue("@PLANTILLA", plantilla)
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Sub DELETE_PLANTILLAS_REPORTES(nombre As String)
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("DELETE PLANTILLAS_REPORTE WHERE NOMBRE = @NOMBRE", cn)
                cm.Parameters.AddWithValue("@NOMBRE", nombre)
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The XML of the stored template of that name (cInformeXML.LoadCadenaXML reads it).
    ''' </summary>
    Public Function SELECT_PLANTILLAS_REPORTES(nombre As String) As String
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT PLANTILLA FROM PLANTILLAS_REPORTE WHERE NOMBRE = @NOMBRE", cn)
                cm.Parameters.AddWithValue("@NOMBRE", nombre)
                Return cm.ExecuteScalar().ToString
            End Using
        End Using
    End Function

    Public Function EXISTE_PLANTILLAS_REPORTES(nombre As String) As Boolean
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM PLANTILLAS_REPORTE WHERE NOMBRE = @NOMBRE", cn)
                cm.Parameters.AddWithValue("@NOMBRE", nombre)
                If CInt(cm.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

End Module
