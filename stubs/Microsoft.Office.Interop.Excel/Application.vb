' Stand-in for Excel's Application object (Microsoft.Office.Interop.Excel.Application): the host
' that owns the open workbooks. There is no Excel and no COM here; CreateObject("Excel.Application")
' finds this class by its ProgId.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application

        Private ReadOnly _workbooks As Workbooks

        Public Sub New()
            _workbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _workbooks
            End Get
        End Property

        ''' <summary>The workbook added or opened last that is still open, or Nothing.</summary>
        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return _workbooks.Last()
            End Get
        End Property

        ''' <summary>Excel asks before overwriting a file only while this is True; no dialog is
        ''' shown here, SaveAs replaces the file either way.</summary>
        Public Property DisplayAlerts As Boolean = True

        ''' <summary>Closes every workbook still open without saving it.</summary>
        Public Sub Quit()
            _workbooks.CloseAll()
        End Sub

    End Class

    Friend Module Argumentos

        ''' <summary>True for an argument left out: Nothing, Type.Missing or Missing.Value.</summary>
        Friend Function Omitido(valor As Object) As Boolean
            Return valor Is Nothing OrElse TypeOf valor Is System.Reflection.Missing
        End Function

    End Module

End Namespace
