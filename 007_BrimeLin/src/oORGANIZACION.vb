Imports System.Data.SqlClient
''' <summary>
''' The reads and writes here treat ORGANIZACION as holding one settings row. Every UPDATE has no
''' WHERE clause, so it sets the column on all rows. Every read takes only the first row returned,
''' and row order is not guaranteed.
''' </summary>
Public Class oORGANIZACION

    ''' <summary>
    ''' Runs on the caller's transaction and its connection, so the caller decides whether to commit
    ''' or roll back. The statement fails if the table already exists.
    ''' </summary>
    Public Shared Sub CREAR(ByVal trs As SqlTransaction)
        ' The statement creates eight columns, and every one except NUMERO_MUNICIPIO is declared
        ' NULL. NUMERO_MUNICIPIO has no nullability given, so the server's default decides it. CP
        ' is capped at four characters and FIRMA holds binary image data.
        Dim sentencia As String = "CREATE TABLE ORGANIZACION (NOMBRE nvarchar(50) NULL, DIRECCION nvarchar(50) NULL, LOCALIDAD nvarchar(50) NULL, " _
            & "CP nvarchar(4) NULL, PROVINCIA nvarchar(50) NULL, FIRMA image NULL, MOSTRAR_DEJOS bit NULL, " _
            & "NUMERO_MUNICIPIO INT," _
         & ")"
        ' The command joins the caller's transaction. SQL Server treats CREATE TABLE as
        ' transactional, so a rollback by the caller removes the table again. trs must still be
        ' active, because its Connection property supplies the open connection.
        Using cmd As New SqlCommand(sentencia, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Adds a row without checking whether one exists. Since the readers take the first row and the
    ''' setters change every row, a second insert makes the values read depend on row order. The
    ''' caller owns the transaction.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, nombre As String, direccion As String, localidad As String, cp As String, provincia As String, cuit As String, numero_municipio As String)
        ' The nine column names and the nine parameter names in VALUES are matched by position.
        ' Adding or moving a column means changing both lists and adding the matching AddWithValue
        ' call below.
        Dim sentencia As String = "INSERT INTO ORGANIZACION (NOMBRE ,DIRECCION,LOCALIDAD,CP,PROVINCIA,CUIT,FIRMA,MOSTRAR_DEJOS, " _
            & "NUMERO_MUNICIPIO" _
            & ")VALUES(@NOMBRE,@DIRECCION,@LOCALIDAD,@CP,@PROVINCIA,@CUIT, @FIRMA,@MOSTRAR_DEJOS, @NUMERO_MUNICIPIO)"
        ' trs.Connection must be open and the transaction not yet committed or rolled back. The
        ' insert becomes permanent only when the caller commits.
        Using comando As New SqlCommand(sentencia, trs.Connection, trs)
            ' AddWithValue sends each String argument as an nvarchar sized to its value. A Nothing
            ' argument leaves the parameter without a value, and SqlClient then reports it as not
            ' supplied rather than writing NULL. Callers therefore pass empty strings for blank
            ' fields.
            comando.Parameters.AddWithValue("@NOMBRE", nombre)
            comando.Parameters.AddWithValue("@DIRECCION", direccion)
            comando.Parameters.AddWithValue("@LOCALIDAD", localidad)
            ' CREAR declares CP as nvarchar(4), so a longer value such as "12345" makes SQL Server
            ' reject the statement with a truncation error instead of cutting it to four
            ' characters.
            comando.Parameters.AddWithValue("@CP", cp)
            comando.Parameters.AddWithValue("@PROVINCIA", provincia)
            comando.Parameters.AddWithValue("@CUIT", cuit)
            ' A new row starts with no signature image and with MOSTRAR_DEJOS turned off.
            comando.Parameters.AddWithValue("@FIRMA", DBNull.Value)
            comando.Parameters.AddWithValue("@MOSTRAR_DEJOS", False)
            ' The row starts with NUMERO_MUNICIPIO at 0. UPDATE or UPDATE_NUMERO_MUNICIPIO set the
            ' real number afterwards.
            comando.Parameters.AddWithValue("@NUMERO_MUNICIPIO", 0)

            ' The readers below each open their own connection, so none of them sees this row
            ' until the caller commits trs.
            comando.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Writes every settings field on every row in one statement, under the caller's transaction.
    ''' Besides the given values, each call also writes FIRMA as NULL and MOSTRAR_DEJOS as False.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlTransaction, nombre As String, direccion As String, localidad As String, cp As String, provincia As String, cuit As String, numero_municipio As String)
        Dim sentencia As String = "UPDATE ORGANIZACION SET NOMBRE = @NOMBRE, DIRECCION = @DIRECCION, " _
            & "LOCALIDAD = @LOCALIDAD, CP = @CP," _
            & "PROVINCIA = @PROVINCIA, CUIT = @CUIT, FIRMA = @FIRMA, MOSTRAR_DEJOS = @MOSTRAR_DEJOS, " _
            & "NUMERO_MUNICIPIO = @NUMERO_MUNICIPIO"

        ' Like INSERT, this needs an open connection and a live transaction on trs. Nothing is
        ' visible to the separate-connection readers until commit.
        Using comando As New SqlCommand(sentencia, trs.Connection, trs)
            comando.Parameters.AddWithValue("@NOMBRE", nombre)
            comando.Parameters.AddWithValue("@DIRECCION", direccion)
            comando.Parameters.AddWithValue("@LOCALIDAD", localidad)
            comando.Parameters.AddWithValue("@CP", cp)
            comando.Parameters.AddWithValue("@PROVINCIA", provincia)
            comando.Parameters.AddWithValue("@CUIT", cuit)
            comando.Parameters.AddWithValue("@FIRMA", DBNull.Value)
            comando.Parameters.AddWithValue("@MOSTRAR_DEJOS", False)
            ' numero_municipio is a String, so it goes out as nvarchar and SQL Server converts it
            ' to INT on assignment. "12" stores 12, "" stores 0, and "abc" makes ExecuteNonQuery
            ' throw a conversion error.
            comando.Parameters.AddWithValue("@NUMERO_MUNICIPIO", numero_municipio)
            ' The count of changed rows is not checked. On an empty table the UPDATE changes
            ' nothing and raises no error, so INSERT must have run before this method has any
            ' effect.
            comando.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Opens a fresh connection for each call, independent of any transaction held elsewhere. Two
    ''' calls can therefore read different values if a write commits between them.
    ''' </summary>
    Public Shared Function SELECT_PARAMETROS_NOMBRE() As String
        Dim datos As SqlDataReader
        ' Every method in this class that opens its own connection passes the same argument,
        ' Integer.MinValue, to CADENA_CONEXION_SQLSERVER for its connection string.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Dim comando As New SqlCommand("SELECT NOMBRE FROM ORGANIZACION", cn)
            datos = comando.ExecuteReader()
            ' If the table is empty, Read returns False and the Item access below raises
            ' InvalidOperationException. A NULL column reads as an empty string, because
            ' DBNull.ToString returns String.Empty.
            datos.Read()

            ' The value read is whatever the first returned row holds. If INSERT ran more than
            ' once, the result can differ between calls.
            Dim nombre = datos.Item("nombre").ToString
            ' Closing the reader before returning releases it ahead of the connection's disposal
            ' at End Using. The returned string was already copied out.
            datos.Close()

            ' Returning inside the Using block still disposes the connection, after the return
            ' value has been taken.
            Return nombre
        End Using
    End Function

    ''' <summary>
    ''' Builds a one-line address from three columns of the first row. A row holding "Calle 1",
    ''' "Centro" and "Norte" returns "Calle 1 - Centro - Norte".
    ''' </summary>
    Public Shared Function SELECT_PARAMETROS_DIRECCION() As String
        Dim datos As SqlDataReader
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Every column is selected, though only three are read. The reader matches column
            ' names without regard to case, so the lower-case names below find the upper-case
            ' columns.
            Using comando As New SqlCommand("SELECT * FROM ORGANIZACION", cn)
                datos = comando.ExecuteReader()
                ' An empty table makes the Item access below throw, as in
                ' SELECT_PARAMETROS_NOMBRE.
                datos.Read()
                ' Joins three columns with " - ". With DIRECCION and LOCALIDAD NULL and PROVINCIA
                ' set to P, the result is " -  - P", with the empty parts kept.
                Dim direccion = datos.Item("direccion").ToString & " - " & datos.Item("localidad").ToString & " - " & datos.Item("provincia").ToString
                datos.Close()
                ' The connection is closed explicitly before returning, and the Dispose run by End
                ' Using on an already closed connection does no further work.
                cn.Close()
                Return direccion
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Reads only the CP column of the first row, so the value is not combined with other fields as
    ''' in SELECT_PARAMETROS_DIRECCION.
    ''' </summary>
    Public Shared Function SELECT_PARAMETROS_CODIGO_POSTAL() As String
        Dim datos As SqlDataReader
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CP FROM ORGANIZACION", cn)
                datos = comando.ExecuteReader()
                ' Same empty-table and NULL behaviour as SELECT_PARAMETROS_NOMBRE.
                datos.Read()
                ' CP is declared nvarchar(4) in CREAR, so the postal code returned is at most four
                ' characters long.
                Dim codigo_postal = datos.Item("cp").ToString
                datos.Close()
                cn.Close()
                Return codigo_postal
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns LOCALIDAD on its own. SELECT_PARAMETROS_DIRECCION returns the same value as the
    ''' middle part of its joined string.
    ''' </summary>
    Public Shared Function SELECT_PARAMETROS_LOCALIDAD() As String
        Dim datos As SqlDataReader
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT LOCALIDAD FROM ORGANIZACION", cn)
                datos = comando.ExecuteReader()
                ' An empty table makes the Item access below throw, and a NULL value comes back as
                ' an empty string.
                datos.Read()
                Dim localidad = datos.Item("localidad").ToString
                datos.Close()
                cn.Close()
                Return localidad
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns PROVINCIA on its own, which is the last part of the SELECT_PARAMETROS_DIRECCION
    ''' string.
    ''' </summary>
    Public Shared Function SELECT_PARAMETROS_PROVINCIA() As String
        Dim datos As SqlDataReader
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT PROVINCIA FROM ORGANIZACION", cn)
                datos = comando.ExecuteReader()
                datos.Read()
                Dim provincia = datos.Item("provincia").ToString
                datos.Close()
                cn.Close()
                Return provincia
            End Using
        End Using
    End Function

    ''' <summary>
    ''' CUIT is written by INSERT and UPDATE together with the other text fields. It is read here on
    ''' a separate connection from the one those methods use.
    ''' </summary>
    Public Shared Function SELECT_PARAMETROS_CUIT() As String
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim datos As SqlDataReader
        ' The command can be built before the connection is opened, because only ExecuteReader
        ' needs cn to be open.
        Dim comando As New SqlCommand("SELECT CUIT FROM ORGANIZACION", cn)
        cn.Open()
        datos = comando.ExecuteReader()
        ' Same empty-table and NULL behaviour as the other SELECT_PARAMETROS_* readers.
        datos.Read()
        ' The lower-case name "cuit" finds the CUIT column, because the reader matches names
        ' without regard to case.
        Dim cuit = datos.Item("cuit").ToString
        datos.Close()
        cn.Close()
        Return cuit
        End Using
    End Function

    ''' <summary>
    ''' Each SELECT_CODIGO_* getter below reads one column the same way and follows the same NULL
    ''' and empty-table rules, unless a comment says otherwise.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_HIJO_N() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_HIJO_N FROM ORGANIZACION", cn)
                ' ExecuteScalar returns only the first column of the first row and discards any
                ' other rows.
                Dim cod_hijo = comando.ExecuteScalar()
                ' A NULL code comes back as Integer.MinValue, the same value the UPDATE_CODIGO_*
                ' setters turn back into NULL, so callers must test for Integer.MinValue rather
                ' than zero. With no row at all, ExecuteScalar gives Nothing, which passes this
                ' test and is returned as 0.
                If cod_hijo Is DBNull.Value Then cod_hijo = Integer.MinValue
                ' Under implicit conversion the Object is turned into an Integer at the return. A
                ' stored 15 returns 15, and a NULL returns Integer.MinValue, which is -2147483648.
                Return cod_hijo
            End Using
        End Using
    End Function

    ''' <summary>
    ''' This getter reads CODIGO_ASIGNACION_COMPLEMENTARIA_N, a column separate from
    ''' CODIGO_ASIGNACION_COMPLEMENTARIA_I read further down. Changing one leaves the other
    ''' untouched.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_ASIGNACION_COMPLEMENTARIA_N() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_ASIGNACION_COMPLEMENTARIA_N FROM ORGANIZACION", cn)
                Dim cod_asignacion_complementaria = comando.ExecuteScalar()
                If cod_asignacion_complementaria Is DBNull.Value Then cod_asignacion_complementaria = Integer.MinValue
                Return cod_asignacion_complementaria
            End Using
        End Using
    End Function


    ''' <summary>
    ''' Reads CODIGO_HIJO_I, which is stored apart from CODIGO_HIJO_N. Each one has its own
    ''' NULL-to-Integer.MinValue mapping.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_HIJO_I() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_HIJO_I FROM ORGANIZACION", cn)
                Dim cod_hijo = comando.ExecuteScalar()
                If cod_hijo Is DBNull.Value Then cod_hijo = Integer.MinValue
                Return cod_hijo
            End Using
        End Using
    End Function

    Public Shared Function SELECT_CODIGO_ASIGNACION_COMPLEMENTARIA_I() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_ASIGNACION_COMPLEMENTARIA_I FROM ORGANIZACION", cn)
                Dim cod_asignacion_complementaria = comando.ExecuteScalar()
                If cod_asignacion_complementaria Is DBNull.Value Then cod_asignacion_complementaria = Integer.MinValue
                Return cod_asignacion_complementaria
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The ayuda escolar getters declare the variable As Object explicitly. The other getters let
    ''' it be inferred from ExecuteScalar, which also gives Object, so both forms behave the same.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_AYUDA_ESCOLAR_N() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_AYUDA_ESCOLAR_N FROM ORGANIZACION", cn)
                Dim cod_ayuda_escolar As Object = comando.ExecuteScalar()
                If cod_ayuda_escolar Is DBNull.Value Then cod_ayuda_escolar = Integer.MinValue
                Return cod_ayuda_escolar
            End Using
        End Using
    End Function

    Public Shared Function SELECT_CODIGO_AYUDA_ESCOLAR_I() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_AYUDA_ESCOLAR_I FROM ORGANIZACION", cn)
                Dim cod_ayuda_escolar As Object = comando.ExecuteScalar()
                If cod_ayuda_escolar Is DBNull.Value Then cod_ayuda_escolar = Integer.MinValue
                Return cod_ayuda_escolar
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The getters from here on follow the same pattern: open a connection, run ExecuteScalar, and
    ''' map NULL to Integer.MinValue.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_JUBILACION() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_JUBILACION FROM ORGANIZACION", cn)
                Dim cod_jubilacion = comando.ExecuteScalar()
                If cod_jubilacion Is DBNull.Value Then cod_jubilacion = Integer.MinValue
                Return cod_jubilacion
            End Using
        End Using
    End Function

    ''' <summary>
    ''' A stored value of 0 comes back as 0, so 0 stays a valid code distinct from the NULL marker.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_OBRA_SOCIAL() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_OBRA_SOCIAL FROM ORGANIZACION", cn)
                Dim cod_obra_social = comando.ExecuteScalar()
                If cod_obra_social Is DBNull.Value Then cod_obra_social = Integer.MinValue
                Return cod_obra_social
            End Using
        End Using
    End Function

    Public Shared Function SELECT_CODIGO_SEGURO_SEPELIO() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_SEGURO_SEPELIO FROM ORGANIZACION", cn)
                Dim cod_seguro_sepelio = comando.ExecuteScalar()
                If cod_seguro_sepelio Is DBNull.Value Then cod_seguro_sepelio = Integer.MinValue
                Return cod_seguro_sepelio
            End Using
        End Using
    End Function

    Public Shared Function SELECT_CODIGO_SEGURO_VIDA() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_SEGURO_VIDA FROM ORGANIZACION", cn)
                Dim cod_seguro_vida = comando.ExecuteScalar()
                If cod_seguro_vida Is DBNull.Value Then cod_seguro_vida = Integer.MinValue
                Return cod_seguro_vida
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The value returned here is what UPDATE_CODIGO_HSSIM below last wrote, once that write has
    ''' committed.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_HSSIM() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_HSSIM FROM ORGANIZACION", cn)
                Dim cod_hssim = comando.ExecuteScalar()
                If cod_hssim Is DBNull.Value Then cod_hssim = Integer.MinValue
                Return cod_hssim
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Each UPDATE_CODIGO_* setter below uses the same mapping as this one, opens its own
    ''' connection, and runs outside any transaction, so the change commits at once and cannot be
    ''' rolled back together with other writes.
    ''' </summary>
    Public Shared Sub UPDATE_CODIGO_HSSIM(ByVal codigo As Integer)
        ' Because no transaction is passed, the write commits as soon as ExecuteNonQuery returns.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("UPDATE ORGANIZACION SET CODIGO_HSSIM = @CODIGO_HSSIM", cn)
                ' Integer.MinValue means no code and is stored as NULL, which SELECT_CODIGO_HSSIM
                ' then returns as Integer.MinValue again. Any other value, including 0 or a
                ' negative number, is stored as given.
                If codigo <> Integer.MinValue Then
                    ' An Integer argument goes out as an int parameter, so no string conversion
                    ' takes place, unlike NUMERO_MUNICIPIO in UPDATE.
                    comando.Parameters.AddWithValue("@CODIGO_HSSIM", codigo)
                Else
                    comando.Parameters.AddWithValue("@CODIGO_HSSIM", DBNull.Value)
                End If
                ' The number of rows changed is not checked. On an empty table nothing is written,
                ' and SELECT_CODIGO_HSSIM then returns 0 instead of the code just passed.
                comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Round trip example: UPDATE_CODIGO_HS50(Integer.MinValue) stores NULL, and this getter then
    ''' returns Integer.MinValue again. UPDATE_CODIGO_HS50(7) makes it return 7.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_HS50() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_HS50 FROM ORGANIZACION", cn)
                Dim cod_hs50 = comando.ExecuteScalar()
                If cod_hs50 Is DBNull.Value Then cod_hs50 = Integer.MinValue
                Return cod_hs50
            End Using
        End Using
    End Function

    Public Shared Sub UPDATE_CODIGO_HS50(ByVal codigo As Integer)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("UPDATE ORGANIZACION SET CODIGO_HS50 = @CODIGO_HS50", cn)
                If codigo <> Integer.MinValue Then
                    comando.Parameters.AddWithValue("@CODIGO_HS50", codigo)
                Else
                    comando.Parameters.AddWithValue("@CODIGO_HS50", DBNull.Value)
                End If
                comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' CODIGO_HS100 is read and written by its own pair of methods, independent of CODIGO_HS50 and
    ''' CODIGO_HSSIM.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_HS100() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_HS100 FROM ORGANIZACION", cn)
                Dim cod_hs100 = comando.ExecuteScalar()
                If cod_hs100 Is DBNull.Value Then cod_hs100 = Integer.MinValue
                Return cod_hs100
            End Using
        End Using
    End Function

    Public Shared Sub UPDATE_CODIGO_HS100(ByVal codigo As Integer)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("UPDATE ORGANIZACION SET CODIGO_HS100 = @CODIGO_HS100", cn)
                If codigo <> Integer.MinValue Then
                    comando.Parameters.AddWithValue("@CODIGO_HS100", codigo)
                Else
                    comando.Parameters.AddWithValue("@CODIGO_HS100", DBNull.Value)
                End If
                comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function SELECT_CODIGO_TAREA_RIESGOSA() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_TAREA_RIESGOSA FROM ORGANIZACION", cn)
                Dim cod_tarea_riesgosa = comando.ExecuteScalar()
                If cod_tarea_riesgosa Is DBNull.Value Then cod_tarea_riesgosa = Integer.MinValue
                Return cod_tarea_riesgosa
            End Using
        End Using
    End Function

    Public Shared Sub UPDATE_CODIGO_TAREA_RIESGOSA(ByVal codigo As Integer)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' The two string pieces join into "UPDATE ORGANIZACION SET CODIGO_TAREA_RIESGOSA =
            ' @CODIGO_TAREA_RIESGOSA". The trailing space after SET keeps the keyword apart from
            ' the column name.
            Using comando As New SqlCommand("UPDATE ORGANIZACION SET " _
                & "CODIGO_TAREA_RIESGOSA = @CODIGO_TAREA_RIESGOSA", cn)
                If codigo <> Integer.MinValue Then
                    comando.Parameters.AddWithValue("@CODIGO_TAREA_RIESGOSA", codigo)
                Else
                    comando.Parameters.AddWithValue("@CODIGO_TAREA_RIESGOSA", DBNull.Value)
                End If
                comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Getter and setter for CODIGO_SAC_SERV_EX share the Integer.MinValue convention for NULL.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_SAC_SERV_EX() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_SAC_SERV_EX FROM ORGANIZACION", cn)
                Dim cod_sac_serv_ex = comando.ExecuteScalar()
                If cod_sac_serv_ex Is DBNull.Value Then cod_sac_serv_ex = Integer.MinValue
                Return cod_sac_serv_ex
            End Using
        End Using
    End Function

    Public Shared Sub UPDATE_CODIGO_SAC_SERV_EX(ByVal codigo As Integer)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("UPDATE ORGANIZACION SET CODIGO_SAC_SERV_EX = @CODIGO_SAC_SERV_EX", cn)
                If codigo <> Integer.MinValue Then
                    comando.Parameters.AddWithValue("@CODIGO_SAC_SERV_EX", codigo)
                Else
                    comando.Parameters.AddWithValue("@CODIGO_SAC_SERV_EX", DBNull.Value)
                End If
                comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function SELECT_CODIGO_SUBROGANCIA() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_SUBROGANCIA FROM ORGANIZACION", cn)
                ' The variable name cod_subroguancia differs in spelling from the column, but only
                ' the SQL text decides which column is read.
                Dim cod_subroguancia = comando.ExecuteScalar()
                If cod_subroguancia Is DBNull.Value Then cod_subroguancia = Integer.MinValue
                Return cod_subroguancia
            End Using
        End Using
    End Function

    Public Shared Sub UPDATE_CODIGO_SUBROGANCIA(ByVal codigo As Integer)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("UPDATE ORGANIZACION SET CODIGO_SUBROGANCIA = @CODIGO_SUBROGANCIA", cn)
                If codigo <> Integer.MinValue Then
                    comando.Parameters.AddWithValue("@CODIGO_SUBROGANCIA", codigo)
                Else
                    comando.Parameters.AddWithValue("@CODIGO_SUBROGANCIA", DBNull.Value)
                End If
                comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' CODIGO_SUBROGANCIA_NO_REM is a separate column from CODIGO_SUBROGANCIA. Updating one through
    ''' its setter does not change the other.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_SUBROGANCIA_NO_REM() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_SUBROGANCIA_NO_REM FROM ORGANIZACION", cn)
                Dim cod_subroguancia = comando.ExecuteScalar()
                If cod_subroguancia Is DBNull.Value Then cod_subroguancia = Integer.MinValue
                Return cod_subroguancia
            End Using
        End Using
    End Function

    Public Shared Sub UPDATE_CODIGO_SUBROGANCIA_NO_REM(ByVal codigo As Integer)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("UPDATE ORGANIZACION SET CODIGO_SUBROGANCIA_NO_REM = @CODIGO_SUBROGANCIA_NO_REM", cn)
                If codigo <> Integer.MinValue Then
                    comando.Parameters.AddWithValue("@CODIGO_SUBROGANCIA_NO_REM", codigo)
                Else
                    comando.Parameters.AddWithValue("@CODIGO_SUBROGANCIA_NO_REM", DBNull.Value)
                End If
                comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads CODIGO_TAREA_OTROS, which is written by UPDATE_CODIGO_TAREA_OTROS below.
    ''' </summary>
    Public Shared Function SELECT_CODIGO_TAREA_OTROS() As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT CODIGO_TAREA_OTROS FROM ORGANIZACION", cn)
                Dim cod_otros = comando.ExecuteScalar()
                If cod_otros Is DBNull.Value Then cod_otros = Integer.MinValue
                Return cod_otros
            End Using
        End Using
    End Function

    Public Shared Sub UPDATE_CODIGO_TAREA_OTROS(ByVal codigo As Integer)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("UPDATE ORGANIZACION SET CODIGO_TAREA_OTROS = @CODIGO_TAREA_OTROS", cn)
                If codigo <> Integer.MinValue Then
                    comando.Parameters.AddWithValue("@CODIGO_TAREA_OTROS", codigo)
                Else
                    comando.Parameters.AddWithValue("@CODIGO_TAREA_OTROS", DBNull.Value)
                End If
                comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function SELECT_SUELDO_MINIMO_VITAL_MOVIL() As Decimal
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("SELECT SUELDO_MINIMO_VITAL_MOVIL FROM ORGANIZACION", cn)
                Dim sueldo_minimo_vital_movil = comando.ExecuteScalar()
                ' The wage has no sentinel, so a NULL wage reads as 0, as an empty table does.
                If sueldo_minimo_vital_movil Is DBNull.Value Then sueldo_minimo_vital_movil = 0D
                ' The Object is converted to Decimal at the return. A stored 1234.50 comes back as
                ' 1234.50, and Nothing from an empty table converts to 0.
                Return sueldo_minimo_vital_movil
            End Using
        End Using
    End Function


    ''' <summary>
    ''' Commits at once on its own connection, like the code setters. A 0 passed here is stored as
    ''' 0, not as NULL.
    ''' </summary>
    Public Shared Sub UPDATE_SUELDO_MINIMO_VITAL_MOVIL(ByVal sueldo_minimo_vital_movil As Decimal)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("UPDATE ORGANIZACION SET SUELDO_MINIMO_VITAL_MOVIL" _
                                                & " = @SUELDO_MINIMO_VITAL_MOVIL", cn)
                ' This column has no sentinel value, so this method cannot set it back to NULL.
                comando.Parameters.AddWithValue("@SUELDO_MINIMO_VITAL_MOVIL", sueldo_minimo_vital_movil)
                ' Decimal precision and scale are inferred from the value by AddWithValue. The
                ' column's own definition decides rounding when the value is stored.
                comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Takes an Integer, unlike UPDATE, which sends NUMERO_MUNICIPIO as a string inside the
    ''' caller's transaction. This version commits immediately outside any transaction.
    ''' </summary>
    Public Shared Sub UPDATE_NUMERO_MUNICIPIO(ByVal numero_municipio As Integer)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlCommand("UPDATE ORGANIZACION SET NUMERO_MUNICIPIO" _
                                                & " = @NUMERO_MUNICIPIO", cn)
                ' The number is stored exactly as given. Unlike the code setters, Integer.MinValue
                ' is not turned into NULL.
                comando.Parameters.AddWithValue("@NUMERO_MUNICIPIO", numero_municipio)
                ' Writes to every row in the table. On an empty table nothing is stored, and no
                ' error is raised.
                comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
