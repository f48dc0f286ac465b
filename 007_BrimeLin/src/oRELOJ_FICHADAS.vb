' Creates the TABLA_RELOJ_FICHADAS table inside a caller's transaction, so a rollback also removes
' it.
Imports System.Data.SqlClient

Public Class oRELOJ_FICHADAS
    Public Shared Sub CREATE(trs As SqlTransaction)
        ' The clustered key on LEGAJO and HORA allows one mark per legajo per instant. Running
        ' this again when the table exists raises a SqlException.
        Dim sqlx As String = "CREATE TABLE TABLA_RELOJ_FICHADAS " &
            "(LEGAJO BIGINT NOT NULL, " &
            "HORA DATETIME NOT NULL, " &
            "TIPO_FICHADA TINYINT, " &
            "F_ALTA DATETIME, " &
            "F_MODI DATETIME, " &
            "USUARIO NVARCHAR(30), " &
            "CONSTRAINT PK_TABLA_RELOJ_FICHADAS PRIMARY KEY CLUSTERED (LEGAJO, HORA" &
            "))"
        Using cmdx As New SqlCommand(sqlx, trs.Connection, trs)
            cmdx.ExecuteNonQuery()
        End Using
    End Sub

End Class
