Imports System.Data.SqlClient
Imports Melrilia_Tipos_SM

''' <summary>
''' Owns the TIPOS_CONCEPTO_TC lookup table, which maps TiposConceptoTCENUM values to descriptions.
''' It seeds the table from a fixed list whenever the table is created.
''' </summary>
Public Class oTIPOS_CONCEPTO_TC
    Public Shared Sub [CREATE](trs As SqlTransaction)
        ' TIPO is TINYINT, so each enum value stored must fit in 0–255.
        Dim SQL As String = "
      CREATE TABLE TIPOS_CONCEPTO_TC 
      (
      TIPO TINYINT NOT NULL, 
      DESCRIPCION NVARCHAR(50), 
      CONSTRAINT PK_TIPOS_CONCEPTO_TC
      PRIMARY KEY (TIPO)
      )"

        Using cmd As New SqlCommand(SQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        ' Seeding on the same transaction makes the table and its rows commit or roll back
        ' together.
        INICIALIZA(trs)
    End Sub

    ''' <summary>
    ''' Runs on its own connection, not inside any caller transaction; a missing TIPO deletes
    ''' nothing.
    ''' </summary>
    Public Shared Sub DELETE(tipo As mTipos.TiposConceptoTCENUM)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlCommand("DELETE FROM TIPOS_CONCEPTO_TC WHERE TIPO = @TIPO", cnn)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Inserting a TIPO already present violates the primary key.
    ''' </summary>
    Public Shared Sub [INSERT](trs As SqlTransaction, tipo As mTipos.TiposConceptoTCENUM, descripcion As String)
        Using cmd As New SqlCommand("INSERT INTO TIPOS_CONCEPTO_TC (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function SELECT_DESCRIPCION(tipo As mTipos.TiposConceptoTCENUM) As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlCommand("SELECT DESCRIPCION FROM TIPOS_CONCEPTO_TC WHERE TIPO = @TIPO", cnn)
                cmd.Parameters.AddWithValue("@TIPO", tipo)
                ' A missing TIPO makes ExecuteScalar return Nothing, and the ToString call then
                ' raises a NullReferenceException. A NULL DESCRIPCION comes back as DBNull, whose
                ' ToString is an empty string.
                Return cmd.ExecuteScalar().ToString
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Can be rerun on an existing table: it empties it, then inserts 17 fixed rows. Each
    ''' description is the enum member name with underscores turned into spaces.
    ''' </summary>
    Public Shared Sub INICIALIZA(trs As SqlTransaction)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' DELETE without FROM is valid T-SQL. Clearing every row first keeps the reinserts
            ' below from colliding with the primary key.
            Using cmd As New SqlCommand("DELETE TIPOS_CONCEPTO_TC", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
        End Using

        INSERT(trs, mTipos.TiposConceptoTCENUM.NO_APLICA, "NO APLICA")
        INSERT(trs, mTipos.TiposConceptoTCENUM.BASICO, "BASICO")
        INSERT(trs, mTipos.TiposConceptoTCENUM.ANTIGUEDAD, "ANTIGUEDAD")
        INSERT(trs, mTipos.TiposConceptoTCENUM.PRESENTISMO, "PRESENTISMO")
        INSERT(trs, mTipos.TiposConceptoTCENUM.TITULO, "TITULO")
        INSERT(trs, mTipos.TiposConceptoTCENUM.OTROS_REMUNERATIVOS, "OTROS REMUNERATIVOS")
        INSERT(trs, mTipos.TiposConceptoTCENUM.APORTE_JUBILATORIO, "APORTE JUBILATORIO")
        INSERT(trs, mTipos.TiposConceptoTCENUM.APORTE_OBRA_SOCIAL, "APORTE OBRA SOCIAL")
        INSERT(trs, mTipos.TiposConceptoTCENUM.APORTE_SERVICIO_FUNEBRE, "APORTE SERVICIO FUNEBRE")
        INSERT(trs, mTipos.TiposConceptoTCENUM.APORTE_SEGURO_DE_VIDA, "APORTE SEGURO DE VIDA")
        INSERT(trs, mTipos.TiposConceptoTCENUM.APORTE_SINDICAL, "APORTE SINDICAL")
        INSERT(trs, mTipos.TiposConceptoTCENUM.OTROS_DESCUENTOS, "OTROS DESCUENTOS")
        INSERT(trs, mTipos.TiposConceptoTCENUM.NO_REMUNERATIVOS, "NO REMUNERATIVOS")
        INSERT(trs, mTipos.TiposConceptoTCENUM.ASIGNACIONES_FAMILIARES, "ASIGNACIONES FAMILIARES")
        INSERT(trs, mTipos.TiposConceptoTCENUM.CONTRIBUCION_JUBILATORIA, "CONTRIBUCION JUBILATORIA")
        INSERT(trs, mTipos.TiposConceptoTCENUM.CONTRIBUCION_OBRA_SOCIAL, "CONTRIBUCION OBRA SOCIAL")
        INSERT(trs, mTipos.TiposConceptoTCENUM.OTRAS_CONTRUBICIONES, "OTRAS CONTRUBICIONES")
    End Sub
End Class
