' Stores a Boolean VALIDO flag per legajo, anio, mes and codigo in
' LEGAJOS_CONCEPTOS_MENSUALES_VALIDO, with shared methods to test for, insert, update and delete a
' row. Each method opens its own connection and runs a single statement bound by named parameters.
' Writes add the oCONCEPTOS description, comentarios, a date and USUARIO. Because valido is a
' Boolean, a stored row can carry False, so EXISTE reporting a row says nothing about the flag's
' value.
Option Explicit On

Imports System.Data.SqlClient


Public Class oLEGAJOS_CONCEPTOS_MENSUALES_VALIDO

    ''' <summary>
    ''' Counts rows for the key and returns True for any count above zero.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer) As Boolean

        Dim count As Int64

        Dim cnn As SqlConnection = _
        New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

        Dim cmd As SqlCommand = _
            New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_MENSUALES_VALIDO WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)

        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)

        Try
            ' Open sits inside the Try, so the Finally also runs when connecting fails; Close on a
            ' connection that never opened does not throw.
            cnn.Open()
            count = cmd.ExecuteScalar()
        Finally
            cnn.Close()
        End Try

        Return (count > 0)

    End Function

    ''' <summary>
    ''' Adds a row for the key; valido is sent as a bit parameter through AddWithValue.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer, ByVal valido As Boolean, ByVal comentarios As String, ByVal f_alta As Date)

        Dim cnn As SqlConnection = _
            New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

        Dim cmd As SqlCommand = _
            New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_MENSUALES_VALIDO (LEGAJO, ANIO, MES, CODIGO, DESCRIPCION, VALIDO, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @ANIO, @MES, @CODIGO, @DESCRIPCION, @VALIDO, @COMENTARIOS, @F_ALTA, @USUARIO)", cnn)

        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        cmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
        cmd.Parameters.AddWithValue("@VALIDO", valido)
        cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        cmd.Parameters.AddWithValue("@F_ALTA", f_alta)
        cmd.Parameters.AddWithValue("@USUARIO", USUARIO)

        ' The Finally closes the connection whether or not the insert succeeds, and any exception
        ' reaches the caller.
        Try
            cnn.Open()
            cmd.ExecuteNonQuery()
        Finally
            cnn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites VALIDO and the other non-key columns for the matching row, setting F_MODI from
    ''' the caller and leaving F_ALTA intact.
    ''' </summary>
    Public Shared Sub UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer, ByVal valido As Boolean, ByVal comentarios As String, ByVal f_modi As Date)

        Using cnn As SqlConnection = _
            New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As SqlCommand = New SqlCommand("UPDATE LEGAJOS_CONCEPTOS_MENSUALES_VALIDO SET DESCRIPCION = @DESCRIPCION, VALIDO = @VALIDO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)

                cmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                cmd.Parameters.AddWithValue("@VALIDO", valido)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_MODI", f_modi)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)

                ' The affected-row count is ignored, so updating a key that has no row leaves the
                ' table unchanged without an error.
                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Removes the rows for the key; calling it for a key with no row has no effect.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer)

        Dim cnn As SqlConnection = _
            New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

        Dim cmd As SqlCommand = _
            New SqlCommand("DELETE LEGAJOS_CONCEPTOS_MENSUALES_VALIDO WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)

        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)

        Try
            cnn.Open()
            cmd.ExecuteNonQuery()
        Finally
            cnn.Close()
        End Try

    End Sub

End Class
