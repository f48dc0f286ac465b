' Maintains the family members recorded against a LEGAJO in LEGAJOS_FAMILIARES, where a member is
' identified by LEGAJO plus NUMERO_DOCUMENTO. INSERT, UPDATE and DELETE each finish by counting
' the members flagged ADHERENTE_OS and ADHERENTE_SF. They write those totals into ADHERENTES_OS
' and ADHERENTES_SF of the matching LEGAJOS row, so those columns are derived from this table
' whenever changes go through these methods. Each method opens its own connection and runs its
' statements one after another with no transaction, so each statement takes effect on its own as
' soon as it runs.
Imports System.Data.SqlClient

Public Class oLEGAJOS_FAMILIARES
    ''' <summary>
    ''' Adds one member row, then refreshes both totals on LEGAJOS. For example, if the LEGAJO now
    ''' has three members and two of them have ADHERENTE_OS = 1, ADHERENTES_OS becomes 2.
    ''' </summary>
    Public Shared Sub INSERT(ByVal legajo As Int64, ByVal nombre As String, ByVal apellido_casado As String, ByVal tipo_documento As String, ByVal numero_documento As Int64, ByVal nacimiento As Date, ByVal sexo As String, ByVal nacionalidad As String, ByVal parentesco As String, ByVal estudio As String, ByVal anio_lectivo As Int16, ByVal tipo_constancia_escolar As Byte, ByVal salud As String, ByVal alta As Date, ByVal adherente_os As Boolean, ByVal adherente_sf As Boolean, ByVal grupo_familiar As Int16, ByVal activo As Boolean)
        Using cnn_sql As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn_sql.Open()
            Using cmd_sql As SqlCommand = New SqlCommand("INSERT INTO LEGAJOS_FAMILIARES (LEGAJO, NOMBRE, APELLIDO_CASADO, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, NACIMIENTO, SEXO, NACIONALIDAD, PARENTESCO, ESTUDIO, ANIO_LECTIVO, TIPO_CONSTANCIA_ESCOLAR, SALUD, ALTA, ADHERENTE_OS, ADHERENTE_SF, GRUPO_FAMILIAR, ACTIVO)" &
                                              " VALUES (@LEGAJO, @NOMBRE, @APELLIDO_CASADO, @TIPO_DOCUMENTO, @NUMERO_DOCUMENTO, @NACIMIENTO, @SEXO, @NACIONALIDAD, @PARENTESCO, @ESTUDIO, @ANIO_LECTIVO, @TIPO_CONSTANCIA_ESCOLAR, @SALUD, @ALTA, @ADHERENTE_OS, @ADHERENTE_SF, @GRUPO_FAMILIAR, @ACTIVO)", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@legajo", legajo)
                cmd_sql.Parameters.AddWithValue("@nombre", nombre)
                cmd_sql.Parameters.AddWithValue("@apellido_casado", apellido_casado)
                cmd_sql.Parameters.AddWithValue("@tipo_documento", tipo_documento)
                cmd_sql.Parameters.AddWithValue("@numero_documento", numero_documento)
                ' Only nacimiento turns the default Date value into NULL; alta and the remaining
                ' values are sent exactly as given.
                If nacimiento <> Nothing Then
                    cmd_sql.Parameters.AddWithValue("@nacimiento", nacimiento)
                Else
                    cmd_sql.Parameters.AddWithValue("@nacimiento", DBNull.Value)
                End If
                cmd_sql.Parameters.AddWithValue("@sexo", sexo)
                cmd_sql.Parameters.AddWithValue("@nacionalidad", nacionalidad)
                cmd_sql.Parameters.AddWithValue("@parentesco", parentesco)
                cmd_sql.Parameters.AddWithValue("@estudio", estudio)
                cmd_sql.Parameters.AddWithValue("@anio_lectivo", anio_lectivo)
                cmd_sql.Parameters.AddWithValue("@tipo_constancia_escolar", tipo_constancia_escolar)
                cmd_sql.Parameters.AddWithValue("@salud", salud)
                cmd_sql.Parameters.AddWithValue("@alta", alta)
                cmd_sql.Parameters.AddWithValue("@adherente_os", adherente_os)
                cmd_sql.Parameters.AddWithValue("@adherente_sf", adherente_sf)
                cmd_sql.Parameters.AddWithValue("@grupo_familiar", grupo_familiar)
                cmd_sql.Parameters.AddWithValue("@activo", activo)
                cmd_sql.ExecuteNonQuery()
            End Using
            ' COUNT(*) always returns a number, 0 when no member is flagged, so no NULL check is
            ' needed. ExecuteScalar returns Object, and the value reaches the Integer through
            ' Visual Basic's implicit conversion.
            Dim adherentes_os As Integer = 0
            Using cmd_sql As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @LEGAJO AND ADHERENTE_OS = 1", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                adherentes_os = cmd_sql.ExecuteScalar
            End Using
            ' Overwrites the stored total with the fresh count instead of incrementing it, so
            ' running the refresh again gives the same result.
            Using cmd_sql As SqlCommand = New SqlCommand("UPDATE LEGAJOS SET ADHERENTES_OS = @ADHERENTES_OS WHERE LEGAJO = @LEGAJO", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_sql.Parameters.AddWithValue("@ADHERENTES_OS", adherentes_os)
                cmd_sql.ExecuteNonQuery()
            End Using

            ' Same recount, this time for the ADHERENTE_SF flag, written to ADHERENTES_SF.
            Dim adherentes_sf As Integer = 0
            Using cmd_sql As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @LEGAJO AND ADHERENTE_SF = 1", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                adherentes_sf = cmd_sql.ExecuteScalar
            End Using
            Using cmd_sql As SqlCommand = New SqlCommand("UPDATE LEGAJOS SET ADHERENTES_SF = @ADHERENTES_SF WHERE LEGAJO = @LEGAJO", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_sql.Parameters.AddWithValue("@ADHERENTES_SF", adherentes_sf)
                cmd_sql.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Finds the member by LEGAJO and NUMERO_DOCUMENTO, so this method cannot change the document
    ''' number itself; every other column is overwritten. The totals are recounted afterwards
    ''' because either adherent flag may have changed. If no member matches, the update touches no
    ''' row, but the totals are still rewritten from the current rows.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal legajo As Int64, ByVal nombre As String, ByVal apellido_casado As String, ByVal tipo_documento As String, ByVal numero_documento As Int64, ByVal nacimiento As Date, ByVal sexo As String, ByVal nacionalidad As String, ByVal parentesco As String, ByVal estudio As String, ByVal anio_lectivo As Int16, ByVal tipo_constancia_escolar As Byte, ByVal salud As String, ByVal alta As Date, ByVal adherente_os As Boolean, ByVal adherente_sf As Boolean, ByVal grupo_familiar As Int16, ByVal activo As Boolean)
        Using cnn_sql As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn_sql.Open()
            Using cmd_sql As SqlCommand = New SqlCommand("UPDATE LEGAJOS_FAMILIARES SET NOMBRE = @NOMBRE, APELLIDO_CASADO = @APELLIDO_CASADO, TIPO_DOCUMENTO = @TIPO_DOCUMENTO, NACIMIENTO = @NACIMIENTO, SEXO = @SEXO, NACIONALIDAD = @NACIONALIDAD, PARENTESCO = @PARENTESCO, ESTUDIO = @ESTUDIO, ANIO_LECTIVO = @ANIO_LECTIVO, TIPO_CONSTANCIA_ESCOLAR = @TIPO_CONSTANCIA_ESCOLAR, SALUD = @SALUD, ALTA = @ALTA, ADHERENTE_OS = @ADHERENTE_OS, ADHERENTE_SF = @ADHERENTE_SF, GRUPO_FAMILIAR = @GRUPO_FAMILIAR, ACTIVO = @ACTIVO " &
                                              "WHERE LEGAJO = @LEGAJO AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_sql.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
                cmd_sql.Parameters.AddWithValue("@nombre", nombre)
                cmd_sql.Parameters.AddWithValue("@apellido_casado", apellido_casado)
                cmd_sql.Parameters.AddWithValue("@tipo_documento", tipo_documento)
                ' As in INSERT, a default Date value for nacimiento is stored as NULL.
                If nacimiento <> Nothing Then
                    cmd_sql.Parameters.AddWithValue("@nacimiento", nacimiento)
                Else
                    cmd_sql.Parameters.AddWithValue("@nacimiento", DBNull.Value)
                End If
                cmd_sql.Parameters.AddWithValue("@sexo", sexo)
                cmd_sql.Parameters.AddWithValue("@nacionalidad", nacionalidad)
                cmd_sql.Parameters.AddWithValue("@parentesco", parentesco)
                cmd_sql.Parameters.AddWithValue("@estudio", estudio)
                cmd_sql.Parameters.AddWithValue("@anio_lectivo", anio_lectivo)
                cmd_sql.Parameters.AddWithValue("@tipo_constancia_escolar", tipo_constancia_escolar)
                cmd_sql.Parameters.AddWithValue("@salud", salud)
                cmd_sql.Parameters.AddWithValue("@alta", alta)
                cmd_sql.Parameters.AddWithValue("@adherente_os", adherente_os)
                cmd_sql.Parameters.AddWithValue("@adherente_sf", adherente_sf)
                cmd_sql.Parameters.AddWithValue("@grupo_familiar", grupo_familiar)
                cmd_sql.Parameters.AddWithValue("@activo", activo)
                cmd_sql.ExecuteNonQuery()
            End Using
            ' Recount after the update, identical to the one in INSERT.
            Dim adherentes_os As Integer = 0
            Using cmd_sql As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @LEGAJO AND ADHERENTE_OS = 1", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                adherentes_os = cmd_sql.ExecuteScalar
            End Using
            Using cmd_sql As SqlCommand = New SqlCommand("UPDATE LEGAJOS SET ADHERENTES_OS = @ADHERENTES_OS WHERE LEGAJO = @LEGAJO", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_sql.Parameters.AddWithValue("@ADHERENTES_OS", adherentes_os)
                cmd_sql.ExecuteNonQuery()
            End Using

            ' For example, switching the only member with ADHERENTE_SF = 1 to 0 makes this count
            ' 0, and the next statement then sets ADHERENTES_SF on LEGAJOS to 0.
            Dim adherentes_sf As Integer = 0
            Using cmd_sql As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @LEGAJO AND ADHERENTE_SF = 1", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                adherentes_sf = cmd_sql.ExecuteScalar
            End Using
            Using cmd_sql As SqlCommand = New SqlCommand("UPDATE LEGAJOS SET ADHERENTES_SF = @ADHERENTES_SF WHERE LEGAJO = @LEGAJO", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_sql.Parameters.AddWithValue("@ADHERENTES_SF", adherentes_sf)
                cmd_sql.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Changes only GRUPO_FAMILIAR and leaves the adherent flags alone, so no recount follows. The
    ''' document number arrives here as a String, whereas UPDATE and DELETE take an Int64.
    ''' </summary>
    Public Shared Sub UPDATE_GRUPO_FAMILIAR(ByVal legajo As Int64, ByVal numero_documento As String, ByVal grupo_familiar As Int16)
        Using cnn_sql As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn_sql.Open()
            Using cmd_sql As SqlCommand = New SqlCommand("UPDATE LEGAJOS_FAMILIARES SET GRUPO_FAMILIAR = @GRUPO_FAMILIAR " &
                                              "WHERE LEGAJO = @LEGAJO AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_sql.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
                cmd_sql.Parameters.AddWithValue("@GRUPO_FAMILIAR", grupo_familiar)
                cmd_sql.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Removes the member that matches LEGAJO and NUMERO_DOCUMENTO, then recounts. Deleting the
    ''' only member with ADHERENTE_OS = 1 sets ADHERENTES_OS on LEGAJOS to 0. The totals are
    ''' rewritten even when no row was deleted.
    ''' </summary>
    Public Shared Sub DELETE(ByVal legajo As Int64, ByVal numero_documento As Int64)
        Using cnn_sql As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn_sql.Open()
            Using cmd_sql As SqlCommand = New SqlCommand("DELETE FROM LEGAJOS_FAMILIARES " &
                                              "WHERE LEGAJO = @LEGAJO AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_sql.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
                cmd_sql.ExecuteNonQuery()
            End Using
            ' The recount runs after the delete, so the removed row is no longer counted.
            Dim adherentes_os As Integer = 0
            Using cmd_sql As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @LEGAJO AND ADHERENTE_OS = 1", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                adherentes_os = cmd_sql.ExecuteScalar
            End Using
            Using cmd_sql As SqlCommand = New SqlCommand("UPDATE LEGAJOS SET ADHERENTES_OS = @ADHERENTES_OS WHERE LEGAJO = @LEGAJO", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_sql.Parameters.AddWithValue("@ADHERENTES_OS", adherentes_os)
                cmd_sql.ExecuteNonQuery()
            End Using

            ' Same recount for ADHERENTE_SF, so both totals reflect the remaining members.
            Dim adherentes_sf As Integer = 0
            Using cmd_sql As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @LEGAJO AND ADHERENTE_SF = 1", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                adherentes_sf = cmd_sql.ExecuteScalar
            End Using
            Using cmd_sql As SqlCommand = New SqlCommand("UPDATE LEGAJOS SET ADHERENTES_SF = @ADHERENTES_SF WHERE LEGAJO = @LEGAJO", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_sql.Parameters.AddWithValue("@ADHERENTES_SF", adherentes_sf)
                cmd_sql.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
