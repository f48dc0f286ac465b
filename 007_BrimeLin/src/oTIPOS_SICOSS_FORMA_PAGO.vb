Imports System.Data.SqlClient
Imports Melrilia_Tipos_SM.mTipos

''' <summary>
''' Lookup of payment forms: three fixed rows keyed by TiposSicossFormaPagoENUM.
''' </summary>
Public Class oTIPOS_SICOSS_FORMA_PAGO
    ''' <summary>
    ''' Creates the table with a clustered primary key on TIPO and seeds it on the same trs, so
    ''' creation and seeding commit or roll back together.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sqlcmd As String = "CREATE TABLE TIPOS_SICOSS_FORMA_PAGO " &
                               "(TIPO TINYINT NOT NULL, " &
                               "DESCRIPCION NVARCHAR(50), " &
                               "CONSTRAINT PK_SJ_TIPOS_SICOSS_FORMA_PAGO PRIMARY KEY CLUSTERED " &
                               "(TIPO))"
        Using cmd As New SqlCommand(sqlcmd, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        ' Seeding must follow the CREATE TABLE, since INSERT targets the new table.
        INICIALIZA(trs)
    End Sub

    ''' <summary>
    ''' Each TIPO can appear once; a second insert of CHEQUE, for example, fails on the primary key.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal tipo As TiposSicossFormaPagoENUM, ByVal descripcion As String)
        Using cmd As New SqlCommand("INSERT INTO TIPOS_SICOSS_FORMA_PAGO (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Opens its own connection, so it takes no part in the caller's transaction; TIPO is sent as a
    ''' parameter rather than pasted into the SQL text.
    ''' </summary>
    Public Shared Function SELECT_DESCRIPCION(ByVal tipo As TiposSicossFormaPagoENUM) As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmndselect As New SqlCommand("SELECT DESCRIPCION FROM TIPOS_SICOSS_FORMA_PAGO WHERE TIPO = @TIPO", cnn)
                cmndselect.Parameters.AddWithValue("@TIPO", tipo)
                ' ExecuteScalar returns Nothing when no row matches, and ToString then throws
                ' NullReferenceException.
                SELECT_DESCRIPCION = cmndselect.ExecuteScalar.ToString
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Deletes, then reinserts the three rows, so a rerun restores exactly these and removes any
    ''' extra.
    ''' </summary>
    Public Shared Sub INICIALIZA(ByVal trs As SqlTransaction)
        ' Running on trs means a rollback also restores whatever rows were deleted here.
        Using cmd As New SqlCommand("DELETE FROM TIPOS_SICOSS_FORMA_PAGO", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        ' Rows are inserted only after the delete, so none of the three keys can collide with a
        ' leftover row.
        INSERT(trs, TiposSicossFormaPagoENUM.EFECTIVO, "EFECTIVO")
        INSERT(trs, TiposSicossFormaPagoENUM.CHEQUE, "CHEQUE")
        INSERT(trs, TiposSicossFormaPagoENUM.ACREDITACION, "ACREDITACION")
    End Sub
End Class
