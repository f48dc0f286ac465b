' Static data-access helpers for three SQL Server tables: payment places, settlement groups and
' area partitions. Most methods open their own connection from
' CADENA_CONEXION_SQLSERVER(Integer.MinValue), run parameterized commands and dispose everything
' through Using blocks. The payment-place insert is the exception: it runs inside a transaction
' supplied by the caller. Renaming or deleting a settlement group also changes LEGAJOS_GRUPOS,
' whose GRUPO column holds the group's description text, so both statements share one transaction.
Imports System.Data.SqlClient

Public Class oDEJOS_LUGARES_PAGO

    Public Shared Function SELECT_DESCRIPCION(ByVal numero As Integer) As String
        Using cnsql As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnsql.Open()
            Using cmndsql As New SqlCommand("SELECT DESCRIPCION FROM DEJOS_LUGARES_PAGO WHERE NUMERO = @NUMERO", cnsql)
                cmndsql.Parameters.AddWithValue("@NUMERO", numero)
                Dim dtr As SqlDataReader = cmndsql.ExecuteReader
                ' Only the first matching row is read. When no row matches, the result is the
                ' empty string rather than Nothing, and a NULL DESCRIPCION also becomes "" through
                ' DBNull.ToString.
                If dtr.Read() Then
                    Return dtr("descripcion").ToString
                Else
                    Return ""
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The command runs on trs.Connection and enlists in trs, so the caller must already have
    ''' opened the connection and begun the transaction. The caller also decides whether to commit
    ''' or roll back, which lets this insert be grouped with other writes.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal numero As Integer, ByVal descripcion As String)
        Using cmndsql As New SqlCommand("INSERT INTO DEJOS_LUGARES_PAGO (NUMERO, DESCRIPCION) VALUES (@NUMERO, @DESCRIPCION)", trs.Connection, trs)
            cmndsql.Parameters.AddWithValue("@NUMERO", numero)
            cmndsql.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmndsql.ExecuteNonQuery()
        End Using
    End Sub

End Class

Public Class oGRUPOS_LIQUIDACION

    Public Shared Sub INSERT(ByVal descripcion As String)
        Using cnsql As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnsql.Open()
            Using cmndsql As New SqlCommand("INSERT INTO GRUPOS_LIQUIDACION (DESCRIPCION) VALUES (@DESCRIPCION)", cnsql)
                cmndsql.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cmndsql.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The rename matches rows by their old description text, not by a key. For example, renaming
    ''' "A" to "B" rewrites the GRUPOS_LIQUIDACION row and moves every LEGAJOS_GRUPOS row from GRUPO
    ''' "A" to "B". If either statement throws, Commit is skipped and disposing the connection
    ''' discards the uncommitted changes.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal descripcion As String, ByVal nueva_descripcion As String)
        Using cnsql As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnsql.Open()
            Dim trs As SqlTransaction = cnsql.BeginTransaction
            Using cmndsql As New SqlCommand("UPDATE GRUPOS_LIQUIDACION SET DESCRIPCION = @NUEVA_DESCRIPCION WHERE DESCRIPCION = @DESCRIPCION", cnsql, trs)
                cmndsql.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cmndsql.Parameters.AddWithValue("@NUEVA_DESCRIPCION", nueva_descripcion)
                cmndsql.ExecuteNonQuery()
            End Using
            ' This second statement keeps LEGAJOS_GRUPOS consistent with the renamed group;
            ' without it, member rows would still carry the old name.
            Using cmndsql As New SqlCommand("UPDATE LEGAJOS_GRUPOS SET GRUPO = @NUEVO_GRUPO WHERE GRUPO = @GRUPO", cnsql, trs)
                cmndsql.Parameters.AddWithValue("@GRUPO", descripcion)
                cmndsql.Parameters.AddWithValue("@NUEVO_GRUPO", nueva_descripcion)
                cmndsql.ExecuteNonQuery()
            End Using
            ' The commit is reached only after both updates have succeeded, so the two tables
            ' change together or not at all.
            trs.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Member rows are removed before the group row itself. Both deletes commit together, so no
    ''' LEGAJOS_GRUPOS row is left pointing at a group description that no longer exists.
    ''' </summary>
    Public Shared Sub DELETE(ByVal descripcion As String)
        Using cnsql As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnsql.Open()
            Dim trs As SqlTransaction = cnsql.BeginTransaction
            Using cmndsql As New SqlCommand("DELETE FROM LEGAJOS_GRUPOS WHERE GRUPO = @GRUPO", trs.Connection, trs)
                cmndsql.Parameters.AddWithValue("@GRUPO", descripcion)
                cmndsql.ExecuteNonQuery()
            End Using
            Using cmndsql As New SqlCommand("DELETE FROM GRUPOS_LIQUIDACION WHERE DESCRIPCION = @DESCRIPCION", trs.Connection, trs)
                cmndsql.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cmndsql.ExecuteNonQuery()
            End Using
            trs.Commit()
        End Using
    End Sub

End Class

Public Class oAREAS_PARTICIONES

    ''' <summary>
    ''' Every other method in this class locates a row by the pair (CODIGO, CODIGO_PARTICION).
    ''' Passing Int16 values through AddWithValue sends them as smallint parameters.
    ''' </summary>
    Public Shared Sub INSERT(ByVal codigo_area As Int16, ByVal codigo_particion As Int16, ByVal descripcion As String)
        Using cnsql As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnsql.Open()
            Using cmndsql As New SqlCommand("INSERT INTO AREAS_PARTICIONES (CODIGO, CODIGO_PARTICION, DESCRIPCION) VALUES (@CODIGO, @CODIGO_PARTICION, @DESCRIPCION)", cnsql)
                cmndsql.Parameters.AddWithValue("@CODIGO", codigo_area)
                cmndsql.Parameters.AddWithValue("@CODIGO_PARTICION", codigo_particion)
                cmndsql.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cmndsql.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Only DESCRIPCION changes, because the code pair identifies the row. If the pair is absent,
    ''' zero rows are affected and no error is raised, since the row count is ignored.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal codigo_area As Int16, ByVal codigo_particion As Int16, ByVal descripcion As String)
        Using cnsql As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnsql.Open()
            Using cmndsql As New SqlCommand("UPDATE AREAS_PARTICIONES SET DESCRIPCION = @DESCRIPCION WHERE CODIGO = @CODIGO AND CODIGO_PARTICION = @CODIGO_PARTICION", cnsql)
                cmndsql.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cmndsql.Parameters.AddWithValue("@CODIGO", codigo_area)
                cmndsql.Parameters.AddWithValue("@CODIGO_PARTICION", codigo_particion)
                cmndsql.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Sub DELETE(ByVal codigo_area As Int16, ByVal codigo_particion As Int16)
        Using cnsql As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnsql.Open()
            Using cmndsql As New SqlCommand("DELETE FROM AREAS_PARTICIONES WHERE CODIGO = @CODIGO AND CODIGO_PARTICION = @CODIGO_PARTICION", cnsql)
                cmndsql.Parameters.AddWithValue("@CODIGO", codigo_area)
                cmndsql.Parameters.AddWithValue("@CODIGO_PARTICION", codigo_particion)
                cmndsql.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function EXISTE(ByVal codigo_area As Int16, ByVal codigo_particion As Int16) As Boolean
        Using cnsql As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnsql.Open()
            Using cmndsql As New SqlCommand("SELECT COUNT(*) FROM AREAS_PARTICIONES WHERE CODIGO = @CODIGO AND CODIGO_PARTICION = @CODIGO_PARTICION", cnsql)
                cmndsql.Parameters.AddWithValue("@CODIGO", codigo_area)
                cmndsql.Parameters.AddWithValue("@CODIGO_PARTICION", codigo_particion)
                ' COUNT(*) comes back as an Integer, and CLng widens it. The function returns True
                ' for one or more matching rows.
                Dim cantidad As Long = CLng(cmndsql.ExecuteScalar)
                Return cantidad > 0
            End Using
        End Using
    End Function

    Public Shared Function SELECT_DESCRIPCION(ByVal codigo_area As Int16, ByVal codigo_particion As Int16) As String
        Using cnsql As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnsql.Open()
            Using cmndsql As New SqlCommand("SELECT DESCRIPCION FROM AREAS_PARTICIONES WHERE CODIGO = @CODIGO AND CODIGO_PARTICION = @CODIGO_PARTICION", cnsql)
                cmndsql.Parameters.AddWithValue("@CODIGO", codigo_area)
                cmndsql.Parameters.AddWithValue("@CODIGO_PARTICION", codigo_particion)
                ' ExecuteScalar reads the first column of the first matching row. A NULL
                ' description comes back as "", and EXISTE can be used beforehand to confirm that
                ' the pair is present.
                Return cmndsql.ExecuteScalar.ToString
            End Using
        End Using
    End Function

End Class
