' Stand-in for Microsoft SQL Server: a console program
' that listens on 127.0.0.1, speaks TDS to System.Data.SqlClient and keeps every database in a
' SQLite file of the data folder.
'
' Start: SqlServer <port> <data folder> [--user <u>] [--password <p>] [--schema <folder>]
Module Program
    Function Main(args As String()) As Integer
        Dim positional As New List(Of String)
        Dim user = "sa"
        Dim password = "SmStandIn.2026"
        Dim schema = Path.Combine("009_SM", "database")
        Dim i = 0
        While i < args.Length
            Select Case args(i)
                Case "--user" : i += 1 : user = args(i)
                Case "--password" : i += 1 : password = args(i)
                Case "--schema" : i += 1 : schema = args(i)
                Case Else : positional.Add(args(i))
            End Select
            i += 1
        End While
        Dim port As Integer
        If positional.Count <> 2 OrElse Not Integer.TryParse(positional(0), port) Then
            Console.Error.WriteLine("usage: SqlServer <port> <data folder> [--user <u>] [--password <p>] [--schema <folder>]")
            Return 2
        End If
        Dim host As New DatabaseHost(Path.GetFullPath(positional(1)), Path.GetFullPath(schema))
        Call New TdsServer(port, host, user, password).Run()
        Return 0
    End Function
End Module
