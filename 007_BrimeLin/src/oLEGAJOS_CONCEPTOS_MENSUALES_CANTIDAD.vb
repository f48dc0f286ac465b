' Reads and writes rows of LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD keyed by legajo, anio, mes and
' codigo. Each shared method opens its own connection and runs one parameterized statement. The
' two writes copy the current DESCRIPCION from oCONCEPTOS.SELECT_DESCRIPCION(codigo) and the
' shared USUARIO into the row, so later changes to either are not reflected in rows already
' written. No call order is enforced: INSERT does not consult EXISTE, and UPDATE does not insert
' when no row matches.
Option Explicit On

Imports System.Data.SqlClient

Public Class oLEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD


    ''' <summary>
    ''' A count of 0 gives False and any count of 1 or more gives True, so duplicate rows for one
    ''' key still read as a single existing entry.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer) As Boolean

        Dim count As Int64

        Dim cnn As SqlConnection = _
        New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

        Dim cmd As SqlCommand = _
            New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)

        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)

        Try
            cnn.Open()
            ' COUNT(*) comes back as an Object and is converted implicitly to Int64 here.
            count = cmd.ExecuteScalar()
            cnn.Close()
        Finally
            ' Dispose runs even when Open or the query throws, so the connection is released on
            ' every path.
            cmd.Dispose()
            cnn.Dispose()
        End Try

        Return (count > 0)

    End Function

    Public Shared Sub INSERT_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer, ByVal cantidad As Decimal, ByVal comentarios As String, ByVal f_alta As Date)

        Dim cnn As SqlConnection = New _
             SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

        Dim cmd As SqlCommand = New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD (LEGAJO, ANIO, MES, CODIGO, DESCRIPCION, CANTIDAD, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @ANIO, @MES, @CODIGO, @DESCRIPCION, @CANTIDAD, @COMENTARIOS, @F_ALTA, @USUARIO)", cnn)

        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        ' The description is fetched before the connection opens, so a failing lookup leaves
        ' nothing open.
        cmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
        cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
        ' Passing Nothing for comentarios leaves this parameter without a value, which SqlClient
        ' reports as a missing parameter instead of storing NULL.
        cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        cmd.Parameters.AddWithValue("@F_ALTA", f_alta)
        cmd.Parameters.AddWithValue("@USUARIO", USUARIO)

        Try
            cnn.Open()
            cmd.ExecuteNonQuery()
            cnn.Close()
        Finally
            cmd.Dispose()
            cnn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' The count returned by ExecuteNonQuery is discarded, so a key with no matching row changes
    ''' nothing and raises no error.
    ''' </summary>
    Public Shared Sub UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer, ByVal cantidad As Decimal, ByVal comentarios As String, ByVal f_modi As Date)

        Using cnn As SqlConnection = New _
            SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As SqlCommand = _
            New SqlCommand("UPDATE LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD SET DESCRIPCION = @DESCRIPCION, CANTIDAD = @CANTIDAD, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)

                cmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_MODI", f_modi)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                ' SqlClient binds parameters by name, so listing the key parameters after the SET
                ' values does not affect the statement.
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Removes every row matching all four keys; when none match, the call does nothing.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer)

        Dim cnn As SqlConnection = _
            New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

        Dim cmd As SqlCommand = _
            New SqlCommand("DELETE LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)

        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)

        Try
            cnn.Open()
            cmd.ExecuteNonQuery()
            cnn.Close()
        Finally
            cmd.Dispose()
            cnn.Dispose()
        End Try

    End Sub

End Class
