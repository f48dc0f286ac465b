' Stand-in for Microsoft SQL Server: the databases (one SQLite file each), their catalog of T-SQL
' column types, client sessions and transactions.
'
' Concurrency design: every session of a database works on one SQLite connection, one statement at
' a time (a lock per database), and results are read whole before they are sent, so MARS readers
' never hold SQLite statements open. A client transaction is a logical transaction: the first one
' opens a SQLite transaction, and writes made while it is open are logged. Commit of the last open
' transaction commits SQLite; a rollback rolls SQLite back and replays the logged writes of the
' other sessions (their autocommit writes and their still open transactions), so a write on another
' connection during a transaction neither waits nor is lost. Each statement runs inside a savepoint,
' so a failing statement undoes only itself and the transaction goes on. Other sessions read the
' transaction's uncommitted rows (the program only reads rows that SQL Server would not lock).
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite
Imports Microsoft.SqlServer.TransactSql.ScriptDom

Public Class ColumnInfo
    Public Name As String
    Public Type As SqlType
    Public Nullable As Boolean
End Class

Public Class TableInfo
    Public Name As String
    Public ObjectId As Long
    Public Columns As New List(Of ColumnInfo)

    Public Function Find(name As String) As ColumnInfo
        For Each c In Columns
            If String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase) Then Return c
        Next
        Return Nothing
    End Function
End Class

Public Class LogicalTx
    Public Id As Long
    Public Owner As Session
End Class

''' <summary>A logged write: the SQLite statements of one T-SQL statement and their parameters.</summary>
Public Class LogEntry
    Public Steps As List(Of PlanStep)
    Public Owner As LogicalTx
End Class

Public Class DatabaseHost
    Private ReadOnly folder As String
    Private ReadOnly schemaFolder As String
    Private ReadOnly dbs As New Dictionary(Of String, Database)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(folder As String, schemaFolder As String)
        Me.folder = folder
        Me.schemaFolder = schemaFolder
        Directory.CreateDirectory(folder)
    End Sub

    Public Function Open(name As String) As Database
        SyncLock dbs
            Dim db As Database = Nothing
            If dbs.TryGetValue(name, db) Then Return db
            If Not Regex.IsMatch(name, "^[A-Za-z0-9_\-\.]+$") Then
                Throw New TsqlException(4060, 11, "Cannot open database """ & name & """ requested by the login. The login failed.")
            End If
            Dim file = Path.Combine(folder, name & ".sqlite")
            For Each existing In Directory.GetFiles(folder, "*.sqlite")
                If String.Equals(Path.GetFileNameWithoutExtension(existing), name, StringComparison.OrdinalIgnoreCase) Then file = existing
            Next
            Dim isNew = Not IO.File.Exists(file)
            db = New Database(name, file)
            ' SQL Server refuses a database that does not exist with error 4060. This stub instead
            ' creates a missing database file on first open and fills it from the schema folder.
            If isNew AndAlso Not name.Equals("master", StringComparison.OrdinalIgnoreCase) Then
                Try
                    RunSchema(db)
                Catch ex As TsqlException
                    db.Dispose()
                    IO.File.Delete(file)
                    Console.Error.WriteLine("schema for " & name & ": " & ex.Message)
                    Throw New TsqlException(4060, 11, "Cannot open database """ & name & """ requested by the login: the schema script failed: " & ex.Message)
                End Try
            End If
            dbs(name) = db
            Return db
        End SyncLock
    End Function

    ''' <summary>Creates a new database by running the schema folder's *.sql files in name order (GO separates batches).</summary>
    Private Sub RunSchema(db As Database)
        If Not Directory.Exists(schemaFolder) Then Return
        Dim files = Directory.GetFiles(schemaFolder, "*.sql").OrderBy(Function(f) Path.GetFileName(f), StringComparer.Ordinal).ToList()
        If files.Count = 0 Then Return
        Console.WriteLine("creating database " & db.Name & " from " & schemaFolder)
        Dim s As New Session(Me, db, "SMSTANDIN")
        For Each f In files
            Dim text = File.ReadAllText(f)
            For Each batch In Regex.Split(text, "^\s*GO\s*;?\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                If batch.Trim().Length = 0 Then Continue For
                Dim w As New TokenWriter()
                Dim err = s.RunBatch(batch, Nothing, w, False)
                If err IsNot Nothing Then Throw New TsqlException(err.Number, err.Class, Path.GetFileName(f) & ": " & err.Message)
            Next
        Next
        s.Close()
    End Sub
End Class

Public Class PlanStep
    Public Sql As String
    Public Params As New Dictionary(Of String, Object)
End Class

Public Enum PlanKind
    Query
    Dml
    Ddl
    Other
    NoCount
    BeginTran
    CommitTran
    RollbackTran
End Enum

''' <summary>What the translator makes of one T-SQL statement.</summary>
Public Class Plan
    Public Kind As PlanKind
    Public Steps As New List(Of PlanStep)
    Public Columns As List(Of ResultColumn)
    Public Cmd As UShort
    Public Flag As Boolean
End Class

Public Class ExecResult
    Public Plan As Plan
    Public Rows As List(Of Object())
    Public RowCount As Long
End Class

Public Class Database
    Implements IDisposable

    Public ReadOnly Name As String
    Public ReadOnly Gate As New Object()
    Private ReadOnly conn As SqliteConnection
    Private catalog As Dictionary(Of String, TableInfo)
    Private ReadOnly openTx As New List(Of LogicalTx)
    Private log As New List(Of LogEntry)
    Private Shared nextTxId As Long = 1

    Public Sub New(name As String, file As String)
        Me.Name = name
        conn = New SqliteConnection("Data Source=" & file & ";Pooling=False")
        conn.Open()
        TsqlFunctions.Register(conn)
        Exec("PRAGMA journal_mode=WAL")
        Exec("PRAGMA synchronous=NORMAL")
        Exec("CREATE TABLE IF NOT EXISTS __tsql_objects (object_id INTEGER PRIMARY KEY, name TEXT COLLATE TSQL NOT NULL, type TEXT NOT NULL, parent_id INTEGER)")
        Exec("CREATE TABLE IF NOT EXISTS __tsql_columns (table_name TEXT COLLATE TSQL NOT NULL, column_name TEXT COLLATE TSQL NOT NULL, ordinal INTEGER NOT NULL, type TEXT NOT NULL, nullable INTEGER NOT NULL)")
        ' SQL Server's INFORMATION_SCHEMA.COLUMNS gives each column's default definition and real
        ' maximum lengths for text, ntext, binary and varbinary. This view gives NULL as every
        ' default, -1 for text and ntext, and NULL as the length of binary columns.
        Exec("CREATE TEMP VIEW __is_columns AS SELECT '" & name & "' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, table_name AS TABLE_NAME, column_name AS COLUMN_NAME, ordinal AS ORDINAL_POSITION, NULL AS COLUMN_DEFAULT, CASE nullable WHEN 1 THEN 'YES' ELSE 'NO' END AS IS_NULLABLE, CASE WHEN instr(type, '(') > 0 THEN substr(type, 1, instr(type, '(') - 1) ELSE type END AS DATA_TYPE, CASE WHEN type LIKE '%char(max)' OR type IN ('text', 'ntext') THEN -1 WHEN type LIKE '%char(%' THEN CAST(substr(type, instr(type, '(') + 1) AS INTEGER) END AS CHARACTER_MAXIMUM_LENGTH FROM main.__tsql_columns")
        Exec("CREATE TEMP VIEW __is_tables AS SELECT '" & name & "' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME, 'BASE TABLE' AS TABLE_TYPE FROM main.__tsql_objects WHERE type = 'U'")
        Exec("CREATE TEMP VIEW __sys_objects AS SELECT name, object_id, type, parent_id AS parent_object_id FROM main.__tsql_objects")
        ' index_id here is the index's own object id. In SQL Server, index_id is a small number
        ' per table, with 1 for a clustered index.
        Exec("CREATE TEMP VIEW __sys_indexes AS SELECT parent_id AS object_id, name, object_id AS index_id, CASE type WHEN 'PK' THEN 1 ELSE 0 END AS is_primary_key FROM main.__tsql_objects WHERE type IN ('PK', 'UQ', 'IX')")
        LoadCatalog()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        conn.Dispose()
    End Sub

    Private Sub Exec(sql As String)
        Using c = conn.CreateCommand()
            c.CommandText = sql
            c.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub LoadCatalog()
        Dim cat As New Dictionary(Of String, TableInfo)(StringComparer.OrdinalIgnoreCase)
        Using c = conn.CreateCommand()
            c.CommandText = "SELECT name, object_id FROM __tsql_objects WHERE type = 'U'"
            Using r = c.ExecuteReader()
                While r.Read()
                    cat(r.GetString(0)) = New TableInfo() With {.Name = r.GetString(0), .ObjectId = r.GetInt64(1)}
                End While
            End Using
            c.CommandText = "SELECT table_name, column_name, type, nullable FROM __tsql_columns ORDER BY table_name, ordinal"
            Using r = c.ExecuteReader()
                While r.Read()
                    Dim t As TableInfo = Nothing
                    If cat.TryGetValue(r.GetString(0), t) Then
                        t.Columns.Add(New ColumnInfo() With {.Name = r.GetString(1), .Type = SqlType.FromCode(r.GetString(2)), .Nullable = r.GetInt64(3) <> 0})
                    End If
                End While
            End Using
        End Using
        catalog = cat
    End Sub

    Public Function GetTable(name As String) As TableInfo
        Dim t As TableInfo = Nothing
        catalog.TryGetValue(name, t)
        Return t
    End Function

    Public Function NextObjectId() As Long
        Using c = conn.CreateCommand()
            c.CommandText = "SELECT COALESCE(MAX(object_id), 1000000) + 16 FROM __tsql_objects"
            Return CLng(c.ExecuteScalar())
        End Using
    End Function

    Public Function ObjectExists(name As String) As Boolean
        Using c = conn.CreateCommand()
            c.CommandText = "SELECT COUNT(*) FROM __tsql_objects WHERE name = $n"
            c.Parameters.AddWithValue("$n", name)
            Return CLng(c.ExecuteScalar()) > 0
        End Using
    End Function

    Private Function NewCommand(s As PlanStep) As SqliteCommand
        Dim c = conn.CreateCommand()
        c.CommandText = s.Sql
        For Each kv In s.Params
            c.Parameters.AddWithValue(kv.Key, If(kv.Value, DBNull.Value))
        Next
        Return c
    End Function

    ''' <summary>Runs one translated statement inside a savepoint; returns its rows or its row count.</summary>
    Public Function Run(session As Session, plan As Plan) As ExecResult
        Dim result As New ExecResult() With {.Plan = plan}
        If plan.Steps.Count = 0 Then Return result
        Exec("SAVEPOINT stmt")
        Try
            For i = 0 To plan.Steps.Count - 1
                Using c = NewCommand(plan.Steps(i))
                    If plan.Kind = PlanKind.Query AndAlso i = plan.Steps.Count - 1 Then
                        result.Rows = New List(Of Object())
                        Using r = c.ExecuteReader()
                            While r.Read()
                                Dim row(r.FieldCount - 1) As Object
                                r.GetValues(row)
                                result.Rows.Add(row)
                            End While
                        End Using
                        result.RowCount = result.Rows.Count
                    Else
                        Dim n = c.ExecuteNonQuery()
                        If i = 0 Then result.RowCount = n
                    End If
                End Using
            Next
            Exec("RELEASE stmt")
        Catch ex As SqliteException
            Exec("ROLLBACK TO stmt")
            Exec("RELEASE stmt")
            If plan.Kind = PlanKind.Ddl Then LoadCatalog()
            Throw Translate(ex)
        Catch ex As TsqlException
            Exec("ROLLBACK TO stmt")
            Exec("RELEASE stmt")
            If plan.Kind = PlanKind.Ddl Then LoadCatalog()
            Throw
        End Try
        If plan.Kind = PlanKind.Ddl Then LoadCatalog()
        If openTx.Count > 0 AndAlso plan.Kind <> PlanKind.Query Then
            log.Add(New LogEntry() With {.Steps = plan.Steps, .Owner = session.Tx})
        End If
        Return result
    End Function

    ''' <summary>SQLite's error as the T-SQL error the client expects.</summary>
    Private Function Translate(ex As SqliteException) As TsqlException
        Dim raised = TsqlException.LastRaised
        If raised IsNot Nothing AndAlso ex.Message.Contains(raised.Message) Then Return raised
        Dim m = ex.Message
        Dim u = Regex.Match(m, "UNIQUE constraint failed: ([^\.]+)\.")
        If u.Success Then
            ' SQL Server names the constraint in error 2627, reports a UNIQUE constraint as a
            ' UNIQUE KEY violation and reports a unique index as error 2601. This stub reports
            ' every unique failure as a PRIMARY KEY violation with no constraint name.
            Return New TsqlException(2627, 14, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key in object 'dbo." & u.Groups(1).Value & "'.", 1)
        End If
        Dim n = Regex.Match(m, "NOT NULL constraint failed: ([^\.]+)\.(\S+)")
        If n.Success Then
            ' The text always ends in "INSERT fails", where SQL Server says "UPDATE fails" for an
            ' UPDATE.
            Return New TsqlException(515, 16, "Cannot insert the value NULL into column '" & n.Groups(2).Value & "', table '" & Name & ".dbo." & n.Groups(1).Value & "'; column does not allow nulls. INSERT fails.", 2)
        End If
        ' Any other SQLite error comes through as number 50000 with SQLite's own text. SQL Server
        ' uses 50000 for messages raised by users.
        Return New TsqlException(50000, 16, m)
    End Function

    Public Function Begin(session As Session) As LogicalTx
        If openTx.Count = 0 Then Exec("BEGIN")
        Dim tx As New LogicalTx() With {.Id = Interlocked.Increment(nextTxId), .Owner = session}
        openTx.Add(tx)
        Return tx
    End Function

    Public Sub Commit(tx As LogicalTx)
        openTx.Remove(tx)
        For Each e In log
            If e.Owner Is tx Then e.Owner = Nothing
        Next
        If openTx.Count = 0 Then
            Exec("COMMIT")
            log.Clear()
        End If
    End Sub

    Public Sub Rollback(tx As LogicalTx)
        openTx.Remove(tx)
        Dim keep = log.Where(Function(e) e.Owner IsNot tx).ToList()
        Exec("ROLLBACK")
        log = New List(Of LogEntry)
        If keep.Count > 0 OrElse openTx.Count > 0 Then Exec("BEGIN")
        For Each e In keep
            Exec("SAVEPOINT replay")
            Try
                For Each s In e.Steps
                    Using c = NewCommand(s)
                        c.ExecuteNonQuery()
                    End Using
                Next
                Exec("RELEASE replay")
            Catch ex As Exception
                Exec("ROLLBACK TO replay")
                Exec("RELEASE replay")
                Console.Error.WriteLine("replay after rollback failed: " & ex.Message)
            End Try
        Next
        If openTx.Count > 0 Then
            log = keep
        ElseIf keep.Count > 0 Then
            Exec("COMMIT")
        End If
        LoadCatalog()
    End Sub
End Class

''' <summary>A client session (one connection): database, SET NOCOUNT, open transaction.</summary>
Public Class Session
    Public ReadOnly Host As DatabaseHost
    Public Db As Database
    Public NoCount As Boolean
    Public Tx As LogicalTx
    Private ReadOnly serverName As String

    Public Sub New(host As DatabaseHost, db As Database, serverName As String)
        Me.Host = host
        Me.Db = db
        Me.serverName = serverName
    End Sub

    Public Sub Close()
        If Tx IsNot Nothing Then
            SyncLock Db.Gate
                Db.Rollback(Tx)
                Tx = Nothing
            End SyncLock
        End If
    End Sub

    ''' <summary>sp_reset_connection, asked for by the client when it reuses a pooled connection.</summary>
    Public Sub Reset(rollback As Boolean)
        ' SQL Server's sp_reset_connection also resets the other SET options and drops temporary
        ' tables. This stub only turns NOCOUNT off.
        If rollback Then Close()
        NoCount = False
    End Sub

    Public Function BeginTransaction() As Long
        SyncLock Db.Gate
            ' SQL Server allows a nested BEGIN TRANSACTION and only raises @@TRANCOUNT. This stub
            ' raises an error instead.
            If Tx IsNot Nothing Then Throw New TsqlException(8525, 16, "Nested transactions are not supported by the stand-in.")
            Tx = Db.Begin(Me)
            Return Tx.Id
        End SyncLock
    End Function

    Public Function CommitTransaction() As Long
        SyncLock Db.Gate
            If Tx Is Nothing Then Throw New TsqlException(3902, 16, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
            Dim id = Tx.Id
            Db.Commit(Tx)
            Tx = Nothing
            Return id
        End SyncLock
    End Function

    Public Function RollbackTransaction() As Long
        SyncLock Db.Gate
            If Tx Is Nothing Then Throw New TsqlException(3903, 16, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
            Dim id = Tx.Id
            Db.Rollback(Tx)
            Tx = Nothing
            Return id
        End SyncLock
    End Function

    ''' <summary>
    ''' Runs a batch (or the statement of sp_executesql), writing result sets, row counts and errors.
    ''' Stops at the first error, which it returns.
    ''' </summary>
    Public Function RunBatch(sql As String, params As List(Of RpcParam), w As TokenWriter, isRpc As Boolean) As TsqlException
        Dim pmap As New Dictionary(Of String, RpcParam)(StringComparer.OrdinalIgnoreCase)
        If params IsNot Nothing Then
            For Each p In params
                pmap(If(p.Name.StartsWith("@"), p.Name, "@" & p.Name)) = p
            Next
        End If
        Dim doneToken As Byte = If(isRpc, CByte(&HFF), CByte(&HFD))
        Dim pending As Tuple(Of UShort, UShort, Long) = Nothing
        Dim flush = Sub(more As Boolean)
                        If pending IsNot Nothing Then
                            w.Done(doneToken, pending.Item1 Or If(more, TokenWriter.DoneMore, 0US), pending.Item2, pending.Item3)
                            pending = Nothing
                        End If
                    End Sub
        Dim failure As TsqlException = Nothing
        Try
            Dim parser As New TSql160Parser(True)
            Dim errors As IList(Of ParseError) = Nothing
            Dim script = TryCast(parser.Parse(New StringReader(sql), errors), TSqlScript)
            If errors IsNot Nothing AndAlso errors.Count > 0 Then
                ' SQL Server gives different numbers for different syntax errors. Here every parse
                ' error is number 102 with the parser's message.
                Throw New TsqlException(102, 15, errors(0).Message, 1, errors(0).Line)
            End If
            For Each batch In script.Batches
                For Each stmt In batch.Statements
                    Dim res As ExecResult
                    SyncLock Db.Gate
                        Dim plan = New Translator(Db, pmap).Translate(stmt)
                        Select Case plan.Kind
                            Case PlanKind.NoCount
                                NoCount = plan.Flag
                                res = New ExecResult() With {.Plan = plan}
                            Case PlanKind.BeginTran
                                BeginTransaction()
                                res = New ExecResult() With {.Plan = plan}
                            Case PlanKind.CommitTran
                                CommitTransaction()
                                res = New ExecResult() With {.Plan = plan}
                            Case PlanKind.RollbackTran
                                RollbackTransaction()
                                res = New ExecResult() With {.Plan = plan}
                            Case Else
                                res = Db.Run(Me, plan)
                        End Select
                    End SyncLock
                    flush(True)
                    Select Case res.Plan.Kind
                        Case PlanKind.Query
                            WriteRows(w, res)
                            pending = Tuple.Create(TokenWriter.DoneCount, TokenWriter.CmdSelect, res.RowCount)
                        Case PlanKind.Dml
                            pending = Tuple.Create(If(NoCount, 0US, TokenWriter.DoneCount), res.Plan.Cmd, res.RowCount)
                        Case Else
                            pending = Tuple.Create(0US, 0US, 0L)
                    End Select
                Next
            Next
        Catch ex As TsqlException
            ' SQL Server goes on with the rest of the batch after many statement-level errors,
            ' such as a constraint violation. This stub ends the batch at the first error of any
            ' kind.
            failure = ex
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
            failure = New TsqlException(50000, 16, "Internal error of the SQL Server stand-in: " & ex.Message)
        End Try
        If failure IsNot Nothing Then
            flush(True)
            w.Error(failure, serverName)
            pending = Tuple.Create(TokenWriter.DoneError, 0US, 0L)
        End If
        If isRpc Then
            flush(True)
            w.ReturnStatus(If(failure Is Nothing, 0, -6))
            w.Done(&HFE, If(failure Is Nothing, 0US, TokenWriter.DoneError), 0, 0)
        Else
            If pending Is Nothing Then pending = Tuple.Create(0US, 0US, 0L)
            flush(False)
        End If
        Return failure
    End Function

    ''' <summary>COLMETADATA and ROW tokens; open column types are settled from the values.</summary>
    Private Sub WriteRows(w As TokenWriter, res As ExecResult)
        Dim cols As New List(Of ResultColumn)
        For i = 0 To res.Plan.Columns.Count - 1
            Dim c = res.Plan.Columns(i)
            Dim t = c.Type
            ' SQL Server sends each column's declared type and length in COLMETADATA. This stub
            ' widens a string column to its longest value and guesses open types from the rows it
            ' read, so an open column with no rows becomes int.
            If t Is Nothing OrElse t.IsOpen() Then
                Dim idx = i
                t = TypeFromValues(res.Rows.Select(Function(r) r(idx)))
            ElseIf t.IsString() AndAlso t.Length <> -1 Then
                Dim idx = i
                Dim longest = res.Rows.Select(Function(r) If(TypeOf r(idx) Is String, CStr(r(idx)).Length, 0)).DefaultIfEmpty(0).Max()
                t = New SqlType(t.Kind, If(longest > 4000, -1, Math.Max(1, Math.Min(4000, Math.Max(t.Length, longest)))))
            End If
            cols.Add(New ResultColumn(c.Name, t))
        Next
        w.ColMetadata(cols)
        For Each r In res.Rows
            Dim vals(cols.Count - 1) As Object
            For i = 0 To cols.Count - 1
                vals(i) = ToClr(r(i), cols(i).Type)
            Next
            w.Row(cols, vals)
        Next
    End Sub
End Class
