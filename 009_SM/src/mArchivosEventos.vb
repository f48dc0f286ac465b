' Adds, changes and removes rows of the EVENTOS table, keyed by the integer REGISTRO column. Each
' routine opens its own connection from the same connection-string call, runs one parameterised
' statement and lets the Using blocks close everything, so no call order is needed. Inserts and
' updates stamp the shared USUARIO value and the local clock into the audit columns.
Imports System.Data.SqlClient
Imports BrimeLin

Module mArchivosEventos


    Public Sub INSERT_EVENTOS(ByVal fecha As Date,
                         ByVal detalle As String)

        Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            con.Open()

            ' UPDLOCK with HOLDLOCK keeps the range read by MAX locked until the insert ends, so
            ' two concurrent inserts wait on each other instead of taking the same number.
            Using comando As New SqlCommand("INSERT INTO EVENTOS (REGISTRO, FECHA, DETALLE, F_ALTA, USUARIO) " &
                                            "SELECT ISNULL(MAX(REGISTRO), 0) + 1, @FECHA, @DETALLE, @F_ALTA, @USUARIO " &
                                            "FROM EVENTOS WITH (UPDLOCK, HOLDLOCK)", con)

                comando.Parameters.Clear()
                ' The number is one past the current highest, read within the insert statement
                ' itself. For example, a highest of 41 gives 42, and an empty table
                ' gives 1.
                comando.Parameters.AddWithValue("@fecha", fecha)
                comando.Parameters.AddWithValue("@detalle", detalle)
                comando.Parameters.AddWithValue("@usuario", USUARIO)
                comando.Parameters.AddWithValue("@f_alta", Date.Now)

                comando.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    Public Sub UPDATE_EVENTOS(ByVal registro As Integer,
                         ByVal fecha As Date,
                         ByVal detalle As String)

        Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            con.Open()

            Using comando As New SqlCommand("UPDATE EVENTOS SET FECHA = @FECHA, DETALLE = @DETALLE, " &
                                            "F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO = @REGISTRO", con)

                comando.Parameters.Clear()
                comando.Parameters.AddWithValue("@registro", registro)
                comando.Parameters.AddWithValue("@fecha", fecha)
                comando.Parameters.AddWithValue("@detalle", detalle)
                comando.Parameters.AddWithValue("@usuario", USUARIO)
                ' Only F_MODI gets the current time, so the creation stamp in F_ALTA is kept.
                comando.Parameters.AddWithValue("@f_modi", Date.Now)

                ' The affected-row count is discarded, so an unknown REGISTRO updates nothing and
                ' raises no error.
                comando.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    Public Sub DELETE_EVENTOS(ByVal registro As Long)

        Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            con.Open()

            Using comando As New SqlCommand("DELETE FROM EVENTOS WHERE REGISTRO = @REGISTRO", con)
                comando.Parameters.AddWithValue("@REGISTRO", registro)
                ' Deleting the highest number frees it for reuse: removing 42 when it is the
                ' highest lets the next insert take 42 again.
                comando.ExecuteNonQuery()
            End Using

        End Using

    End Sub

    Private Function SELECT_MAX_EVENTOS_REGISTRO() As Integer

        Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            con.Open()

            Using comando As New SqlCommand("SELECT MAX(REGISTRO) FROM EVENTOS", con)
                With comando.ExecuteReader
                    If .Read Then
                        ' MAX over an empty table returns one NULL row, mapped to 0 here.
                        If IsDBNull(.Item(0)) = False Then
                            Return CInt(.Item(0))
                        Else
                            Return 0
                        End If
                    Else
                        Return 0
                    End If
                End With
            End Using

        End Using

    End Function

End Module
