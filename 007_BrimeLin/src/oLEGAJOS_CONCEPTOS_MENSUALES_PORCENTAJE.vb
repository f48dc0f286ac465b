' Maintains LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE, one row per legajo, anio, mes and codigo with
' a decimal PORCENTAJE, through shared insert, update, existence and delete methods. Every method
' is self-contained: it creates its own connection, binds the key by name and runs a single
' command, with no transaction spanning calls. Writes stamp the row with the concept description
' from oCONCEPTOS and with USUARIO.
Option Explicit On

Imports System.Data.SqlClient


Public Class oLEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE


    ''' <summary>
    ''' Adds a row without checking whether one already exists for the key; whether a duplicate is
    ''' rejected depends on the table's constraints.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer, ByVal porcentaje As Decimal, ByVal comentarios As String, ByVal f_alta As Date)

        Dim cnn As SqlConnection = _
            New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

        Dim cmd As SqlCommand = _
            New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE (LEGAJO, ANIO, MES, CODIGO, DESCRIPCION, PORCENTAJE, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @ANIO, @MES, @CODIGO, @DESCRIPCION, @PORCENTAJE, @COMENTARIOS, @F_ALTA, @USUARIO)", cnn)

        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        ' The description is resolved from codigo here rather than passed in, so every row for a
        ' codigo carries the text current at write time.
        cmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
        cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
        cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        ' F_ALTA takes the caller's date as given; nothing here substitutes the current time.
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
    ''' Changes only the row whose four keys match; the number of affected rows is not returned, so
    ''' a missing row goes unnoticed.
    ''' </summary>
    Public Shared Sub UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer, ByVal porcentaje As Decimal, ByVal comentarios As String, ByVal f_modi As Date)

        Using cnn As SqlConnection = _
            New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            ' The connection is opened before the command is built, and the Using blocks close
            ' both even if the update throws.
            cnn.Open()

            Using cmd As SqlCommand = New SqlCommand("UPDATE LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE SET DESCRIPCION = @DESCRIPCION, PORCENTAJE = @PORCENTAJE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)

                cmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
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
    ''' Any positive count gives True: for example, a count of 1 returns True and 0 returns False.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer) As Boolean

        Dim count As Int64

        Dim cnn As SqlConnection = _
        New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

        Dim cmd As SqlCommand = _
            New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)

        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)

        cnn.Open()
        ' The scalar COUNT(*) result is converted implicitly from Object to Int64.
        count = cmd.ExecuteScalar()
        cnn.Close()

        Return (count > 0)

    End Function


    ''' <summary>
    ''' Removes all rows for the key; zero matching rows is not an error.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer)

        Dim cnn As SqlConnection = _
            New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

        Dim cmd As SqlCommand = _
            New SqlCommand("DELETE LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)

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
