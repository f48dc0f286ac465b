Imports System.Data.SqlClient
Imports Melrilia_Tipos_SM.mTipos

''' <summary>
''' Lookup of accounting imputation types, keyed by TiposImputacionContableENUM in a TINYINT column.
''' </summary>
Public Class oTIPOS_IMPUTACION_CONTABLE
    ''' <summary>
    ''' Creates the table and then seeds it through INICIALIZA, both on trs, so a failure in either
    ''' step can be rolled back with the other; CREATE TABLE fails if the table already exists.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sqlcmd As String = "CREATE TABLE TIPOS_IMPUTACION_CONTABLE " &
                               "(TIPO TINYINT NOT NULL, " &
                               "DESCRIPCION NVARCHAR(50), " &
                               "CONSTRAINT PK_TIPOS_CONCEPTO_SICOSS PRIMARY KEY " &
                               "(TIPO))"
        ' The command gets both trs.Connection and trs because SqlClient rejects a command on a
        ' connection with a pending transaction unless it is enlisted in that transaction.
        Using cmd As New SqlCommand(sqlcmd, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        INICIALIZA(trs)
    End Sub

    ''' <summary>
    ''' TIPO is the primary key, so inserting a value already present raises a key violation as a
    ''' SqlException; the value must also fit TINYINT, 0 to 255.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal tipo As TiposImputacionContableENUM, ByVal descripcion As String)
        Using cmd As New SqlCommand("INSERT INTO TIPOS_IMPUTACION_CONTABLE (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Runs on a fresh connection from CADENA_CONEXION_SQLSERVER, outside any caller's transaction,
    ''' and returns the first column of the first matching row.
    ''' </summary>
    Public Shared Function SELECT_DESCRIPCION(ByVal tipo As TiposImputacionContableENUM) As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' When no row has this TIPO, Read returns False and reading Item(0) throws
            ' InvalidOperationException. Callers must pass a seeded value.
            Using cmndselect As New SqlCommand("SELECT DESCRIPCION FROM TIPOS_IMPUTACION_CONTABLE WHERE TIPO = " & tipo, cnn)
                Dim lector As SqlDataReader
                lector = cmndselect.ExecuteReader
                lector.Read()
                ' DESCRIPCION is nullable; a NULL comes back as DBNull, whose ToString gives an
                ' empty string rather than throwing.
                SELECT_DESCRIPCION = lector.Item(0).ToString
                lector.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Reseeds the lookup so that afterwards the table holds exactly the eleven rows below,
    ''' whatever it held before; CREATE calls it, and it can also reset an existing table.
    ''' </summary>
    Public Shared Sub INICIALIZA(ByVal trs As SqlTransaction)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' Only trs's connection runs this delete, so it rolls back together with the eleven
            ' inserts that follow.
            Using cmd As New SqlCommand("DELETE TIPOS_IMPUTACION_CONTABLE", trs.Connection, trs)
                ' Clearing first lets a rerun insert the same TIPO values without primary key
                ' violations.
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' DESCRIPCION allows 50 characters; the longest text here has 28.
        INSERT(trs, TiposImputacionContableENUM.SUELDOS_Y_RETRIBUCIONES, "SUELDOS Y RETRIBUCIONES")
        INSERT(trs, TiposImputacionContableENUM.SUPLEMENTOS_VARIOS, "SUPLEMENTOS VARIOS")
        INSERT(trs, TiposImputacionContableENUM.ADICIONALES_REMUNERATIVOS, "ADICIONALES REMUNERATIVOS")
        INSERT(trs, TiposImputacionContableENUM.SERVICIOS_EXTRAORDINARIOS, "SERVICIOS EXTRAORDINARIOS")
        INSERT(trs, TiposImputacionContableENUM.SAC, "SAC")
        INSERT(trs, TiposImputacionContableENUM.CONTRIBUCION_JUBILACION, "CONTRIBUCION JUBILACION")
        INSERT(trs, TiposImputacionContableENUM.CONTRIBUCION_OBRA_SOCIAL, "CONTRIBUCION OBRA SOCIAL")
        INSERT(trs, TiposImputacionContableENUM.ADICIONALES_NO_REMUNERATIVOS, "ADICIONALES NO REMUNERATIVOS")
        INSERT(trs, TiposImputacionContableENUM.ASIGNACIONES_FAMILIARES, "ASIGNACIONES FAMILIARES")
        INSERT(trs, TiposImputacionContableENUM.SEGUROS_Y_COMISIONES, "SEGUROS Y COMISIONES")
        INSERT(trs, TiposImputacionContableENUM.PROVISION_SAC, "PROVISION SAC")
    End Sub
End Class
