Imports System.Data.SqlClient
Imports Newtonsoft.Json.Linq

''' <summary>
''' Reads and rewrites the LISTADOS_POR_CONCEPTO array inside the JSON held in
''' PARAMETROS.CONFIGURACIONES; the other keys of that object are carried through unchanged on a
''' write.
''' </summary>
Public Class oPARAMETROS_CONFIGURACIONES

    Public Shared Function GET_LISTADOS_POR_CONCEPTO() As List(Of Integer)
        Dim resultado As New List(Of Integer)

        Dim jsonString As String = SELECT_CONFIGURACIONES()
        ' An empty, NULL or absent configuration yields an empty list.
        If String.IsNullOrWhiteSpace(jsonString) Then Return resultado

        Dim json As JObject
        Try
            json = JObject.Parse(jsonString)

            Dim token = json.SelectToken("LISTADOS_POR_CONCEPTO")
            If token Is Nothing OrElse token.Type <> JTokenType.Array Then Return resultado

            ' Any failure here is swallowed, whether the JSON doesn't parse or an item isn't
            ' convertible to Integer. Items added before the failure are kept, so [3, "x"] returns
            ' [3].
            For Each item In token
                resultado.Add(item.Value(Of Integer)())
            Next
        Catch ex As Exception
        End Try

        Return resultado
    End Function

    Public Shared Sub UPDATE_LISTADOS_POR_CONCEPTO(codigos As IEnumerable(Of Integer))
        ' The read and the later write use separate connections with no transaction spanning them.
        Dim jsonString As String = SELECT_CONFIGURACIONES()

        Dim json As JObject
        If String.IsNullOrWhiteSpace(jsonString) Then
            json = New JObject()
        Else
            Try
                json = JObject.Parse(jsonString)
            Catch
                ' Content that doesn't parse is replaced by an empty object, so only the new list
                ' survives the write.
                json = New JObject()
            End Try
        End If

        Dim nuevoArray As New JArray()
        ' Duplicates are dropped and codes sorted ascending, e.g. {5, 3, 5} is stored as [3,5].
        For Each codigo In codigos.Distinct().OrderBy(Function(x) x)
            nuevoArray.Add(codigo)
        Next

        json("LISTADOS_POR_CONCEPTO") = nuevoArray

        UPDATE_CONFIGURACIONES(json.ToString(Newtonsoft.Json.Formatting.None))
    End Sub

    Private Shared Function SELECT_CONFIGURACIONES() As String
        ' Reads only the first row, and NOLOCK lets it read uncommitted data. No row or a NULL
        ' value returns Nothing.
        Dim SQL As String = "SELECT TOP 1 CONFIGURACIONES FROM PARAMETROS WITH (NOLOCK)"
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlCommand(SQL, cnn)
                Dim resultado = cmd.ExecuteScalar()
                If resultado IsNot Nothing AndAlso resultado IsNot DBNull.Value Then
                    Return Convert.ToString(resultado)
                End If
            End Using
        End Using
        Return Nothing
    End Function

    Private Shared Sub UPDATE_CONFIGURACIONES(json As String)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' Having no WHERE clause, this writes the same JSON into every PARAMETROS row.
            Using cmd As New SqlCommand("UPDATE PARAMETROS SET CONFIGURACIONES = @JSON", cnn)
                cmd.Parameters.AddWithValue("@JSON", json)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
