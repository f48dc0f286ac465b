' Part of the Crystal Reports stand-in (CrystalDecisions): a small PDF 1.4 writer for
' ReportDocument.Export. It lays a report's content out as text lines on A4 pages with the standard
' Type 1 fonts Helvetica (text) and Courier (table rows), WinAnsiEncoding, and a cross-reference table.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Shared

    Friend NotInheritable Class EscritorPdf

        Private Const Ancho As Integer = 595          ' A4 in points
        Private Const Alto As Integer = 842
        Private Const Margen As Integer = 40
        Private Const Interlinea As Integer = 11
        Private Const CuerpoTabla As Double = 7.5      ' Courier: every glyph is 0.6 em wide
        Private Const CuerpoTexto As Integer = 9

        Private Enum Estilo
            Titulo
            Texto
            Tabla
        End Enum

        Private Structure Linea
            Public Texto As String
            Public Estilo As Estilo
        End Structure

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The PDF holds only a plain text listing of what the report was given. The real export
        ''' renders the report's designed layout instead.
        ''' </summary>
        Friend Shared Sub Escribir(contenido As ContenidoInforme, destino As Stream)
            Dim paginas = Paginar(Componer(contenido))
            Dim objetos As New List(Of Byte())
            ' 1 catalog, 2 page tree, 3-5 fonts, 6 info, then a page and its content per page.
            Dim hijos As New StringBuilder()
            For i As Integer = 0 To paginas.Count - 1
                hijos.Append(7 + 2 * i).Append(" 0 R ")
            Next
            objetos.Add(Ascii("<< /Type /Catalog /Pages 2 0 R >>"))
            objetos.Add(Ascii("<< /Type /Pages /Kids [" & hijos.ToString().Trim() & "] /Count " & paginas.Count & " >>"))
            objetos.Add(Ascii("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica-Bold /Encoding /WinAnsiEncoding >>"))
            objetos.Add(Ascii("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>"))
            objetos.Add(Ascii("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>"))
            Dim info As New List(Of Byte)(Ascii("<< /Title "))
            info.AddRange(CadenaPdf(contenido.Titulo))
            info.AddRange(Ascii(" /Producer (SM) /CreationDate (D:" & Date.Now.ToString("yyyyMMddHHmmss", CultureInfo.InvariantCulture) & ") >>"))
            objetos.Add(info.ToArray())
            For i As Integer = 0 To paginas.Count - 1
                Dim flujo = Contenidos(paginas(i), i + 1, paginas.Count)
                objetos.Add(Ascii("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & Ancho & " " & Alto & "] " &
                                  "/Resources << /Font << /F1 3 0 R /F2 4 0 R /F3 5 0 R >> >> /Contents " & (8 + 2 * i) & " 0 R >>"))
                Dim obj As New List(Of Byte)(Ascii("<< /Length " & flujo.Length & " >>" & vbLf & "stream" & vbLf))
                obj.AddRange(flujo)
                obj.AddRange(Ascii(vbLf & "endstream"))
                objetos.Add(obj.ToArray())
            Next

            Dim salida As New MemoryStream()
            Poner(salida, Ascii("%PDF-1.4" & vbLf))
            Poner(salida, New Byte() {AscW("%"c), &HE2, &HE3, &HCF, &HD3, 10})
            Dim posiciones As New List(Of Long)
            For i As Integer = 0 To objetos.Count - 1
                posiciones.Add(salida.Position)
                Poner(salida, Ascii((i + 1) & " 0 obj" & vbLf))
                Poner(salida, objetos(i))
                Poner(salida, Ascii(vbLf & "endobj" & vbLf))
            Next
            Dim xref As Long = salida.Position
            Dim tabla As New StringBuilder()
            tabla.Append("xref" & vbLf & "0 " & (objetos.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each p In posiciones
                tabla.Append(p.ToString("0000000000", CultureInfo.InvariantCulture) & " 00000 n " & vbLf)
            Next
            tabla.Append("trailer" & vbLf & "<< /Size " & (objetos.Count + 1) & " /Root 1 0 R /Info 6 0 R >>" & vbLf)
            tabla.Append("startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            Poner(salida, Ascii(tabla.ToString()))
            salida.Position = 0
            salida.CopyTo(destino)
        End Sub

        ''' <summary>The report as lines: title, the given values, then each table (name, header,
        ''' rows). Lines wider than the page continue on the next line.</summary>
        Private Shared Function Componer(c As ContenidoInforme) As List(Of Linea)
            Dim r As New List(Of Linea)
            r.Add(New Linea With {.Texto = c.Titulo, .Estilo = Estilo.Titulo})
            For Each l In c.Lineas
                Cortar(r, l, Estilo.Texto, CInt((Ancho - 2 * Margen) / (CuerpoTexto * 0.5)))
            Next
            Dim columnas As Integer = CInt(Math.Floor((Ancho - 2 * Margen) / (CuerpoTabla * 0.6)))
            For Each t In c.Tablas
                r.Add(New Linea With {.Texto = "", .Estilo = Estilo.Texto})
                r.Add(New Linea With {.Texto = "Tabla " & t.Key & " (" & t.Value.Rows.Count & " filas)", .Estilo = Estilo.Texto})
                For Each l In ContenidoInforme.Filas(t.Value)
                    Cortar(r, l, Estilo.Tabla, columnas)
                Next
            Next
            If c.Lineas.Count = 0 AndAlso c.Tablas.Count = 0 Then
                r.Add(New Linea With {.Texto = "El informe no recibió parámetros ni datos.", .Estilo = Estilo.Texto})
            End If
            Return r
        End Function

        Private Shared Sub Cortar(r As List(Of Linea), texto As String, estilo As Estilo, largo As Integer)
            texto = texto.Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
            Do
                r.Add(New Linea With {.Texto = texto.Substring(0, Math.Min(largo, texto.Length)), .Estilo = estilo})
                texto = If(texto.Length > largo, "  " & texto.Substring(largo), "")
            Loop While texto <> ""
        End Sub

        Private Shared Function Paginar(lineas As List(Of Linea)) As List(Of List(Of Linea))
            Dim porPagina As Integer = (Alto - 2 * Margen - 2 * Interlinea) \ Interlinea
            Dim r As New List(Of List(Of Linea))
            For i As Integer = 0 To lineas.Count - 1 Step porPagina
                r.Add(lineas.GetRange(i, Math.Min(porPagina, lineas.Count - i)))
            Next
            Return r
        End Function

        Private Shared Function Contenidos(lineas As List(Of Linea), pagina As Integer, total As Integer) As Byte()
            Dim b As New List(Of Byte)
            Dim y As Integer = Alto - Margen
            For Each l In lineas
                Dim fuente As String = "/F2 " & CuerpoTexto
                If l.Estilo = Estilo.Titulo Then fuente = "/F1 12"
                If l.Estilo = Estilo.Tabla Then fuente = "/F3 " & CuerpoTabla.ToString(CultureInfo.InvariantCulture)
                If l.Texto <> "" Then
                    b.AddRange(Ascii("BT " & fuente & " Tf " & Margen & " " & y & " Td "))
                    b.AddRange(CadenaPdf(l.Texto))
                    b.AddRange(Ascii(" Tj ET" & vbLf))
                End If
                y -= If(l.Estilo = Estilo.Titulo, Interlinea + 6, Interlinea)
            Next
            b.AddRange(Ascii("BT /F2 8 Tf " & (Ancho - Margen - 60) & " " & (Margen - 20) & " Td "))
            b.AddRange(CadenaPdf("Página " & pagina & " de " & total))
            b.AddRange(Ascii(" Tj ET" & vbLf))
            Return b.ToArray()
        End Function

        ''' <summary>A PDF literal string in WinAnsiEncoding: ( ) \ escaped, bytes outside
        ''' printable ASCII as octal escapes, characters WinAnsi lacks as "?".</summary>
        Private Shared Function CadenaPdf(texto As String) As Byte()
            Dim b As New List(Of Byte) From {AscW("("c)}
            For Each ch As Char In texto
                Dim n As Integer = WinAnsi(ch)
                If ch = "("c OrElse ch = ")"c OrElse ch = "\"c Then
                    b.Add(AscW("\"c)) : b.Add(CByte(n))
                ElseIf n >= 32 AndAlso n < 127 Then
                    b.Add(CByte(n))
                Else
                    b.AddRange(Ascii("\" & Convert.ToString(n, 8).PadLeft(3, "0"c)))
                End If
            Next
            b.Add(AscW(")"c))
            Return b.ToArray()
        End Function

        Private Shared Function WinAnsi(ch As Char) As Integer
            Dim n As Integer = AscW(ch)
            If n < 32 Then Return 32
            If n < 128 OrElse (n >= 160 AndAlso n <= 255) Then Return n
            Select Case n
                Case &H20AC : Return &H80   ' euro sign
                Case &H201A : Return &H82
                Case &H201E : Return &H84
                Case &H2026 : Return &H85   ' ellipsis
                Case &H2018 : Return &H91   ' single quotes
                Case &H2019 : Return &H92
                Case &H201C : Return &H93   ' double quotes
                Case &H201D : Return &H94
                Case &H2022 : Return &H95   ' bullet
                Case &H2013 : Return &H96   ' en dash
                Case &H2014 : Return &H97   ' em dash
                Case Else : Return AscW("?"c)
            End Select
        End Function

        Private Shared Function Ascii(s As String) As Byte()
            Return Encoding.ASCII.GetBytes(s)
        End Function

        Private Shared Sub Poner(s As Stream, b As Byte())
            s.Write(b, 0, b.Length)
        End Sub

    End Class

End Namespace
