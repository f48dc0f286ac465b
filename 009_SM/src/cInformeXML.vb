Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Imports System.Xml
Imports GarvoTia

''' <summary>
''' A user-designed report (PLANTILLAS_REPORTE.PLANTILLA): its title, the parameters that select the
''' receipts, the columns (formulas compiled at run time by oCompiladorReportes) and the control
''' breaks. The template is kept as
''' &lt;INFORME_XML&gt;&lt;VERSION/&gt;&lt;TITULO/&gt;&lt;PARAMETROS&gt;&lt;PARAMETRO&gt;NOMBRE_CAMPO,
''' LEYENDA, TIPO, OBLIGATORIO&lt;/PARAMETRO&gt;…&lt;/PARAMETROS&gt;&lt;COLUMNAS&gt;&lt;COLUMNA&gt;FORMULA,
''' TITULO1, TITULO2, TITULO3, LONGITUD, FORMATO, ALIN, TOTALIZA&lt;/COLUMNA&gt;…&lt;/COLUMNAS&gt;
''' &lt;CORTES&gt;&lt;CORTE&gt;CAMPO, LEYENDA, IMPRIMIR_TITULO&lt;/CORTE&gt;…&lt;/CORTES&gt;&lt;/INFORME_XML&gt;.
''' </summary>
Public Class cInformeXML

    ''' <summary>
    ''' Raised for every receipt evaluated: n is how many were done. Setting cancelar stops the run.
    ''' </summary>
    Public Event Avance(ByVal n As Integer, ByRef cancelar As Boolean)

    ''' <summary>
    ''' Titulo is used three times: as the print job's document name, as the bold heading on every
    ''' printed page, and as the underlined cell in row 5 of the exported sheet.
    ''' </summary>
    Public Titulo As String = ""
    ''' <summary>cParametroInformeXML, keyed by Leyenda.</summary>
    Public Parametros As New Collection
    ''' <summary>cColumnaInformeXML, in the order they are printed (from 1).</summary>
    Public ColumnasInformeXML As New Collection
    ''' <summary>cCampoCorteXML, outermost break first.</summary>
    Public Cortes As New Collection
    ''' <summary>The receipts the parameters select (ANIO, MES, LIQUIDACION, LEGAJO, NOMBRE and the break fields).</summary>
    Public dtRecibos As New DataTable

    ''' <summary>
    ''' Evaluar produces these kinds of lines. Imprimir and ExportarXLSX lay out each kind
    ''' differently: a break title is plain text, and the total lines carry a label and a top border
    ''' in the sheet.
    ''' </summary>
    Private Enum TipoRenglon
        Detalle
        TituloCorte
        TotalCorte
        TotalGeneral
    End Enum

    ''' <summary>One line of the evaluated report: its kind, a text (title or total label) and the column values.</summary>
    Private Class Renglon
        Public Tipo As TipoRenglon
        Public Texto As String = ""
        ''' <summary>
        ''' Valores holds one slot per column, in ColumnasInformeXML order, and is Nothing for a
        ''' TituloCorte line. In the total lines, only the totalled columns have a value and the
        ''' others stay Nothing, which leaves room for the label.
        ''' </summary>
        Public Valores As Object()
    End Class

#Region " PLANTILLA "

    ''' <summary>
    ''' The root element must be INFORME_XML. Any child that is missing reads as "" through Texto,
    ''' so an absent LONGITUD or ALIN keeps the column's default. Each collection and dtRecibos is
    ''' replaced, so nothing carries over from an earlier template.
    ''' </summary>
    Public Sub LoadCadenaXML(ByVal CadenaXML As String)
        Dim doc As New XmlDocument
        doc.LoadXml(CadenaXML)
        Dim informe As XmlNode = doc.SelectSingleNode("INFORME_XML")

        Titulo = Texto(informe, "TITULO")
        Parametros = New Collection
        For Each nodo As XmlNode In informe.SelectNodes("PARAMETROS/PARAMETRO")
            Dim p As New cParametroInformeXML
            p.Nombre_campo = Texto(nodo, "NOMBRE_CAMPO")
            p.Leyenda = Texto(nodo, "LEYENDA")
            p.Tipo = Texto(nodo, "TIPO")
            p.Obligatorio = Booleano(Texto(nodo, "OBLIGATORIO"))
            ' Parameters are keyed by Leyenda, so a template in which two parameters share a
            ' legend throws at this Add.
            Parametros.Add(p, p.Leyenda)
        Next
        ColumnasInformeXML = New Collection
        For Each nodo As XmlNode In informe.SelectNodes("COLUMNAS/COLUMNA")
            Dim c As New cColumnaInformeXML
            c.Formula = Texto(nodo, "FORMULA")
            c.Titulo1 = Texto(nodo, "TITULO1")
            c.Titulo2 = Texto(nodo, "TITULO2")
            c.Titulo3 = Texto(nodo, "TITULO3")
            ' A LONGITUD that is present but not an integer makes Integer.Parse throw.
            If Texto(nodo, "LONGITUD") <> "" Then c.Longitud = Integer.Parse(Texto(nodo, "LONGITUD"))
            c.Formato = Texto(nodo, "FORMATO")
            ' The parse ignores case, so it accepts both the names that CadenaXML writes with
            ' Alin.ToString and lowercase versions of them.
            If Texto(nodo, "ALIN") <> "" Then c.Alin = CType([Enum].Parse(GetType(TipoAlineado), Texto(nodo, "ALIN"), True), TipoAlineado)
            c.Totaliza = Booleano(Texto(nodo, "TOTALIZA"))
            ColumnasInformeXML.Add(c)
        Next
        Cortes = New Collection
        For Each nodo As XmlNode In informe.SelectNodes("CORTES/CORTE")
            Dim c As New cCampoCorteXML
            ' Break fields are checked here because GenerarDataTableRecibos puts them straight
            ' into the SELECT and ORDER BY text. The keyed Add below throws if the same field
            ' appears in two breaks.
            c.campo = Identificador(Texto(nodo, "CAMPO"))
            c.leyenda = Texto(nodo, "LEYENDA")
            c.Imprimir_titulo = Booleano(Texto(nodo, "IMPRIMIR_TITULO"))
            Cortes.Add(c, c.campo)
        Next
        dtRecibos = New DataTable
    End Sub

    ''' <summary>
    ''' The template as LoadCadenaXML reads it (what the designer, frmInformesXMLDisenio, stores).
    ''' </summary>
    Public Function CadenaXML() As String
        Dim doc As New XmlDocument
        Dim informe As XmlNode = doc.AppendChild(doc.CreateElement("INFORME_XML"))
        ' LoadCadenaXML writes VERSION but never reads it back.
        Elemento(informe, "VERSION", "1")
        Elemento(informe, "TITULO", Titulo)
        Dim lista As XmlNode = Elemento(informe, "PARAMETROS")
        For Each p As cParametroInformeXML In Parametros
            ' The inner call creates the empty PARAMETRO element and returns it. The outer call
            ' adds the four named text children to it. Booleans are stored as "1"/"0", which
            ' Booleano reads back as true/false.
            Elemento(Elemento(lista, "PARAMETRO"), "NOMBRE_CAMPO", p.Nombre_campo, "LEYENDA", p.Leyenda, "TIPO", p.Tipo, "OBLIGATORIO", If(p.Obligatorio, "1", "0"))
        Next
        lista = Elemento(informe, "COLUMNAS")
        For Each c As cColumnaInformeXML In ColumnasInformeXML
            Elemento(Elemento(lista, "COLUMNA"), "FORMULA", c.Formula, "TITULO1", c.Titulo1, "TITULO2", c.Titulo2, "TITULO3", c.Titulo3,
                     "LONGITUD", c.Longitud.ToString, "FORMATO", c.Formato, "ALIN", c.Alin.ToString, "TOTALIZA", If(c.Totaliza, "1", "0"))
        Next
        lista = Elemento(informe, "CORTES")
        For Each c As cCampoCorteXML In Cortes
            Elemento(Elemento(lista, "CORTE"), "CAMPO", c.campo, "LEYENDA", c.leyenda, "IMPRIMIR_TITULO", If(c.Imprimir_titulo, "1", "0"))
        Next
        Return doc.OuterXml
    End Function

    ''' <summary>
    ''' Adds a child element to padre, or with name/value pairs one child with text each; returns
    ''' the one child or padre.
    ''' </summary>
    Private Shared Function Elemento(ByVal padre As XmlNode, ByVal ParamArray nombresValores() As String) As XmlNode
        ' With a single name, the new empty element is returned so the caller can nest elements
        ' under it. With name/value pairs, each pair becomes one text child, and padre is
        ' returned.
        If nombresValores.Length = 1 Then Return padre.AppendChild(padre.OwnerDocument.CreateElement(nombresValores(0)))
        For i As Integer = 0 To nombresValores.Length - 1 Step 2
            padre.AppendChild(padre.OwnerDocument.CreateElement(nombresValores(i))).InnerText = nombresValores(i + 1)
        Next
        Return padre
    End Function

    Private Shared Function Texto(ByVal nodo As XmlNode, ByVal nombre As String) As String
        Dim hijo As XmlNode = nodo.SelectSingleNode(nombre)
        ' A missing child reads as "", so Booleano and the "" checks in LoadCadenaXML never see
        ' Nothing.
        If hijo Is Nothing Then Return ""
        Return hijo.InnerText
    End Function

    ''' <summary>"1", "S", "SI" and "True" (any case) are true.</summary>
    Private Shared Function Booleano(ByVal valor As String) As Boolean
        ' A missing value arrives as "" and is therefore false. For example, " si " trims and
        ' uppercases to "SI", which is true.
        Select Case valor.Trim().ToUpperInvariant()
            Case "1", "S", "SI", "TRUE" : Return True
            Case Else : Return False
        End Select
    End Function

    ''' <summary>
    ''' Column names from the template go into the SQL text, so only plain identifiers pass.
    ''' </summary>
    Private Shared Function Identificador(ByVal nombre As String) As String
        ' A name must start with a letter or underscore, followed only by letters, digits or
        ' underscores. For example, "area_1" passes and comes back as "AREA_1", while "AREA 1" or
        ' "AREA;X" throws FormatException.
        If Not Regex.IsMatch(nombre, "^[A-Za-z_][A-Za-z0-9_]*$") Then
            Throw New FormatException("El campo """ & nombre & """ de la plantilla no es un nombre de columna válido.")
        End If
        Return nombre.ToUpperInvariant()
    End Function

#End Region

#Region " RECIBOS "

    ''' <summary>
    ''' Fills dtRecibos with the receipts the parameters' values select, sorted by the break fields
    ''' and then by name. LIQUIDACION takes either a number or a full period "yyyy/MM-LL"; PERIODO
    ''' takes "yyyy/MM". Parameters left empty do not filter.
    ''' </summary>
    Public Sub GenerarDataTableRecibos()
        ' These are the key columns that Evaluar reads to load each receipt, plus NOMBRE for
        ' sorting. Break fields are added only when they are not already in the list, so no column
        ' is selected twice.
        Dim campos As New List(Of String) From {"ANIO", "MES", "LIQUIDACION", "LEGAJO", "NOMBRE"}
        For Each c As cCampoCorteXML In Cortes
            If Not campos.Contains(c.campo) Then campos.Add(c.campo)
        Next
        Dim condiciones As New List(Of String)
        Dim valores As New List(Of KeyValuePair(Of String, Object))
        For Each p As cParametroInformeXML In Parametros
            ' A parameter with an empty value adds no condition.
            If p.Valor = "" Then Continue For
            Select Case p.Nombre_campo.ToUpperInvariant()
                Case "LIQUIDACION"
                    ' When PeriodoOk accepts the value as a full period, it becomes three equality
                    ' conditions. Any other value must parse as a Short, or Short.Parse throws.
                    If PeriodoOk(p.Valor) Then
                        Condicion(condiciones, valores, "ANIO", GetAnioPeriodo(p.Valor))
                        Condicion(condiciones, valores, "MES", GetMesPeriodo(p.Valor))
                        Condicion(condiciones, valores, "LIQUIDACION", GetLiquidacionPeriodo(p.Valor))
                    Else
                        Condicion(condiciones, valores, "LIQUIDACION", Short.Parse(p.Valor))
                    End If
                Case "PERIODO"
                    Condicion(condiciones, valores, "ANIO", GetAnioPeriodo(p.Valor))
                    Condicion(condiciones, valores, "MES", GetMesPeriodo(p.Valor))
                Case Else
                    ' Only a Tipo of exactly "NUMERO" is bound as a Decimal, parsed with the
                    ' current culture; any other type is bound as text. Field names from
                    ' parameters are not checked when the template loads, so they are checked
                    ' here.
                    If p.Tipo = "NUMERO" Then
                        Condicion(condiciones, valores, Identificador(p.Nombre_campo), Decimal.Parse(p.Valor))
                    Else
                        Condicion(condiciones, valores, Identificador(p.Nombre_campo), p.Valor)
                    End If
            End Select
        Next
        Dim orden As New List(Of String)
        For Each c As cCampoCorteXML In Cortes
            orden.Add(c.campo)
        Next
        ' The breaks come first in the sort so that each group's receipts are contiguous. Evaluar
        ' only sees a break when a value differs from the previous row, so an unsorted list would
        ' split one group into several.
        orden.AddRange({"NOMBRE", "LEGAJO", "ANIO", "MES", "LIQUIDACION"})

        Dim sql As String = "SELECT " & String.Join(", ", campos) & " FROM LIQUIDACIONES_RECIBOS"
        If condiciones.Count > 0 Then sql &= " WHERE " & String.Join(" AND ", condiciones)
        sql &= " ORDER BY " & String.Join(", ", orden)

        dtRecibos = New DataTable
        ' Only the placeholder names go into the SQL text; the values are bound as parameters. The
        ' adapter opens and closes its connection around Fill.
        Using da As New SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            For Each v In valores
                da.SelectCommand.Parameters.AddWithValue(v.Key, v.Value)
            Next
            da.Fill(dtRecibos)
        End Using
    End Sub

    Private Shared Sub Condicion(ByVal condiciones As List(Of String), ByVal valores As List(Of KeyValuePair(Of String, Object)), ByVal campo As String, ByVal valor As Object)
        ' Parameter names follow the count of values bound so far. For example, a PERIODO
        ' parameter adds "ANIO = @P0" and "MES = @P1", and the next parameter gets @P2. Names are
        ' therefore unique and match their position.
        Dim nombre As String = "@P" & valores.Count
        condiciones.Add(campo & " = " & nombre)
        valores.Add(New KeyValuePair(Of String, Object)(nombre, valor))
    End Sub

#End Region

#Region " EVALUACION "

    ''' <summary>
    ''' Compiles the template's formulas and evaluates them for every receipt of dtRecibos, in order:
    ''' each break opens with its legend (when Imprimir_titulo) and closes with the subtotals of the
    ''' totalled columns, and the report ends with their totals. Returns Nothing when the run was
    ''' cancelled; a formula that does not compile or fails raises an exception with its message.
    ''' </summary>
    Private Function Evaluar() As List(Of Renglon)
        Dim n As Integer = ColumnasInformeXML.Count
        Dim renglones As New List(Of Renglon)
        ' Cortes is copied into a list so that break levels can be indexed from 0. The Collection
        ' is 1-based, which is why the legend and column lookups further down use k + 1 and j + 1.
        Dim cortesLista As New List(Of cCampoCorteXML)
        For Each c As cCampoCorteXML In Cortes
            cortesLista.Add(c)
        Next

        ' The order matters: the compiler starts, the column and legend classes are generated,
        ' everything is compiled, and only then are the instances created. The Finally ends the
        ' compiler even on a cancel or an exception.
        oCompiladorReportes.IniciaCompilador()
        Try
            oCompiladorReportes.GeneraClasesColumnaReportesDinamico(Me)
            oCompiladorReportes.GenerarClasesFuncionLeyendaCorte(Me)
            If Not oCompiladorReportes.CompilarCodigoDinamico() Then
                Throw New InvalidOperationException("Error en las fórmulas del reporte." & vbCrLf & vbCrLf & oCompiladorReportes.sbErroresCompilacion.ToString)
            End If
            oCompiladorReportes.InstanciarColeccionColumnasReporte(Me)
            oCompiladorReportes.InstanciarColeccionLeyendasCamposCorte(Me)

            ' Subtotals per break level (0 = outermost) and the grand total.
            Dim subtotales(cortesLista.Count - 1)() As Decimal
            Dim total(n - 1) As Decimal
            Dim valoresCorte(cortesLista.Count - 1) As String
            ' If no column is totalled, CerrarCortes adds nothing and no grand total is written;
            ' only titles and details remain.
            Dim hayTotales As Boolean = False
            For Each c As cColumnaInformeXML In ColumnasInformeXML
                If c.Totaliza Then hayTotales = True
            Next

            For i As Integer = 0 To dtRecibos.Rows.Count - 1
                Dim cancelar As Boolean = False
                ' n is the number of receipts finished before this one, so the first event carries
                ' 0.
                RaiseEvent Avance(i, cancelar)
                If cancelar Then Return Nothing

                Dim r As DataRow = dtRecibos.Rows(i)
                ' The key columns are converted directly, so a null LEGAJO, ANIO, MES or
                ' LIQUIDACION makes the conversion throw. The failure flag is cleared so that a
                ' failure from an earlier receipt is not reported again for this one.
                mRecibo.LoadRecibo(CLng(r("LEGAJO")), CShort(r("ANIO")), CShort(r("MES")), CShort(r("LIQUIDACION")))
                GarvoTia.Module1.FALLA_CALCULO = False

                ' The first break whose value changed closes itself and every inner break.
                Dim cambio As Integer = -1
                For k As Integer = 0 To cortesLista.Count - 1
                    ' The first row counts as a change at level 0, which opens every break. For
                    ' example, with breaks AREA and CATEGORIA, a row whose AREA is unchanged but
                    ' whose CATEGORIA differs gives cambio = 1. That closes and reopens only the
                    ' CATEGORIA group.
                    If i = 0 OrElse r(cortesLista(k).campo).ToString() <> valoresCorte(k) Then
                        cambio = k
                        Exit For
                    End If
                Next
                If cambio >= 0 Then
                    If i > 0 Then CerrarCortes(renglones, cortesLista, subtotales, valoresCorte, cambio, hayTotales)
                    ' Every level from the changed one inward starts a new group: its value is
                    ' recorded, its sums restart, and it prints its legend, which is evaluated for
                    ' the receipt just loaded.
                    For k As Integer = cambio To cortesLista.Count - 1
                        valoresCorte(k) = r(cortesLista(k).campo).ToString()
                        subtotales(k) = New Decimal(n - 1) {}
                        If cortesLista(k).Imprimir_titulo Then
                            Dim leyenda As Object = CType(ColeccionLeyendaCampoGrupo(k + 1), ClassLeyendaCampoGrupo).Leyenda()
                            VerificarCalculo()
                            ' A legend that returns Nothing prints as an empty title.
                            renglones.Add(New Renglon With {.Tipo = TipoRenglon.TituloCorte, .Texto = If(leyenda Is Nothing, "", leyenda.ToString())})
                        End If
                    Next
                End If

                Dim detalle As New Renglon With {.Tipo = TipoRenglon.Detalle, .Valores = New Object(n - 1) {}}
                For j As Integer = 0 To n - 1
                    ' After each formula runs, VerificarCalculo turns a failure reported by
                    ' GarvoTia into an exception.
                    detalle.Valores(j) = COL(j + 1)
                    VerificarCalculo()
                    ' Values that are not numeric are still shown, but they add nothing to the
                    ' sums.
                    If CType(ColumnasInformeXML(j + 1), cColumnaInformeXML).Totaliza AndAlso IsNumeric(detalle.Valores(j)) Then
                        Dim v As Decimal = CDec(detalle.Valores(j))
                        total(j) += v
                        ' Every open group at every level contains this receipt, so the value goes
                        ' into each level's subtotal as well as the grand total.
                        For k As Integer = 0 To cortesLista.Count - 1
                            subtotales(k)(j) += v
                        Next
                    End If
                Next
                renglones.Add(detalle)
            Next
            ' The last event reports all receipts as done. Its cancel argument is a temporary, so
            ' setting it has no effect.
            RaiseEvent Avance(dtRecibos.Rows.Count, False)

            ' At the end, every level is closed, from the innermost out to level 0. With no
            ' receipts there is nothing to close and no total.
            If dtRecibos.Rows.Count > 0 Then CerrarCortes(renglones, cortesLista, subtotales, valoresCorte, 0, hayTotales)
            If hayTotales AndAlso dtRecibos.Rows.Count > 0 Then
                renglones.Add(New Renglon With {.Tipo = TipoRenglon.TotalGeneral, .Texto = "TOTAL GENERAL", .Valores = ValoresTotales(total)})
            End If
        Finally
            oCompiladorReportes.TerminaCompilador()
        End Try
        Return renglones
    End Function

    ''' <summary>
    ''' Adds the subtotal lines of the breaks from the innermost up to nivel.
    ''' </summary>
    Private Sub CerrarCortes(ByVal renglones As List(Of Renglon), ByVal cortesLista As List(Of cCampoCorteXML), ByVal subtotales()() As Decimal, ByVal valoresCorte() As String, ByVal nivel As Integer, ByVal hayTotales As Boolean)
        If Not hayTotales Then Return
        ' Levels close from the innermost outward, so each inner subtotal prints above the
        ' subtotal of the level that contains it. The label uses the value the group had, for
        ' example "TOTAL AREA 12".
        For k As Integer = cortesLista.Count - 1 To nivel Step -1
            renglones.Add(New Renglon With {.Tipo = TipoRenglon.TotalCorte, .Texto = "TOTAL " & cortesLista(k).campo & " " & valoresCorte(k), .Valores = ValoresTotales(subtotales(k))})
        Next
    End Sub

    ''' <summary>
    ''' The totals of a line: the sums of the totalled columns, nothing in the others.
    ''' </summary>
    Private Function ValoresTotales(ByVal sumas() As Decimal) As Object()
        ' The array has one slot per column. Columns that are not totalled stay Nothing, which
        ' lets the printer and the exporter put the line's label in the first column.
        Dim valores(sumas.Length - 1) As Object
        For j As Integer = 0 To sumas.Length - 1
            If CType(ColumnasInformeXML(j + 1), cColumnaInformeXML).Totaliza Then valores(j) = sumas(j)
        Next
        Return valores
    End Function

    ''' <summary>
    ''' This reads the failure flag and message that GarvoTia's functions set while evaluating a
    ''' formula.
    ''' </summary>
    Private Shared Sub VerificarCalculo()
        If GarvoTia.Module1.FALLA_CALCULO Then
            Throw New InvalidOperationException(GarvoTia.Module1.FALLA_MENSAJE)
        End If
    End Sub

    ''' <summary>
    ''' A value as the column shows it: with its format when it has one.
    ''' </summary>
    Private Shared Function TextoValor(ByVal valor As Object, ByVal columna As cColumnaInformeXML) As String
        ' Nothing and DBNull both become an empty cell. Otherwise the VB Format function applies
        ' the column's format string, and a column without a format uses ToString.
        If valor Is Nothing OrElse valor Is DBNull.Value Then Return ""
        If columna.Formato <> "" Then Return Format(valor, columna.Formato)
        Return valor.ToString()
    End Function

#End Region

#Region " SALIDAS "

    ''' <summary>
    ''' Evaluates the report and prints it on the printer named, in a fixed-pitch font where each
    ''' column takes its Longitud in characters.
    ''' </summary>
    Public Sub Imprimir(ByVal impresora As String)
        ' A cancelled evaluation returns Nothing, and in that case nothing is printed.
        Dim renglones As List(Of Renglon) = Evaluar()
        If renglones Is Nothing Then Exit Sub

        Dim columnas As New List(Of cColumnaInformeXML)
        For Each c As cColumnaInformeXML In ColumnasInformeXML
            columnas.Add(c)
        Next
        Dim lineas As New List(Of String)
        For Each r As Renglon In renglones
            If r.Tipo = TipoRenglon.TituloCorte Then
                lineas.Add(r.Texto)
            Else
                Dim sb As New System.Text.StringBuilder
                For j As Integer = 0 To columnas.Count - 1
                    Dim t As String = TextoValor(r.Valores(j), columnas(j))
                    ' A total line puts its label in the first column only when that column has no
                    ' value of its own. The label is then cut to the column's width like any other
                    ' cell.
                    If r.Tipo <> TipoRenglon.Detalle AndAlso j = 0 AndAlso t = "" Then t = r.Texto
                    sb.Append(Celda(t, columnas(j))).Append(" ")
                Next
                lineas.Add(sb.ToString().TrimEnd())
            End If
        Next
        Dim titulos As New List(Of String)
        For Each titulo As Func(Of cColumnaInformeXML, String) In New Func(Of cColumnaInformeXML, String)() {Function(c) c.Titulo1, Function(c) c.Titulo2, Function(c) c.Titulo3}
            Dim sb As New System.Text.StringBuilder
            For Each c As cColumnaInformeXML In columnas
                sb.Append(Celda(titulo(c), c)).Append(" ")
            Next
            ' A title line whose cells are all blank is left out, so a template that uses only
            ' Titulo1 prints a single heading line.
            If sb.ToString().Trim() <> "" Then titulos.Add(sb.ToString().TrimEnd())
        Next

        ' siguiente and pagina are captured by the handler and persist between PrintPage calls.
        ' Each page therefore continues from the first line not yet drawn.
        Dim siguiente As Integer = 0
        Dim pagina As Integer = 0
        Using documento As New PrintDocument
            documento.PrinterSettings.PrinterName = impresora
            documento.DocumentName = Titulo
            ' A fixed-pitch font makes each padded character take the same width, which keeps the
            ' columns aligned from line to line.
            Using fuente As New Font("Courier New", 8), fuenteTitulo As New Font("Courier New", 10, FontStyle.Bold)
                AddHandler documento.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        ' Every page repeats the organization name, the page number at the right
                        ' margin, the title and the column headings before the lines.
                        pagina += 1
                        Dim y As Single = e.MarginBounds.Top
                        Dim x As Single = e.MarginBounds.Left
                        Dim alto As Single = fuente.GetHeight(e.Graphics)
                        e.Graphics.DrawString(oORGANIZACION.SELECT_PARAMETROS_NOMBRE, fuente, Brushes.Black, x, y)
                        e.Graphics.DrawString("Página " & pagina, fuente, Brushes.Black, e.MarginBounds.Right - e.Graphics.MeasureString("Página " & pagina, fuente).Width, y)
                        y += alto
                        e.Graphics.DrawString(Titulo, fuenteTitulo, Brushes.Black, x, y)
                        y += fuenteTitulo.GetHeight(e.Graphics) + alto
                        For Each t As String In titulos
                            e.Graphics.DrawString(t, fuente, Brushes.Black, x, y)
                            y += alto
                        Next
                        e.Graphics.DrawLine(Pens.Black, x, y, e.MarginBounds.Right, y)
                        ' A line is drawn only if it fits entirely above the bottom margin. The
                        ' remaining lines go to the next page through HasMorePages.
                        Do While siguiente < lineas.Count AndAlso y + alto <= e.MarginBounds.Bottom
                            e.Graphics.DrawString(lineas(siguiente), fuente, Brushes.Black, x, y)
                            y += alto
                            siguiente += 1
                        Loop
                        e.HasMorePages = siguiente < lineas.Count
                    End Sub
                documento.Print()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Text of a cell padded or cut to the column's width, aligned as the column says.
    ''' </summary>
    Private Shared Function Celda(ByVal texto As String, ByVal columna As cColumnaInformeXML) As String
        ' A width of zero or less is treated as 1. For width 10 and the text "ABC": right
        ' alignment gives seven spaces then ABC; centered alignment pads left to (10 + 3) \ 2 = 6
        ' characters, then right to 10.
        Dim ancho As Integer = Math.Max(1, columna.Longitud)
        If texto.Length > ancho Then texto = texto.Substring(0, ancho)
        Select Case columna.Alin
            Case TipoAlineado.Derecha : Return texto.PadLeft(ancho)
            Case TipoAlineado.Centrar : Return texto.PadLeft((ancho + texto.Length) \ 2).PadRight(ancho)
            Case Else : Return texto.PadRight(ancho)
        End Select
    End Function

    ''' <summary>
    ''' Evaluates the report and writes it to a workbook at archivo: the organization, the title,
    ''' the column titles, then the lines with each column's format and alignment.
    ''' </summary>
    Public Sub ExportarXLSX(ByVal archivo As String, ByVal formato As String)
        ' Only "XLSX" is accepted, in any case, and this check happens before any evaluation or
        ' any start of Excel.
        If formato.ToUpperInvariant() <> "XLSX" Then Throw New NotSupportedException("Formato de exportación no soportado: " & formato)
        Dim renglones As List(Of Renglon) = Evaluar()
        If renglones Is Nothing Then Exit Sub

        Dim columnas As New List(Of cColumnaInformeXML)
        For Each c As cColumnaInformeXML In ColumnasInformeXML
            columnas.Add(c)
        Next
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim libro As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Add
        Dim hoja As Microsoft.Office.Interop.Excel.Worksheet = CType(libro.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
        xlApp.DisplayAlerts = False

        hoja.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
        hoja.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
        ' The leading apostrophe makes Excel keep the CUIT as text instead of converting it to a
        ' number.
        hoja.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT
        hoja.Cells(5, 1) = Titulo
        hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

        ' Row 6 is left blank. Title rows start at row 7, and a title line is written only when at
        ' least one column has that title.
        Dim fila As Integer = 7
        Dim primeraFilaTitulos As Integer = fila
        For Each titulo As Func(Of cColumnaInformeXML, String) In New Func(Of cColumnaInformeXML, String)() {Function(c) c.Titulo1, Function(c) c.Titulo2, Function(c) c.Titulo3}
            If columnas.Exists(Function(c) titulo(c) <> "") Then
                For j As Integer = 0 To columnas.Count - 1
                    hoja.Cells(fila, j + 1) = titulo(columnas(j))
                Next
                fila += 1
            End If
        Next
        If columnas.Count > 0 Then
            With hoja.Range(hoja.Cells(primeraFilaTitulos, 1), hoja.Cells(fila - 1, columnas.Count))
                .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            End With
        End If

        Dim primeraFilaDatos As Integer = fila
        For Each r As Renglon In renglones
            If r.Tipo = TipoRenglon.TituloCorte Then
                hoja.Cells(fila, 1) = r.Texto
                hoja.Range(hoja.Cells(fila, 1), hoja.Cells(fila, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            Else
                For j As Integer = 0 To columnas.Count - 1
                    ' The raw values are written so numbers stay numeric. Each column's format is
                    ' applied to the whole data range afterwards, instead of writing formatted
                    ' text.
                    If r.Valores(j) IsNot Nothing Then hoja.Cells(fila, j + 1) = r.Valores(j)
                Next
                If r.Tipo <> TipoRenglon.Detalle Then
                    ' A total line gets its label in column 1 only when the first column has no
                    ' sum, and a border above it separates it from the details.
                    If r.Valores(0) Is Nothing Then hoja.Cells(fila, 1) = r.Texto
                    hoja.Range(hoja.Cells(fila, 1), hoja.Cells(fila, Math.Max(1, columnas.Count))).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                End If
            End If
            fila += 1
        Next

        For j As Integer = 0 To columnas.Count - 1
            If fila > primeraFilaDatos AndAlso columnas(j).Formato <> "" Then
                hoja.Range(hoja.Cells(primeraFilaDatos, j + 1), hoja.Cells(fila - 1, j + 1)).NumberFormat = columnas(j).Formato
            End If
            If columnas(j).Alin = TipoAlineado.Derecha Then
                ' Right alignment covers the column's titles as well as its data, so a heading
                ' lines up with its numbers.
                hoja.Range(hoja.Cells(primeraFilaTitulos, j + 1), hoja.Cells(Math.Max(fila - 1, primeraFilaTitulos), j + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
            End If
        Next
        hoja.Range(hoja.Cells(primeraFilaTitulos, 1), hoja.Cells(Math.Max(fila - 1, primeraFilaTitulos), hoja.Columns.Count)).Columns.AutoFit()

        Try
            ' DisplayAlerts is off, so saving over an existing file does not prompt. The workbook
            ' is closed and Excel quits even if the save fails.
            libro.SaveAs(archivo)
        Finally
            libro.Close()
            xlApp.Quit()
        End Try
    End Sub

#End Region

End Class
