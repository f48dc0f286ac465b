Imports System.IO

''' <summary>
''' The program's error log: one text file per day, LOG_yyyyMMdd.txt, in the folder PathLog.
''' </summary>
Public Class oLogger

    ''' <summary>
    ''' Folder of the log files. Sub Main sets it to the settings folder before anything is logged.
    ''' </summary>
    Public Shared Property PathLog As String = ""

    ''' <summary>
    ''' Appends an error entry: time, message, the exception with its inner exceptions and stack
    ''' trace, and the caller's frame (method, file, line). The folder is created if missing.
    ''' </summary>
    Public Shared Sub e(ByVal mensaje As String, ByVal ex As Exception, ByVal frame As StackFrame)
        Dim entrada As New System.Text.StringBuilder()
        entrada.AppendLine(Now.ToString("yyyy-MM-dd HH:mm:ss") & " ERROR " & mensaje)
        If frame IsNot Nothing AndAlso frame.GetMethod() IsNot Nothing Then
            Dim metodo = frame.GetMethod()
            entrada.AppendLine("  en " & If(metodo.DeclaringType IsNot Nothing, metodo.DeclaringType.FullName & ".", "") & metodo.Name &
                               If(frame.GetFileName() IsNot Nothing, " (" & frame.GetFileName() & ":" & frame.GetFileLineNumber() & ")", ""))
        End If
        Dim actual As Exception = ex
        While actual IsNot Nothing
            entrada.AppendLine("  " & actual.GetType().FullName & ": " & actual.Message)
            If actual.StackTrace IsNot Nothing Then entrada.AppendLine(actual.StackTrace)
            actual = actual.InnerException
        End While

        Dim carpeta As String = If(String.IsNullOrEmpty(PathLog), Directory.GetCurrentDirectory(), PathLog)
        Directory.CreateDirectory(carpeta)
        File.AppendAllText(Path.Combine(carpeta, "LOG_" & Now.ToString("yyyyMMdd") & ".txt"), entrada.ToString())
    End Sub

End Class
