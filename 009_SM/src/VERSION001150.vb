' Applies step 1150 in the caller's transaction by adding the CONFIGURACIONES column to
' PARAMETROS, then recording version 1150 and its note through INSERT_NOVEDAD_VERSION and
' UPDATE_VERSION.
Imports System.Data.SqlClient
Imports BrimeLin.oVERSION

Module VERSION001150

    Dim Resultados As New System.Text.StringBuilder

    Public Sub ACTUALIZA1150(ByVal trs As SqlTransaction)

        Dim _VERSION As Integer = 1150
        Dim _FECHA As New Date(2025, 8, 9)
        Dim _NOTA As String = "Agregar campo CONFIGURACIONES en tabla PARAMETROS."

        'Generacion de tablas y actualizaciones previas
        PARAMETROS(trs)

        Resultados.Append(_NOTA & vbCrLf & vbCrLf)
        INSERT_NOVEDAD_VERSION(trs, _VERSION, Application.ProductVersion, _FECHA, _NOTA)
        UPDATE_VERSION(trs, _VERSION, _FECHA)

    End Sub

    ''' <summary>
    ''' ACTUALIZA1150 calls this unqualified, so this module's PARAMETROS is used even though other
    ''' version modules declare a public PARAMETROS too.
    ''' </summary>
    Public Sub PARAMETROS(ByVal trs As SqlTransaction)
        Using comm As New SqlCommand("ALTER TABLE PARAMETROS ADD CONFIGURACIONES NVARCHAR(MAX)", trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using
    End Sub

End Module
