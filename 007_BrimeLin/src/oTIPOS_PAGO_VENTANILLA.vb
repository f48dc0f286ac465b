' Creates and fills the TIPOS_PAGO_VENTANILLA lookup table, which pairs each TiposPagoSueldoENUM
' value with a short name and a longer explanatory note. CREATE and INICIALIZA write through the
' caller's transaction. The two SELECT functions read a single column for a given type on a
' connection of their own.
Imports System.Data.SqlClient
Imports Melrilia_Tipos_SM.mTipos

Public Class oTIPOS_PAGO_VENTANILLA
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sqlcmd As String = "CREATE TABLE TIPOS_PAGO_VENTANILLA " &
                               "(TIPO TINYINT NOT NULL, " &
                                "DESCRIPCION NVARCHAR(50), " &
                                "OBSERVACIONES NVARCHAR(255), " &
                                "CONSTRAINT PK_TIPOS_PAGO_VENTANILLA PRIMARY KEY (TIPO))"
        Using cmd As New SqlCommand(sqlcmd, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        INICIALIZA(trs)
    End Sub

    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal tipo As TiposPagoSueldoENUM, ByVal descripcion As String, ByVal observaciones As String)
        Using cmd As New SqlCommand("INSERT INTO TIPOS_PAGO_VENTANILLA (TIPO, DESCRIPCION, OBSERVACIONES) VALUES (@TIPO, @DESCRIPCION, @OBSERVACIONES)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@OBSERVACIONES", observaciones)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The numeric value of the enum is concatenated straight into the query text rather than
    ''' passed as a parameter.
    ''' </summary>
    Public Shared Function SELECT_DESCRIPCION(ByVal tipo As TiposPagoSueldoENUM) As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmndselect As New SqlCommand("SELECT DESCRIPCION FROM TIPOS_PAGO_VENTANILLA WHERE TIPO = " & tipo, cnn)
                Dim lector As SqlDataReader
                lector = cmndselect.ExecuteReader
                ' The return value of Read is ignored. If no row has this TIPO, Item(0) throws
                ' instead of returning an empty string. A NULL DESCRIPCION becomes an empty string
                ' through DBNull.ToString.
                lector.Read()
                SELECT_DESCRIPCION = lector.Item(0).ToString
                lector.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same lookup as SELECT_DESCRIPCION, applied to the OBSERVACIONES column, with the same
    ''' behaviour on a missing row or a NULL value.
    ''' </summary>
    Public Shared Function SELECT_OBSERVACIONES(ByVal tipo As TiposPagoSueldoENUM) As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmndselect As New SqlCommand("SELECT OBSERVACIONES FROM TIPOS_PAGO_VENTANILLA WHERE TIPO = " & tipo, cnn)
                Dim lector As SqlDataReader
                lector = cmndselect.ExecuteReader
                lector.Read()
                SELECT_OBSERVACIONES = lector.Item(0).ToString
                lector.Close()
            End Using
        End Using
    End Function

    Public Shared Sub INICIALIZA(ByVal trs As SqlTransaction)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' The delete runs on the caller's transaction, so the cleared table and the two
            ' inserts that follow commit or roll back together.
            Using cmd As New SqlCommand("DELETE TIPOS_PAGO_VENTANILLA", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' These notes are the text that SELECT_OBSERVACIONES returns later for each type.
        INSERT(trs, TiposPagoSueldoENUM.PAGO_A_CUENTA, "PAGO A CUENTA", "Pagos que se imputan al recibo del período. Antes de admitir un pago se controla el saldo a pagar del recibo.")
        INSERT(trs, TiposPagoSueldoENUM.ANTICIPO, "ANTICIPO", "Pagos que se realizan previos a la generación del recibo. No controla el saldo a pagar del recibo.")
    End Sub
End Class
