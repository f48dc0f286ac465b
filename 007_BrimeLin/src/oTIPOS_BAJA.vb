''' <summary>
''' Holds the catalogue of termination types, mapping each TiposBajaENUM value to a description in
''' TIPOS_BAJA. CREATE builds the table and then calls INICIALIZA on the same transaction, which
''' clears it and seeds six fixed types, so a newly built table comes already filled. INSERT needs a
''' caller transaction. DELETE and SELECT_DESCRIPCION each open their own connection and act outside
''' any transaction.
''' </summary>
Public Class oTIPOS_BAJA

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim sql As String

        sql =
        "
      CREATE TABLE TIPOS_BAJA 
      (
      TIPO TINYINT NOT NULL, 
      DESCRIPCION NVARCHAR(50), 
      CONSTRAINT PK_TIPOS_BAJA
      PRIMARY KEY (TIPO)
      )"
        Using ocmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
            ocmd.ExecuteNonQuery()
        End Using

        INICIALIZA(trs)

    End Sub

    ''' <summary>
    ''' This runs outside any transaction, so the row is gone as soon as the command completes.
    ''' </summary>
    Public Shared Sub DELETE(ByVal tipo As Melrilia_Tipos_SM.mTipos.TiposBajaENUM)
        Using ocn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ocn.Open()
            Using ocmd As New SqlClient.SqlCommand("DELETE FROM TIPOS_BAJA WHERE TIPO = @TIPO", ocn)
                ocmd.Parameters.AddWithValue("@TIPO", tipo)
                ocmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As Melrilia_Tipos_SM.mTipos.TiposBajaENUM, ByVal descripcion As String)
        Using ocmd As New SqlClient.SqlCommand("INSERT INTO TIPOS_BAJA (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            ocmd.Parameters.AddWithValue("@TIPO", tipo)
            ocmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            ocmd.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Function SELECT_DESCRIPCION(ByVal tipo As Melrilia_Tipos_SM.mTipos.TiposBajaENUM) As String

        Using ocn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ocn.Open()
            Using ocmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM TIPOS_BAJA WHERE TIPO = @TIPO", ocn)
                ocmd.Parameters.AddWithValue("@TIPO", tipo)
                ' A type with no row makes ExecuteScalar return Nothing, and calling ToString on
                ' it then throws, so only types that have been seeded can be looked up.
                Return ocmd.ExecuteScalar.ToString()
            End Using
        End Using

    End Function
    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)

        Using ocn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ocn.Open()
            ' Removing every row first lets INICIALIZA run again on a filled table without
            ' primary-key clashes from the inserts below.
            Using ocmd As New SqlClient.SqlCommand("DELETE TIPOS_BAJA", trs.Connection, trs)
                ocmd.ExecuteNonQuery()
            End Using
        End Using

        ' These six inserts share the caller's transaction, so if any one of them fails, the
        ' caller can roll back the clearing and all the inserts together.
        INSERT(trs, Melrilia_Tipos_SM.mTipos.TiposBajaENUM.Rescision, "RESCISIÓN")
        INSERT(trs, Melrilia_Tipos_SM.mTipos.TiposBajaENUM.Renuncia, "RENUNCIA")
        INSERT(trs, Melrilia_Tipos_SM.mTipos.TiposBajaENUM.Jubilacion, "JUBILACION")
        INSERT(trs, Melrilia_Tipos_SM.mTipos.TiposBajaENUM.Fallecimiento, "FALLECIMIENTO")
        INSERT(trs, Melrilia_Tipos_SM.mTipos.TiposBajaENUM.Vencimiento, "VENCIMIENTO")
        INSERT(trs, Melrilia_Tipos_SM.mTipos.TiposBajaENUM.Otros, "OTROS")

    End Sub

End Class
