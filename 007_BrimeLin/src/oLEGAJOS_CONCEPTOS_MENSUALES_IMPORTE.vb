' Performs an existence check, insert, update and delete on LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE,
' where legajo, anio, mes and codigo identify a row and IMPORTE holds a decimal amount. Each call
' builds a fresh connection from CADENA_CONEXION_SQLSERVER and runs one statement. The writes also
' store a DESCRIPCION copied from oCONCEPTOS and the current USUARIO. Callers choose between
' INSERT and UPDATE themselves.
Option Explicit On

Imports System.Data.SqlClient

Public Class oLEGAJOS_CONCEPTOS_MENSUALES_IMPORTE

    ''' <summary>
    ''' True when at least one row shares all four keys; for codigo 5 in mes 3 with no stored row
    ''' the count is 0 and the result is False.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer) As Boolean

        Dim count As Int64

        Dim cnn As SqlConnection = _
        New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

        Dim cmd As SqlCommand = _
            New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)

        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)

        ' Open happens before the Try, so if it throws there is no open connection for the Finally
        ' to close.
        cnn.Open()
        Try
            count = cmd.ExecuteScalar()
        Finally
            ' Close in the Finally returns the connection even when the query throws; the
            ' exception still propagates.
            cnn.Close()
        End Try

        Return (count > 0)

    End Function

    ''' <summary>
    ''' AddWithValue infers SQL types from the .NET values: Int64, Int16, Integer, Decimal and Date
    ''' become bigint, smallint, int, decimal and datetime.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer, ByVal importe As Decimal, ByVal comentarios As String, ByVal f_alta As Date)

        Dim cnn As SqlConnection = _
            New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

        Dim cmd As SqlCommand = _
            New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE (LEGAJO, ANIO, MES, CODIGO, DESCRIPCION, IMPORTE, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @ANIO, @MES, @CODIGO, @DESCRIPCION, @IMPORTE, @COMENTARIOS, @F_ALTA, @USUARIO)", cnn)

        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        ' The description is read once per insert, so the stored text matches the concept as it
        ' was at this moment.
        cmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
        cmd.Parameters.AddWithValue("@IMPORTE", importe)
        cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        cmd.Parameters.AddWithValue("@F_ALTA", f_alta)
        cmd.Parameters.AddWithValue("@USUARIO", USUARIO)

        cnn.Open()
        Try
            cmd.ExecuteNonQuery()
        Finally
            cnn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites DESCRIPCION, IMPORTE, COMENTARIOS, F_MODI and USUARIO of the matching row, leaving
    ''' F_ALTA and the keys as they were. The Using blocks dispose cmd and then cnn on every exit.
    ''' </summary>
    Public Shared Sub UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer, ByVal importe As Decimal, ByVal comentarios As String, ByVal f_modi As Date)

        Using cnn As SqlConnection = _
            New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As SqlCommand = _
            New SqlCommand("UPDATE LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE SET DESCRIPCION = @DESCRIPCION, IMPORTE = @IMPORTE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)

                cmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                cmd.Parameters.AddWithValue("@IMPORTE", importe)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_MODI", f_modi)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Deletes by the same four keys as EXISTE, so a following EXISTE call for that key returns
    ''' False unless the row is written again.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer)

        Dim cnn As SqlConnection = _
            New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

        Dim cmd As SqlCommand = _
            New SqlCommand("DELETE LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)

        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)

        cnn.Open()
        Try
            cmd.ExecuteNonQuery()
        Finally
            cnn.Close()
        End Try

    End Sub

End Class
