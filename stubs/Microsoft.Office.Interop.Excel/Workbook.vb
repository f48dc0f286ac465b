' Stand-in for Excel's Workbook (Microsoft.Office.Interop.Excel.Workbook and its _Workbook
' interface): a ClosedXML workbook held in memory, written to a real .xlsx file by SaveAs.
Imports System.IO
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Interface _Workbook
        ReadOnly Property Sheets As Sheets
        Sub Close(Optional SaveChanges As Object = Nothing, Optional Filename As Object = Nothing, Optional RouteWorkbook As Object = Nothing)
    End Interface

    Public Class Workbook
        Implements _Workbook

        Private ReadOnly _owner As Workbooks
        Private ReadOnly _hojas As Worksheets
        Private _xl As XLWorkbook
        Private _ruta As String

        Friend Sub New(owner As Workbooks, xl As XLWorkbook, ruta As String)
            _owner = owner
            _xl = xl
            _ruta = ruta
            _hojas = New Worksheets(Me)
        End Sub

        Friend ReadOnly Property XL As XLWorkbook
            Get
                If _xl Is Nothing Then Throw New InvalidOperationException("El libro está cerrado.")
                Return _xl
            End Get
        End Property

        ''' <summary>The sheets of the workbook (all of them are worksheets here).</summary>
        Public ReadOnly Property Worksheets As Sheets
            Get
                Return _hojas
            End Get
        End Property

        Public ReadOnly Property Sheets As Sheets Implements _Workbook.Sheets
            Get
                Return _hojas
            End Get
        End Property

        ''' <summary>Writes the workbook to Filename as Office Open XML (.xlsx). A name without an
        ''' extension gets ".xlsx", as Excel does. An existing file is replaced. The other
        ''' arguments (format, passwords, access mode, …) are accepted and left at Excel's
        ''' defaults.</summary>
        Public Sub SaveAs(Optional Filename As Object = Nothing, Optional FileFormat As Object = Nothing, Optional Password As Object = Nothing,
                          Optional WriteResPassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing, Optional CreateBackup As Object = Nothing,
                          Optional AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange, Optional ConflictResolution As Object = Nothing,
                          Optional AddToMru As Object = Nothing, Optional TextCodepage As Object = Nothing, Optional TextVisualLayout As Object = Nothing,
                          Optional Local As Object = Nothing)
            Dim ruta As String
            If Omitido(Filename) Then
                If _ruta Is Nothing Then Throw New ArgumentException("Falta el nombre del archivo.", NameOf(Filename))
                ruta = _ruta
            Else
                ruta = CStr(Filename)
            End If
            If Path.GetExtension(ruta) = "" Then ruta &= ".xlsx"
            Using ms As New MemoryStream()
                XL.SaveAs(ms)
                File.WriteAllBytes(ruta, ms.ToArray())
            End Using
            _ruta = Path.GetFullPath(ruta)
        End Sub

        ''' <summary>Closes the workbook. SaveChanges:=True with a file name saves it first;
        ''' otherwise unsaved changes are dropped (no dialog is shown here).</summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing, Optional Filename As Object = Nothing, Optional RouteWorkbook As Object = Nothing) Implements _Workbook.Close
            If _xl Is Nothing Then Return
            If Not Omitido(SaveChanges) AndAlso CBool(SaveChanges) Then
                If Not Omitido(Filename) Then SaveAs(Filename) Else SaveAs()
            End If
            _xl.Dispose()
            _xl = Nothing
            _owner.Remove(Me)
        End Sub

    End Class

End Namespace
