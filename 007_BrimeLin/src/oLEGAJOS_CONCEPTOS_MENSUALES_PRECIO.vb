' Gives LEGAJOS_CONCEPTOS_MENSUALES_PRECIO a small set of shared data operations keyed by legajo,
' anio, mes and codigo: a count-based existence test, an insert, an update of the non-key columns
' and a delete. The decimal PRECIO travels unchanged from the caller into the table. DESCRIPCION
' is looked up from oCONCEPTOS and USUARIO is read at the time of each write. Each operation opens
' and closes its own connection.
Option Explicit On

Imports System.Data.SqlClient


Public Class oLEGAJOS_CONCEPTOS_MENSUALES_PRECIO

    ''' <summary>
    ''' Returns whether any row exists for the exact combination of the four keys; a row for the
    ''' same legajo and codigo in a different mes does not count.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer) As Boolean

        Dim count As Int64

        Dim cnn As SqlConnection = _
        New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

        Dim cmd As SqlCommand = _
            New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_MENSUALES_PRECIO WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)

        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)

        ' The connection is opened outside the Try, so a failure to connect surfaces directly with
        ' nothing to close.
        cnn.Open()
        Try
            count = cmd.ExecuteScalar()
        Finally
            cnn.Close()
        End Try

        Return (count > 0)

    End Function

    ''' <summary>
    ''' Inserts one row stamped with f_alta and USUARIO; an exception from the insert propagates
    ''' after the Finally closes the connection.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer, ByVal precio As Decimal, ByVal comentarios As String, ByVal f_alta As Date)

        Dim cnn As SqlConnection = _
            New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

        Dim cmd As SqlCommand = _
            New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_MENSUALES_PRECIO (LEGAJO, ANIO, MES, CODIGO, DESCRIPCION, PRECIO, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @ANIO, @MES, @CODIGO, @DESCRIPCION, @PRECIO, @COMENTARIOS, @F_ALTA, @USUARIO)", cnn)

        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        cmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
        cmd.Parameters.AddWithValue("@PRECIO", precio)
        cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        cmd.Parameters.AddWithValue("@F_ALTA", f_alta)
        ' USUARIO is read at call time, so the row records whichever value it holds when this
        ' insert runs.
        cmd.Parameters.AddWithValue("@USUARIO", USUARIO)

        cnn.Open()
        Try
            cmd.ExecuteNonQuery()
        Finally
            cnn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Keys appear only in the WHERE clause, so this cannot move a row to another mes or codigo;
    ''' that takes a DELETE and a new INSERT.
    ''' </summary>
    Public Shared Sub UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer, ByVal precio As Decimal, ByVal comentarios As String, ByVal f_modi As Date)

        Using cnn As SqlConnection = _
            New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As SqlCommand = _
            New SqlCommand("UPDATE LEGAJOS_CONCEPTOS_MENSUALES_PRECIO SET DESCRIPCION = @DESCRIPCION, PRECIO = @PRECIO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)

                ' The description is refreshed on every update, so rows rewritten after a
                ' concept's description changes pick up the new text.
                cmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                cmd.Parameters.AddWithValue("@PRECIO", precio)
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
    ''' Deletes the rows for the key; with no match nothing happens and no error is raised.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal codigo As Integer)

        Dim cnn As SqlConnection = _
            New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

        Dim cmd As SqlCommand = _
            New SqlCommand("DELETE LEGAJOS_CONCEPTOS_MENSUALES_PRECIO WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)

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
