Imports System.Data.SqlClient

''' <summary>
''' The SQL Server stand-in, driven through Mono's SqlClient as the program drives it: the T-SQL
''' behaviours the program's SQL rests on, MARS, transactions and parameter types.
''' </summary>
<TestFixture>
Public Class SqlServerTests
    ''' <summary>
    ''' This fixture works in its own database, created once in Start. Tables made here do not meet
    ''' the program's tests' data.
    ''' </summary>
    Private db As String
    ''' <summary>The database the program's tests use, given back after a test that points the program elsewhere.</summary>
    Private suite As String

    <SetUp>
    Public Sub Recordar()
        ' This is saved because BrimeLin_ConnectionStringInsertAndAdapterFillGiveTypedRow points
        ' the program's base at db. TearDown puts it back so later program tests still use their
        ' own database.
        suite = BrimeLin.Module1.CONFIG_BASE_SUELDOS
    End Sub

    <TearDown>
    Public Sub Devolver()
        BrimeLin.Module1.CONFIG_BASE_SUELDOS = suite
    End Sub

    <OneTimeSetUp>
    Public Sub Start()
        StandIn.EnsureRunning()
        db = StandIn.NewDatabase("SqlServerTests")
    End Sub

    ''' <summary>
    ''' The caller owns and disposes the open connection.
    ''' </summary>
    Private Function Open() As SqlConnection
        Dim cn As New SqlConnection(StandIn.ConnectionString(db))
        cn.Open()
        Return cn
    End Function

    ''' <summary>
    ''' When a transaction is given, a command run on that connection must carry it. That is why
    ''' Exec and Scalar take trs.
    ''' </summary>
    Private Function Exec(cn As SqlConnection, sql As String, Optional trs As SqlTransaction = Nothing) As Integer
        Using c As New SqlCommand(sql, cn, trs)
            Return c.ExecuteNonQuery()
        End Using
    End Function

    Private Function Scalar(cn As SqlConnection, sql As String, Optional trs As SqlTransaction = Nothing) As Object
        Using c As New SqlCommand(sql, cn, trs)
            Return c.ExecuteScalar()
        End Using
    End Function

    <Test>
    Public Sub Login_WrongPasswordIsRefused()
        Dim cs = StandIn.ConnectionString(db).Replace(StandIn.Password, "wrong")
        Dim ex = Assert.Throws(Of SqlException)(Sub()
                                                     Using cn As New SqlConnection(cs)
                                                         cn.Open()
                                                     End Using
                                                 End Sub)
        ' 18456 is SQL Server's login-failed error number.
        Assert.AreEqual(18456, ex.Number)
    End Sub

    <Test>
    Public Sub Plus_ConcatenatesTextAndAddsNumbers_PeriodIsBuiltFromYearAndMonth()
        Using cn = Open()
            Exec(cn, "CREATE TABLE PERIODOS (ANIO SMALLINT, MES SMALLINT)")
            Exec(cn, "INSERT PERIODOS (ANIO, MES) VALUES (2024, 3)")
            ' ANIO + MES adds the numbers: 2024 + 3 = 2027. LTRIM(MES) turns 3 into '3', so '00' +
            ' '3' = '003'. RIGHT('003', 2) gives '03', so the period is '2024/03'. STR pads to ten
            ' characters, which gives six blanks before 2024.
            Using r = New SqlCommand("SELECT 'A' + 'B', ANIO + MES, '00' + LTRIM(MES), LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2), STR(ANIO) FROM PERIODOS", cn).ExecuteReader()
                Assert.IsTrue(r.Read())
                Assert.AreEqual("AB", r(0))
                Assert.AreEqual(2027, r(1))
                Assert.AreEqual("003", r(2))
                Assert.AreEqual("2024/03", r(3))
                Assert.AreEqual("      2024", r(4))
            End Using
        End Using
    End Sub

    <Test>
    Public Sub DateColumn_MatchesYyyyMMddLiteralAndComesBackAsDate()
        Using cn = Open()
            Exec(cn, "CREATE TABLE FECHAS (ID INT, FECHA DATETIME)")
            Using c As New SqlCommand("INSERT FECHAS (ID, FECHA) VALUES (1, @F)", cn)
                c.Parameters.AddWithValue("@F", New Date(2024, 1, 31))
                c.ExecuteNonQuery()
            End Using
            ' A yyyyMMdd literal compares with a DATETIME column. The value stored at midnight
            ' matches 20240131 and is before 20240201.
            Assert.AreEqual(1, Scalar(cn, "SELECT COUNT(*) FROM FECHAS WHERE FECHA = '20240131'"))
            Assert.AreEqual(0, Scalar(cn, "SELECT COUNT(*) FROM FECHAS WHERE FECHA >= '20240201'"))
            Assert.AreEqual(New Date(2024, 1, 31), Scalar(cn, "SELECT FECHA FROM FECHAS"))
            Assert.AreEqual(2024, Scalar(cn, "SELECT YEAR(FECHA) FROM FECHAS"))
        End Using
    End Sub

    <Test>
    Public Sub Text_EqualsAndLikeIgnoreCaseAndTrailingBlanksButNotAccents()
        Using cn = Open()
            Exec(cn, "CREATE TABLE NOMBRES (NOMBRE NVARCHAR(30))")
            Exec(cn, "INSERT NOMBRES (NOMBRE) VALUES ('JUAN')")
            Exec(cn, "INSERT NOMBRES (NOMBRE) VALUES ('Chofer')")
            Exec(cn, "INSERT NOMBRES (NOMBRE) VALUES ('CHOFER')")
            ' Equality ignores case and trailing blanks, so 'juan  ' matches JUAN. Accents count,
            ' so 'JUÁN' matches nothing.
            Assert.AreEqual(1, Scalar(cn, "SELECT COUNT(*) FROM NOMBRES WHERE NOMBRE = 'juan  '"))
            Assert.AreEqual(1, Scalar(cn, "SELECT COUNT(*) FROM NOMBRES WHERE NOMBRE LIKE 'ju%'"))
            Assert.AreEqual(0, Scalar(cn, "SELECT COUNT(*) FROM NOMBRES WHERE NOMBRE = 'JUÁN'"))
            ' Chofer and CHOFER fall into one group under case-insensitive comparison, so one
            ' group remains once JUAN is left out.
            Assert.AreEqual(1, Scalar(cn, "SELECT COUNT(*) FROM (SELECT NOMBRE FROM NOMBRES WHERE NOMBRE <> 'JUAN' GROUP BY NOMBRE) AS G"))
        End Using
    End Sub

    <Test>
    Public Sub Top_DeleteWithoutFrom_InsertWithoutInto()
        Using cn = Open()
            Exec(cn, "CREATE TABLE ZONAS (CODIGO INT NOT NULL, DESCRIPCION NVARCHAR(50), CONSTRAINT PK_AREAS PRIMARY KEY CLUSTERED (CODIGO ASC))")
            Assert.AreEqual(3, Exec(cn, "INSERT ZONAS (CODIGO, DESCRIPCION) VALUES (1, 'A'), (2, 'B'), (3, 'C')"))
            ' The text '2' is converted to compare with the INT key, and the statement has no
            ' FROM.
            Assert.AreEqual(1, Exec(cn, "DELETE ZONAS WHERE CODIGO = '2'"))
            ' After the delete, 1 and 3 remain, so TOP 1 in descending order gives 3.
            Assert.AreEqual(3, Scalar(cn, "SELECT TOP 1 CODIGO FROM ZONAS ORDER BY CODIGO DESC"))
            Assert.AreEqual(2, Scalar(cn, "SELECT COUNT(*) FROM ZONAS"))
        End Using
    End Sub

    <Test>
    Public Sub Mars_TwoReadersAndAScalarOnOneConnection()
        Using cn = Open()
            Exec(cn, "CREATE TABLE ANIOS (ANIO SMALLINT, MES SMALLINT)")
            Exec(cn, "INSERT ANIOS (ANIO, MES) VALUES (2023, 12), (2024, 1), (2024, 2)")
            Dim found As New List(Of String)
            Using years = New SqlCommand("SELECT DISTINCT ANIO FROM ANIOS ORDER BY ANIO", cn).ExecuteReader()
                While years.Read()
                    Dim c As New SqlCommand("SELECT MES FROM ANIOS WHERE ANIO = @ANIO ORDER BY MES", cn)
                    ' The parameter is added as @anio but the SQL says @ANIO, so the match must
                    ' ignore case.
                    c.Parameters.AddWithValue("@anio", years("ANIO"))
                    Using months = c.ExecuteReader()
                        While months.Read()
                            ' The scalar runs while both readers are still open on the same
                            ' connection. This needs MARS. The counts are 1 for 2023 and 2 for
                            ' 2024.
                            found.Add(years("ANIO").ToString() & "/" & months("MES").ToString() & "/" & Scalar(cn, "SELECT COUNT(*) FROM ANIOS WHERE ANIO = " & years("ANIO").ToString()).ToString())
                        End While
                    End Using
                End While
            End Using
            CollectionAssert.AreEqual({"2023/12/1", "2024/1/2", "2024/2/2"}, found)
        End Using
    End Sub

    <Test>
    Public Sub Transaction_RollbackUndoesDdlAndAFailedStatementDoesNotEndIt()
        Using cn = Open()
            Exec(cn, "CREATE TABLE VERSIONES (VERSION INT)")
            Dim trs = cn.BeginTransaction()
            Exec(cn, "CREATE TABLE NUEVA (X INT)", trs)
            Exec(cn, "ALTER TABLE VERSIONES ADD FECHA DATETIME", trs)
            ' Adding FECHA twice fails, but the transaction stays usable. The next insert, which
            ' uses the FECHA added inside it, still runs.
            Assert.Throws(Of SqlException)(Sub() Exec(cn, "ALTER TABLE VERSIONES ADD FECHA DATETIME", trs))
            Exec(cn, "INSERT VERSIONES (VERSION, FECHA) VALUES (1152, '20240101')", trs)
            trs.Rollback()
            ' After the rollback, the table created in the transaction is gone (OBJECT_ID gives
            ' NULL), as are the added column and the inserted row.
            Assert.AreEqual(DBNull.Value, Scalar(cn, "SELECT OBJECT_ID('NUEVA')"))
            Assert.AreEqual(0, Scalar(cn, "SELECT COUNT(*) FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VERSIONES' AND COLUMN_NAME = 'FECHA'"))
            Assert.AreEqual(0, Scalar(cn, "SELECT COUNT(*) FROM VERSIONES"))
        End Using
    End Sub

    <Test>
    Public Sub Transaction_SecondConnectionWritesWhileItIsOpen()
        Using cn = Open()
            Exec(cn, "CREATE TABLE MODULOS (ID INT)")
            Exec(cn, "CREATE TABLE PERMISOS (ID INT)")
            Exec(cn, "INSERT PERMISOS (ID) VALUES (1)")
            Dim trs = cn.BeginTransaction()
            Exec(cn, "INSERT MODULOS (ID) VALUES (1)", trs)
            Using other = Open()
                ' The delete on a second connection, which has no transaction, is not blocked by
                ' cn's open transaction. It stays in effect after the rollback, so PERMISOS ends
                ' with 0 rows.
                Assert.AreEqual(1, Exec(other, "DELETE PERMISOS WHERE ID = 1"))
            End Using
            trs.Rollback()
            Assert.AreEqual(0, Scalar(cn, "SELECT COUNT(*) FROM MODULOS"))
            Assert.AreEqual(0, Scalar(cn, "SELECT COUNT(*) FROM PERMISOS"))
        End Using
    End Sub

    <Test>
    Public Sub Parameters_DecimalDateBooleanBytesAndNullRoundTrip_NothingIsNotSupplied()
        Using cn = Open()
            Exec(cn, "CREATE TABLE VALORES (IMPORTE MONEY, PORC DECIMAL(5,2), FECHA DATETIME, ACTIVO BIT, FOTO IMAGE, NOTA NVARCHAR(20))")
            Using c As New SqlCommand("INSERT VALORES (IMPORTE, PORC, FECHA, ACTIVO, FOTO, NOTA) VALUES (@IMPORTE, @PORC, @FECHA, @ACTIVO, @FOTO, @NOTA)", cn)
                c.Parameters.AddWithValue("@IMPORTE", 1234.5678D)
                c.Parameters.AddWithValue("@PORC", 12.345D)
                c.Parameters.AddWithValue("@FECHA", New Date(2024, 2, 29, 13, 14, 15))
                c.Parameters.AddWithValue("@ACTIVO", True)
                c.Parameters.AddWithValue("@FOTO", New Byte() {0, 255, 7})
                c.Parameters.AddWithValue("@NOTA", DBNull.Value)
                c.ExecuteNonQuery()
            End Using
            Using r = New SqlCommand("SELECT * FROM VALORES", cn).ExecuteReader()
                Assert.IsTrue(r.Read())
                Assert.AreEqual(1234.5678D, r("IMPORTE"))
                ' MONEY keeps all four decimals of 1234.5678. DECIMAL(5,2) rounds 12.345 to 12.35.
                Assert.AreEqual(12.35D, r("PORC"))
                Assert.AreEqual(New Date(2024, 2, 29, 13, 14, 15), r("FECHA"))
                Assert.AreEqual(True, r("ACTIVO"))
                Assert.AreEqual(New Byte() {0, 255, 7}, r("FOTO"))
                Assert.AreEqual(DBNull.Value, r("NOTA"))
            End Using
            Using c As New SqlCommand("INSERT VALORES (NOTA) VALUES (@NOTA)", cn)
                ' A parameter whose value is Nothing is not sent at all, so the server reports
                ' error 8178: a parameter the query expects was not supplied. DBNull.Value, as
                ' used for @NOTA above, is what stores NULL.
                c.Parameters.AddWithValue("@NOTA", Nothing)
                Assert.AreEqual(8178, Assert.Throws(Of SqlException)(Sub() c.ExecuteNonQuery()).Number)
            End Using
        End Using
    End Sub

    <Test>
    Public Sub BrimeLin_ConnectionStringInsertAndAdapterFillGiveTypedRow()
        BrimeLin.Module1.CONFIG_SERVIDOR_INSTANCIA = StandIn.Servidor
        BrimeLin.Module1.CONFIG_BASE_SUELDOS = db
        BrimeLin.Module1.CONFIG_USUARIO = StandIn.User
        BrimeLin.Module1.CONFIG_CONTRASENIA = StandIn.Password
        Using cn As New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Exec(cn, "CREATE TABLE EMPLEADOS (LEGAJO INT NOT NULL, NOMBRE NVARCHAR(50), INGRESO DATETIME, CODIGO_SITUACION TINYINT, ANIO SMALLINT, BASICO MONEY, CONSTRAINT PK_EMPLEADOS PRIMARY KEY (LEGAJO))")
            Using c As New SqlCommand("INSERT INTO EMPLEADOS (LEGAJO, NOMBRE, INGRESO, CODIGO_SITUACION, ANIO, BASICO) VALUES (@LEGAJO, @NOMBRE, @INGRESO, @CODIGO_SITUACION, @ANIO, @BASICO)", cn)
                ' The parameter names are lower case against upper-case placeholders, and a Long
                ' is sent for an INT column.
                c.Parameters.AddWithValue("@legajo", 7L)
                c.Parameters.AddWithValue("@nombre", "PÉREZ, ANA")
                c.Parameters.AddWithValue("@ingreso", New Date(2020, 3, 1))
                c.Parameters.AddWithValue("@codigo_situacion", CByte(1))
                c.Parameters.AddWithValue("@anio", CShort(2024))
                c.Parameters.AddWithValue("@basico", 150000.5D)
                Assert.AreEqual(1, c.ExecuteNonQuery())
            End Using
            Dim da As New SqlDataAdapter("SELECT * FROM EMPLEADOS WHERE LEGAJO = @LEGAJO", cn)
            ' The text "7" is sent for the INT key and still finds the row.
            da.SelectCommand.Parameters.AddWithValue("@LEGAJO", "7")
            Dim dt As New DataTable()
            da.Fill(dt)
            Assert.AreEqual(1, dt.Rows.Count)
            Dim row = dt.Rows(0)
            ' Each column comes back typed by its SQL type, not by the value sent: INT gives
            ' Integer 7, TINYINT gives Byte, SMALLINT gives Short, and MONEY gives Decimal.
            Assert.AreEqual(7, row("LEGAJO"))
            Assert.AreEqual("PÉREZ, ANA", row("NOMBRE"))
            Assert.AreEqual(New Date(2020, 3, 1), row("INGRESO"))
            Assert.AreEqual(CByte(1), row("CODIGO_SITUACION"))
            Assert.AreEqual(CShort(2024), row("ANIO"))
            Assert.AreEqual(150000.5D, row("BASICO"))
        End Using
    End Sub
End Class
