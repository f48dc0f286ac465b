' Builds an Excel workbook of payroll receipts for one year, month and liquidation number from a
' layout template, and saves or reloads that template as XML. GenerarXLSX starts from one row per
' LEGAJO in LIQUIDACIONES_RECIBOS and calls one DataTable* builder for each template column. It
' merges each builder's result into that table by LEGAJO, while the builders append the visible
' columns' CAMPO, LEYENDA, TIPO and TOTALIZA to dtDatosColumna in sheet order. GrabarXLSX then
' filters and sorts the merged rows and writes them through Excel interop, with titles, optional
' sheets per group, SUM formulas and page setup. The public fields and dtColumnas are the
' template, shared by the generator and by CodigoXML and DecodificarXML, which write and read them
' in one fixed element order.
#Region " IMPORTS "

Imports System.Xml

Imports BrimeLin

#End Region

''' <summary>
''' Settings live on the instance between calls; dtColumnas is emptied only by DecodificarXML, so
''' rows added in code are kept until a template is loaded.
''' </summary>
Public Class cPlantillaLiquidacionXLSX

    ''' <summary>
    ''' Raised by GrabarXLSX after each data row is written, with the running row number and the
    ''' number of rows left after filtering; it is not raised when the filter leaves no rows.
    ''' </summary>
    Event Progreso(ByVal n As Integer, ByVal registros As Integer)

    ''' <summary>
    ''' Up to three optional title lines; GrabaXLSX_Titulos writes only the non-empty ones, one row
    ''' each, so each title present moves the column header row down by one.
    ''' </summary>
    Public titulo1 As String
    Public titulo2 As String
    Public titulo3 As String

    ''' <summary>
    ''' 0 selects portrait printing; any other value selects landscape.
    ''' </summary>
    Public orientacion As Int16
    ''' <summary>
    ''' 0 requests legal paper, 1 A4 and 2 executive; any other value leaves the sheet's paper size
    ''' as Excel set it.
    ''' </summary>
    Public tamano_papel As Integer
    ''' <summary>
    ''' 0 prints at ajustar_porcentaje zoom; any other value fits each sheet into ajustar_ancho
    ''' pages wide by ajustar_largo pages tall.
    ''' </summary>
    Public tipo_ajuste As Integer
    Public ajustar_porcentaje As Decimal
    Public ajustar_ancho As Integer
    Public ajustar_largo As Integer

    ''' <summary>
    ''' Font name and size are saved and loaded with the template; tamano_fuente goes through
    ''' Decimal.ToString and Decimal.Parse, both in the current culture.
    ''' </summary>
    Public fuente As String
    Public tamano_fuente As Decimal

    ''' <summary>
    ''' Shading flags: the column header row, the odd data rows of each sheet, and the last row of
    ''' each sheet, which is the totals row when column totals exist.
    ''' </summary>
    Public sombrear_titulos_columna As Boolean
    Public sombrear_intercalado As Boolean
    Public sombrear_totales_columna As Boolean

    ''' <summary>
    ''' Border flags: vertical lines between and around columns, and hairlines between rows, each
    ''' over the header, data and totals rows.
    ''' </summary>
    Public separar_columnas_lineas As Boolean
    Public separar_filas_lineas As Boolean

    ''' <summary>
    ''' Names of LIQUIDACIONES_RECIBOS columns, quoted by IdentificadorSQL and read into dtOutput as
    ''' CAMPO_ORDER_BY and CAMPO_GROUP_BY. The constructor leaves them Nothing, which the VB string
    ''' comparison &lt;&gt; "" treats as an empty string, so Nothing means no ordering or grouping.
    ''' </summary>
    Public CampoOrderBy As String
    Public CampoGroupBy As String

    ''' <summary>
    ''' Row filter in DataTable.Select expression syntax, evaluated in memory against the merged
    ''' dtOutput columns, which are named by each column's CAMPO; it is never sent to SQL Server,
    ''' and an empty string keeps every row.
    ''' </summary>
    Public filtro As String

    ''' <summary>
    ''' When True, each sheet gets a TOTALES column that sums every column after the last
    ''' CAMPO_LEGAJO column.
    ''' </summary>
    Public totales_fila As Boolean
    ''' <summary>
    ''' One row per template column, in sheet order; the five value flags and five TOTALIZA_ flags
    ''' are only read for TIPO_CONCEPTO rows.
    ''' </summary>
    Public dtColumnas As DataTable

    Public Sub New()
        Me.titulo1 = ""
        Me.titulo2 = ""
        Me.titulo3 = ""

        Me.orientacion = 0
        Me.tamano_papel = 0
        Me.tipo_ajuste = 0
        ' With these defaults the sheet prints at 100% zoom, or, once fitting is chosen, one page
        ' wide and up to 9999 pages tall.
        Me.ajustar_porcentaje = 100
        Me.ajustar_ancho = 1
        Me.ajustar_largo = 9999

        Me.fuente = "Arial"
        Me.tamano_fuente = 10

        Me.sombrear_titulos_columna = False
        Me.sombrear_intercalado = False
        Me.sombrear_totales_columna = False

        ' Only vertical column lines are on by default; all shading and row lines start off.
        Me.separar_columnas_lineas = True
        Me.separar_filas_lineas = False

        Me.filtro = ""
        Me.totales_fila = False

        ' The schema must match what DecodificarXML fills and CodigoXML writes; column lookups
        ' elsewhere use lower-case names, which DataTable resolves case-insensitively.
        Me.dtColumnas = New DataTable
        Me.dtColumnas.Columns.Add("CAMPO", GetType(String))
        Me.dtColumnas.Columns.Add("LEYENDA", GetType(String))
        Me.dtColumnas.Columns.Add("TIPO", GetType(String))
        Me.dtColumnas.Columns.Add("TOTALIZA", GetType(Boolean))
        Me.dtColumnas.Columns.Add("MONTO", GetType(Boolean))
        Me.dtColumnas.Columns.Add("IMPORTE", GetType(Boolean))
        Me.dtColumnas.Columns.Add("PORCENTAJE", GetType(Boolean))
        Me.dtColumnas.Columns.Add("PRECIO", GetType(Boolean))
        Me.dtColumnas.Columns.Add("CANTIDAD", GetType(Boolean))
        Me.dtColumnas.Columns.Add("TOTALIZA_MONTO", GetType(Boolean))
        Me.dtColumnas.Columns.Add("TOTALIZA_IMPORTE", GetType(Boolean))
        Me.dtColumnas.Columns.Add("TOTALIZA_PORCENTAJE", GetType(Boolean))
        Me.dtColumnas.Columns.Add("TOTALIZA_PRECIO", GetType(Boolean))
        Me.dtColumnas.Columns.Add("TOTALIZA_CANTIDAD", GetType(Boolean))

        ' CAMPO is the primary key, so adding a second row with the same CAMPO throws
        ' ConstraintException; every template column needs a distinct CAMPO.
        Me.dtColumnas.PrimaryKey = New DataColumn() {Me.dtColumnas.Columns("CAMPO")}
    End Sub

#Region " GENERACION DEL ARCHIVO "

    ''' <summary>
    ''' Needs the template loaded first; writes the workbook to PathPlanilla through GrabarXLSX and
    ''' raises Progreso along the way.
    ''' </summary>
    Public Sub GenerarXLSX(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal PathPlanilla As String)

        Dim dtOutput As DataTable = New DataTable
        Dim dtDatosColumna As DataTable = New DataTable ' no debe haber dos columnas de iduales nombres aunque de distinto tipo de consulta

        dtDatosColumna = New DataTable
        ' dtDatosColumna gets one row per sheet column in the order the builders add them;
        ' GrabarXLSX writes sheet column i+1 from row i, so this order is the sheet's column
        ' order.
        dtDatosColumna.Columns.Add("CAMPO", GetType(String))
        dtDatosColumna.Columns.Add("LEYENDA", GetType(String))
        dtDatosColumna.Columns.Add("TIPO", GetType(String))
        dtDatosColumna.Columns.Add("TOTALIZA", GetType(Boolean))

        ' Every SELECT item ends in ", " and the last two characters are cut off afterwards; for
        ' example, with only CampoOrderBy set to SECTOR the list becomes "LEGAJO AS CLAVE,
        ' [SECTOR] AS CAMPO_ORDER_BY".
        Dim select_group_order As String = "LEGAJO AS CLAVE, "
        ' The group and order fields are read straight from LIQUIDACIONES_RECIBOS, so they must be
        ' columns of that table.
        If Me.CampoGroupBy <> "" Then select_group_order += Me.IdentificadorSQL(Me.CampoGroupBy) + " AS CAMPO_GROUP_BY, "
        If Me.CampoOrderBy <> "" Then select_group_order += Me.IdentificadorSQL(Me.CampoOrderBy) + " AS CAMPO_ORDER_BY, "
        select_group_order = Microsoft.VisualBasic.Left(select_group_order, select_group_order.Length - 2)

        Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            conexion.Open()
            ' This query yields the row set that every other column is merged into: one row per
            ' LEGAJO of this liquidation, plus the group and order values when set.
            Using adaptador As New SqlClient.SqlDataAdapter("SELECT " + select_group_order + " FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion, conexion)
                adaptador.Fill(dtOutput) ' aun sin los datos primera columna clave (legajo) y ultima columna group y/o order 
                ' Columns("clave") finds CLAVE because DataTable column lookup falls back to a
                ' case-insensitive match. The key lets Rows.Find locate each LEGAJO while merging;
                ' a LEGAJO repeated for the same period makes setting it throw.
                dtOutput.PrimaryKey = New DataColumn() {dtOutput.Columns("clave")}
            End Using
        End Using

        ' Columns are processed in dtColumnas order, so dtOutput and dtDatosColumna grow in step;
        ' TIPO_AUTOSUMA relies on this because it inspects the dtOutput columns added so far.
        For Each drowColumnas As DataRow In Me.dtColumnas.Rows
            Dim dtItem As DataTable = Nothing ' no debe haber dos columnas de iduales nombres aunque de distinto tipo de consulta
            ' An unrecognised TIPO leaves dtItem Nothing, so that entry adds nothing to dtOutput
            ' or dtDatosColumna and does not appear on the sheet.
            Select Case drowColumnas.Item("tipo").ToString
                Case "CAMPO_LEGAJO" : dtItem = Me.DataTableCampoLegajo(drowColumnas, anio, mes, liquidacion, dtDatosColumna)
                Case "MONTO_CONCEPTO" : dtItem = Me.DataTableMontoConcepto(drowColumnas, anio, mes, liquidacion, dtDatosColumna)
                Case "IMPORTE_CONCEPTO" : dtItem = Me.DataTableImporteConcepto(drowColumnas, anio, mes, liquidacion, dtDatosColumna)
                Case "PORCENTAJE_CONCEPTO" : dtItem = Me.DataTablePorcentajeConcepto(drowColumnas, anio, mes, liquidacion, dtDatosColumna)
                Case "PRECIO_CONCEPTO" : dtItem = Me.DataTablePrecioConcepto(drowColumnas, anio, mes, liquidacion, dtDatosColumna)
                Case "CANTIDAD_CONCEPTO" : dtItem = Me.DataTableCantidadConcepto(drowColumnas, anio, mes, liquidacion, dtDatosColumna)
                Case "TIPO_CONCEPTO" : dtItem = Me.DataTableTipoConcepto(drowColumnas, anio, mes, liquidacion, dtDatosColumna)
                Case "TOTAL_TIPO" : dtItem = Me.DataTableTotalTipo(drowColumnas, anio, mes, liquidacion, dtDatosColumna)
                Case "CAMPO_CALCULADO" : dtItem = Me.DataTableCampoCalculado(drowColumnas, anio, mes, liquidacion, dtDatosColumna)
                Case "TIPO_AUTOSUMA" : dtItem = Me.DataTableCampoAutosuma(drowColumnas, anio, mes, liquidacion, dtDatosColumna, dtOutput)
            End Select
            ' The single-concept builders return Nothing when their CAMPO was already added by an
            ' earlier column; their dtDatosColumna row still points at the existing dtOutput
            ' column.
            If Not IsNothing(dtItem) Then
                ' Column 0 of every builder result is CLAVE and is skipped. The other columns are
                ' added to dtOutput under their own names, so a name already present there,
                ' including CLAVE, makes Columns.Add throw DuplicateNameException.
                For c As Integer = 1 To dtItem.Columns.Count - 1
                    dtOutput.Columns.Add(New DataColumn(dtItem.Columns(c).ColumnName, dtItem.Columns(c).DataType))
                Next
                ' Builders read the same period, so each CLAVE is expected in dtOutput; a key not
                ' found leaves drowOutput Nothing and the assignment throws. dtOutput rows the
                ' builder did not return keep DBNull in the new columns.
                For Each drowItem As DataRow In dtItem.Rows
                    Dim drowOutput As DataRow = dtOutput.Rows.Find(drowItem("clave"))
                    For c As Integer = 1 To dtItem.Columns.Count - 1
                        drowOutput(dtItem.Columns(c).ColumnName) = drowItem(c)
                    Next
                Next
            End If
        Next

        ' All columns are merged before writing, so filtro and the sort can refer to any of them.
        Me.GrabarXLSX(anio, mes, liquidacion, dtOutput, dtDatosColumna, PathPlanilla)

    End Sub

#End Region

#Region " METODOS PROTEGIDOS "

    ''' <summary>
    ''' Writes one sheet, or one per group, from dtOutput using dtDatosColumna as the column list,
    ''' then saves to RutaArchivo.
    ''' </summary>
    Public Sub GrabarXLSX(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal dtOutput As DataTable, ByVal dtDatosColumna As DataTable, ByVal RutaArchivo As String)

        ' Starts a separate Excel instance; the outer Finally closes the workbook and quits Excel
        ' on every path, including the early Exit Sub after a bad filter.
        Dim xlXLSX As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = xlXLSX.Workbooks.Add()
        Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet

        ' renglon counts rows written on the current sheet below the header row, fila_titulos is
        ' that header row's number, and grupoActual holds the group value of the current sheet.
        Dim numWorkSheet As Integer = 0
        Dim renglon As Integer = 0
        Dim fila_titulos As Integer = 0
        Dim grupoActual As String = ""

        ' Set ByRef by the totals helpers and passed to GrabarXLSX_Formateo, so number formats and
        ' borders also cover the totals row and the TOTALES column.
        Dim totaliza_columnas As Boolean = False
        Dim totaliza_filas As Boolean = False

        Dim nRegistro As Integer = 0
        Dim Rows() As DataRow
        Dim totalRegistros As Integer

        ' The sort puts the group first so each group's rows are contiguous, which the
        ' sheet-switching loop needs; with both fields set it is "CAMPO_GROUP_BY, CAMPO_ORDER_BY",
        ' and with neither it is empty.
        Dim CampoGroupOrderBy As String = ""
        If Me.CampoGroupBy <> "" Then CampoGroupOrderBy = "CAMPO_GROUP_BY, "
        If Me.CampoOrderBy <> "" Then CampoGroupOrderBy += "CAMPO_ORDER_BY, "
        If CampoGroupOrderBy <> "" Then CampoGroupOrderBy = Left(CampoGroupOrderBy, CampoGroupOrderBy.Length - 2)

        Try

        ' A syntax error in filtro or an unknown column name raises here; the message is shown and
        ' the Sub exits, the outer Finally still closes Excel, and no file is saved.
        Try
            Rows = dtOutput.Select(Me.filtro, CampoGroupOrderBy)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        totalRegistros = Rows.Count()

        numWorkSheet = 1
        ' The new workbook's first sheet is reused; it takes the first row's group name so that
        ' this row does not trigger a sheet change in the loop.
        xlSheet = xlWorkBook.Worksheets.Item(1)
        If Rows.Count > 0 Then
            If Me.CampoGroupBy <> "" Then
                ' Excel rejects sheet names that are empty, longer than 31 characters or that
                ' contain characters such as : / \ ? * [ ], so a group value of that kind throws
                ' here.
                xlSheet.Name = Rows(0)("CAMPO_GROUP_BY").ToString
                grupoActual = Rows(0)("CAMPO_GROUP_BY").ToString
            Else
                grupoActual = ""
            End If
        End If
        ' Called even when there are no rows, so an empty result still yields a sheet with titles
        ' and column legends.
        GrabaXLSX_Titulos(anio, mes, liquidacion, xlSheet, dtDatosColumna, fila_titulos)

        If totalRegistros > 0 Then
            For Each drowFila As DataRow In Rows
                nRegistro = nRegistro + 1
                If Me.CampoGroupBy <> "" Then
                    ' A new group value closes the current sheet: its totals are added first, then
                    ' formatting runs with renglon already counting the totals row.
                    If drowFila.Item("CAMPO_GROUP_BY").ToString() <> grupoActual Then
                        GrabarXLSX_CalcularTotalesColumna(xlSheet, dtDatosColumna, fila_titulos, renglon, totaliza_columnas)
                        If Me.totales_fila Then GrabarXLSX_CalcularTotalesFila(xlSheet, dtDatosColumna, fila_titulos, renglon, totaliza_filas)
                        Me.GrabarXLSX_Formateo(xlSheet, dtOutput, dtDatosColumna, fila_titulos, renglon, totaliza_columnas, totaliza_filas)
                        numWorkSheet = numWorkSheet + 1
                        ' A new workbook may already hold several sheets, so a sheet is added only
                        ' when the next index does not exist, placed after the previous one to
                        ' keep sheets in group order.
                        If numWorkSheet > xlWorkBook.Worksheets.Count Then xlWorkBook.Worksheets.Add(, xlWorkBook.Worksheets.Item(numWorkSheet - 1)) ' introduce una hoja nueva despues de la hoja activa
                        xlSheet = xlWorkBook.Worksheets.Item(numWorkSheet)
                        xlSheet.Name = drowFila.Item("CAMPO_GROUP_BY").ToString()
                        ' Titles are rewritten on each new sheet and give the same fila_titulos
                        ' each time, since the titles do not change between sheets.
                        GrabaXLSX_Titulos(anio, mes, liquidacion, xlSheet, dtDatosColumna, fila_titulos)
                        grupoActual = drowFila.Item("CAMPO_GROUP_BY").ToString()
                        ' renglon restarts so the new sheet's first data row lands directly below
                        ' its header.
                        renglon = 0
                    End If
                End If
                renglon = renglon + 1
                ' Sheet column i+1 reads the dtOutput column named by the CAMPO of dtDatosColumna
                ' row i, so every CAMPO listed there must exist in dtOutput.
                For i As Integer = 0 To dtDatosColumna.Rows.Count - 1
                    xlSheet.Cells(fila_titulos + renglon, i + 1) = drowFila.Item(dtDatosColumna.Rows(i).Item("campo").ToString())
                Next
                ' Odd renglon values are shaded, so the first data row of every sheet is shaded,
                ' the second is not, and so on, with the count restarting per sheet.
                If Me.sombrear_intercalado AndAlso renglon Mod 2 <> 0 Then
                    ' The range stops at the last data column; the TOTALES column is added later
                    ' and is not striped.
                    With xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, dtDatosColumna.Rows.Count)).Interior
                        .Pattern = Microsoft.Office.Interop.Excel.Constants.xlBoth
                        .PatternColorIndex = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
                        .ThemeColor = Microsoft.Office.Interop.Excel.XlThemeColor.xlThemeColorDark1
                        .TintAndShade = -0.0499893185216834
                        .PatternTintAndShade = 0
                    End With
                End If
                ' nRegistro counts rows across all sheets, so it runs from 1 up to
                ' totalRegistros.
                RaiseEvent Progreso(nRegistro, totalRegistros)
            Next
            ' Totals for the last or only sheet; the calls inside the loop handle each earlier
            ' sheet when its group ends.
            GrabarXLSX_CalcularTotalesColumna(xlSheet, dtDatosColumna, fila_titulos, renglon, totaliza_columnas)
            If Me.totales_fila Then GrabarXLSX_CalcularTotalesFila(xlSheet, dtDatosColumna, fila_titulos, renglon, totaliza_filas)
        End If

        ' Formatting also runs with no rows, when renglon is 0 and only the header row is
        ' formatted.
        Me.GrabarXLSX_Formateo(xlSheet, dtOutput, dtDatosColumna, fila_titulos, renglon, totaliza_columnas, totaliza_filas)

        Try
            ' A failure to save is only reported; the Finally then closes the workbook without
            ' saving.
            xlWorkBook.SaveAs(RutaArchivo)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Finally
            ' Close(False) discards any change since SaveAs without prompting, and Quit ends the
            ' Excel instance started above.
            xlWorkBook.Close(False)
            xlXLSX.Quit()
            xlXLSX = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Writes an R1C1 SUM formula below the data for each column flagged TOTALIZA: with renglon 5
    ''' and fila_titulos 9 the data fills rows 10 to 14, and row 15 gets =SUM(R[-5]C:R[-1]C), adding
    ''' rows 10 to 14.
    ''' </summary>
    Private Sub GrabarXLSX_CalcularTotalesColumna(ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal dtDatosColumna As DataTable, ByVal fila_titulos As Integer, ByRef renglon As Integer, ByRef totaliza_columnas As Boolean)
        ' Reset first so the flag reflects only this sheet's columns.
        totaliza_columnas = False
        For i As Integer = 0 To dtDatosColumna.Rows.Count - 1
            ' TOTALIZA must be non-null in every dtDatosColumna row, or CBool throws.
            If CBool(dtDatosColumna.Rows(i).Item("totaliza")) Then
                totaliza_columnas = True
                xlSheet.Range(xlSheet.Cells(fila_titulos + renglon + 1, i + 1), xlSheet.Cells(fila_titulos + renglon + 1, i + 1)).FormulaR1C1 = "=SUM(R[-" + CType(renglon, String) + "]C:R[-1]C)"
            End If
        Next
        ' renglon grows by one only when some column was totalled, so later formatting and the row
        ' totals also cover the new totals row.
        If totaliza_columnas Then renglon = renglon + 1
    End Sub

    ''' <summary>
    ''' Adds a TOTALES column right after the last sheet column; each of its cells sums, across its
    ''' own row, the columns after the last CAMPO_LEGAJO column.
    ''' </summary>
    Private Sub GrabarXLSX_CalcularTotalesFila(ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal dtDatosColumna As DataTable, ByVal fila_titulos As Integer, ByRef renglon As Integer, ByRef totaliza_filas As Boolean)
        totaliza_filas = False
        ' Scans from the right for the last CAMPO_LEGAJO column; i ends at its index, or at -1
        ' when there is none, in which case every column is summed.
        Dim i As Integer = dtDatosColumna.Rows.Count - 1
        While i >= 0
            If dtDatosColumna.Rows(i).Item("tipo").ToString = "CAMPO_LEGAJO" Then Exit While
            i = i - 1
        End While
        ' When the last column is itself CAMPO_LEGAJO there is nothing to add, so no TOTALES
        ' column is written and totaliza_filas stays False.
        If i < dtDatosColumna.Rows.Count - 1 Then
            totaliza_filas = True
            xlSheet.Cells(fila_titulos, dtDatosColumna.Rows.Count + 1) = "TOTALES"
            ' c counts the columns right of that CAMPO_LEGAJO column: with 6 sheet columns and the
            ' last CAMPO_LEGAJO at index 1, c is 4 and column 7 gets =SUM(RC[-4]:RC[-1]), adding
            ' columns 3 to 6.
            Dim c As Integer = dtDatosColumna.Rows.Count - (i + 1)
            ' The range ends at fila_titulos + renglon, which already includes the column totals
            ' row when one exists, so that row also gets a row total.
            xlSheet.Range(xlSheet.Cells(fila_titulos + 1, dtDatosColumna.Rows.Count + 1), xlSheet.Cells(fila_titulos + renglon, dtDatosColumna.Rows.Count + 1)).FormulaR1C1 = "=SUM(RC[-" + CType(c, String) + "]:RC[-1])"
        End If
    End Sub

    ''' <summary>
    ''' Writes the fixed header block and the column legends, and returns in fila_titulos the row
    ''' that holds the legends; data starts one row below it.
    ''' </summary>
    Private Sub GrabaXLSX_Titulos(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal dtDatosColumna As DataTable, ByRef fila_titulos As Integer)

        'seccion de titulos maquetacion de titulo y legajo no agregar al group y order by de la consulta sql
        xlSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
        xlSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
        ' The leading apostrophe makes Excel keep the value as text instead of converting it to a
        ' number.
        xlSheet.Cells(3, 1) = "'" + oORGANIZACION.SELECT_PARAMETROS_CUIT()

        ' Rows 1 to 3 hold the organisation lines and counting resumes from row 4. With all three
        ' titles they fill rows 5 to 7, the liquidation line is row 9 and the legends row 10; with
        ' none, the liquidation line is row 6 and the legends row 7.
        fila_titulos = 4
        If Me.titulo1 <> "" Then
            fila_titulos = fila_titulos + 1
            xlSheet.Cells(fila_titulos, 1) = Me.titulo1
            xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        End If
        If Me.titulo2 <> "" Then
            fila_titulos = fila_titulos + 1
            xlSheet.Cells(fila_titulos, 1) = Me.titulo2
            xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        End If
        If Me.titulo3 <> "" Then
            fila_titulos = fila_titulos + 1
            xlSheet.Cells(fila_titulos, 1) = Me.titulo3
            xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        End If
        ' The double step leaves one empty row between the titles and the liquidation line.
        fila_titulos = fila_titulos + 1
        fila_titulos = fila_titulos + 1
        ' The year is padded to four digits and the month and liquidation number to two, followed
        ' by the liquidation's description.
        xlSheet.Cells(fila_titulos, 1) = "LIQUIDACION: " + Format(anio, "0000") + "/" + Format(mes, "00") + " - " + Format(liquidacion, "00") + " - " + oLIQUIDACIONES.SELECT_DESCRIPCION(anio, mes, liquidacion)

        'seccion de datos maquetacion de datos 
        fila_titulos = fila_titulos + 1
        ' Legends follow dtDatosColumna order, the same order GrabarXLSX uses for the data
        ' columns.
        For i As Integer = 0 To dtDatosColumna.Rows.Count - 1
            xlSheet.Cells(fila_titulos, i + 1) = dtDatosColumna.Rows(i).Item("leyenda").ToString()
        Next

    End Sub

    ''' <summary>
    ''' Formats one finished sheet over the block from the header row to fila_titulos + renglon and
    ''' from column 1 to col_total: number formats, alignment, widths, shading, borders, print setup
    ''' and the TOTAL label.
    ''' </summary>
    Private Sub GrabarXLSX_Formateo(ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal dtOutput As DataTable, ByVal dtDatosColumna As DataTable, ByVal fila_titulos As Integer, ByVal renglon As Integer, ByVal totaliza_columnas As Boolean, ByVal totaliza_filas As Boolean)

        Dim col_total As Integer = 0
        ' col_total is the last used column, one past the data columns when a TOTALES column
        ' exists.
        If totaliza_filas Then col_total = dtDatosColumna.Rows.Count + 1 Else col_total = dtDatosColumna.Rows.Count

        'formateo de columnas segun tipo 
        For j As Integer = 0 To dtDatosColumna.Rows.Count - 1
            ' The type comes from the dtOutput column. Decimal, Double and Single get two decimals
            ' with grouping on data and totals rows, plus right alignment and wrapping from the
            ' header down; Int32 is only right-aligned. Int16, Int64 and String columns, including
            ' TIPO_AUTOSUMA, get neither.
            If dtOutput.Columns(dtDatosColumna.Rows(j)("campo").ToString()).DataType = GetType(Decimal) Or dtOutput.Columns(dtDatosColumna.Rows(j)("campo").ToString()).DataType = GetType(Double) Or dtOutput.Columns(dtDatosColumna.Rows(j)("campo").ToString()).DataType = GetType(Single) Then
                ' The number format starts one row below the header, so the legends stay as text.
                xlSheet.Range(xlSheet.Cells(fila_titulos + 1, j + 1), xlSheet.Cells(fila_titulos + renglon, j + 1)).NumberFormat = "#,###,##0.00"
                With xlSheet.Range(xlSheet.Cells(fila_titulos, j + 1), xlSheet.Cells(fila_titulos + renglon, j + 1))
                    .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    .WrapText = True
                End With
            ElseIf dtOutput.Columns(dtDatosColumna.Rows(j)("campo").ToString()).DataType = GetType(Integer) Then
                xlSheet.Range(xlSheet.Cells(fila_titulos, j + 1), xlSheet.Cells(fila_titulos + renglon, j + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
            End If
        Next
        ' The TOTALES column has no dtOutput type to test, so it gets the decimal format and right
        ' alignment explicitly.
        If totaliza_filas Then
            xlSheet.Range(xlSheet.Cells(fila_titulos + 1, col_total), xlSheet.Cells(fila_titulos + renglon, col_total)).NumberFormat = "#,###,##0.00"
            xlSheet.Range(xlSheet.Cells(fila_titulos, col_total), xlSheet.Cells(fila_titulos + renglon, col_total)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
        End If

        'ajustar columnas al ancho de columnas
        xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, col_total)).Columns.AutoFit()

        ' Header shading uses the same fill settings as the striped data rows and spans the
        ' TOTALES column when present.
        If Me.sombrear_titulos_columna Then
            'sombrear columnas titulos
            With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, col_total)).Interior
                .Pattern = Microsoft.Office.Interop.Excel.Constants.xlBoth
                .PatternColorIndex = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
                .ThemeColor = Microsoft.Office.Interop.Excel.XlThemeColor.xlThemeColorDark1
                .TintAndShade = -0.0499893185216834
                .PatternTintAndShade = 0
            End With
        End If

        ' The last row is shaded whether or not it holds totals; without column totals it is
        ' simply the last data row.
        If Me.sombrear_totales_columna Then
            With xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, col_total)).Interior
                .Pattern = Microsoft.Office.Interop.Excel.Constants.xlBoth
                .PatternColorIndex = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
                .ThemeColor = Microsoft.Office.Interop.Excel.XlThemeColor.xlThemeColorDark1
                .TintAndShade = -0.0499893185216834
                .PatternTintAndShade = 0
            End With
        End If

        ' Inside verticals plus the left and right edges give a line between and around every
        ' column of the block.
        If Me.separar_columnas_lineas Then
            With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, col_total)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
            With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, col_total)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
            With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, col_total)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
        End If

        ' TIPO_AUTOSUMA columns are always shaded from the header to the last row, whatever the
        ' shading flags say.
        For j As Integer = 0 To dtDatosColumna.Rows.Count - 1
            If dtDatosColumna.Rows(j)("tipo").ToString = "TIPO_AUTOSUMA" Then
                With xlSheet.Range(xlSheet.Cells(fila_titulos, j + 1), xlSheet.Cells(fila_titulos + renglon, j + 1)).Interior
                    .Pattern = Microsoft.Office.Interop.Excel.Constants.xlBoth
                    .PatternColorIndex = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
                    .ThemeColor = Microsoft.Office.Interop.Excel.XlThemeColor.xlThemeColorDark1
                    .TintAndShade = -0.0499893185216834
                    .PatternTintAndShade = 0
                End With
            End If
        Next

        ' Row hairlines are drawn between all rows of the block, header and totals row included.
        If Me.separar_filas_lineas Then
            With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, col_total)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlHairline
            End With
        End If

        ' The header row is top-aligned, so wrapped and unwrapped legends line up, and gets lines
        ' above and below.
        With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, col_total))
            .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
        End With

        ' With column totals the totals row gets lines above and below; otherwise only the last
        ' data row gets a bottom line.
        If totaliza_columnas Then
            With xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, col_total)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
            With xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, col_total)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
        Else
            With xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, col_total)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
        End If

        'imprimir
        With xlSheet.PageSetup
            ' Rows 1 through the legend row repeat at the top of every printed page.
            .PrintTitleRows = "$1:$" + CType(fila_titulos, String)
            If Me.orientacion = 0 Then .Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlPortrait Else .Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlLandscape
            ' Values other than 0, 1 and 2 leave the paper size untouched.
            Select Case Me.tamano_papel
                Case 0
                    ' Any error while setting legal paper is swallowed, leaving the sheet's
                    ' existing size.
                    Try
                        .PaperSize = Microsoft.Office.Interop.Excel.XlPaperSize.xlPaperLegal
                    Catch ex As Exception
                    End Try
                Case 1 : .PaperSize = Microsoft.Office.Interop.Excel.XlPaperSize.xlPaperA4
                Case 2 : .PaperSize = Microsoft.Office.Interop.Excel.XlPaperSize.xlPaperExecutive
            End Select
            ' In a single-line If every colon-separated statement after Else belongs to the Else
            ' branch, so all three fit settings apply only when tipo_ajuste is not 0; FitToPages
            ' takes effect only once Zoom is False.
            If Me.tipo_ajuste = 0 Then .Zoom = Me.ajustar_porcentaje Else .Zoom = False : .FitToPagesWide = Me.ajustar_ancho : .FitToPagesTall = Me.ajustar_largo
        End With

        ' The label goes in column 1 of the totals row only when column 1 is not itself totalled,
        ' so it never overwrites a SUM formula; Rows(0) exists because totaliza_columnas is True
        ' only when columns are listed.
        If totaliza_columnas Then
            If Not CBool(dtDatosColumna.Rows(0).Item("totaliza")) Then
                xlSheet.Cells(fila_titulos + renglon, 1) = "TOTAL"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns CLAVE plus one column read by name from a per-receipt subquery. CAMPO can be any
    ''' LIQUIDACIONES_RECIBOS column or one of the derived PAGOS_BANCO, PAGOS_VENTANILLA, SALDO,
    ''' NACIMIENTO, NACIONALIDAD or EDAD.
    ''' </summary>
    Private Function DataTableCampoLegajo(ByVal drowCampo As DataRow, ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal dtDatosColumna As DataTable) As DataTable

        Dim dtCampo As DataTable = New DataTable
        Dim consulta As String = ""

        ' PAGOS_BANCO and PAGOS_VENTANILLA sum IMPORTE from LIQUIDACIONES_CR_MACRO2 and
        ' LIQUIDACIONES_PAGOS2 for the same LEGAJO and period, 0 when none; SALDO is NETO minus
        ' both. EDAD is the year difference to LIQUIDACIONES.HASTA, less one when HASTA's
        ' zero-padded month-day string sorts before the birth one: "0331" against "0815" subtracts
        ' one. A null NACIMIENTO gives -1. The inner joins drop receipts lacking a LIQUIDACIONES
        ' or LEGAJOS row, leaving their dtOutput cells DBNull.
        Dim subconsulta As String = "SELECT LIQUIDACIONES_RECIBOS.*, ISNULL((SELECT SUM(IMPORTE) FROM LIQUIDACIONES_CR_MACRO2 WHERE LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION), 0) AS PAGOS_BANCO, ISNULL((SELECT SUM(IMPORTE) FROM LIQUIDACIONES_PAGOS2 WHERE LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION), 0) AS PAGOS_VENTANILLA, LIQUIDACIONES_RECIBOS.NETO - (ISNULL((SELECT SUM(IMPORTE) FROM LIQUIDACIONES_CR_MACRO2 WHERE LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION), 0) + ISNULL((SELECT SUM(IMPORTE) FROM LIQUIDACIONES_PAGOS2 WHERE LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION), 0)) AS SALDO, LEGAJOS.NACIMIENTO, LEGAJOS.NACIONALIDAD, CASE WHEN NOT LEGAJOS.NACIMIENTO IS NULL THEN (CASE WHEN RIGHT('00' + LTRIM(STR(MONTH(LIQUIDACIONES.HASTA))),2) + RIGHT('00' + LTRIM(STR(DAY(LIQUIDACIONES.HASTA))),2) >= RIGHT('00' + LTRIM(STR(MONTH(LEGAJOS.NACIMIENTO))),2) + RIGHT('00' + LTRIM(STR(DAY(LEGAJOS.NACIMIENTO))),2) THEN DATEDIFF(YEAR,LEGAJOS.NACIMIENTO, LIQUIDACIONES.HASTA) ELSE DATEDIFF(YEAR,LEGAJOS.NACIMIENTO, LIQUIDACIONES.HASTA) -1 END) ELSE -1 END AS EDAD FROM LIQUIDACIONES_RECIBOS INNER JOIN LIQUIDACIONES ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS.ANIO = " & anio & " AND LIQUIDACIONES_RECIBOS.MES = " & mes & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & liquidacion

        ' Only the requested column is selected, quoted by IdentificadorSQL; a CAMPO that is not a
        ' subquery column makes Fill throw a SqlException.
        consulta = "SELECT LEGAJO AS CLAVE, " + Me.IdentificadorSQL(drowCampo.Item("campo").ToString) + " FROM (" + subconsulta + ") AS SUB_CONSULTA WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion

        Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            conexion.Open()
            Using adaptador As New SqlClient.SqlDataAdapter(consulta, conexion)
                adaptador.Fill(dtCampo)
                ' The key is set for consistency with the other builders; GenerarXLSX merges by
                ' reading each row's CLAVE.
                dtCampo.PrimaryKey = New DataColumn() {dtCampo.Columns("clave")}
            End Using
        End Using

        '-------------------------------------------- DT DATOS COLUMNAS ---------------

        Dim drowDatoColumna As DataRow = dtDatosColumna.NewRow
        ' The sheet column keeps the template entry's CAMPO, LEYENDA, TIPO and TOTALIZA; every
        ' builder appends this same four-field row.
        drowDatoColumna.Item("campo") = drowCampo.Item("campo")
        drowDatoColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatoColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatoColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatoColumna)

        Return dtCampo

    End Function

    ''' <summary>
    ''' Returns, for every LEGAJO of the liquidation, the sum of MONTO over its concepts of one
    ''' type, in a column named after CAMPO; remunerative concepts of 1000 and 500 give
    ''' TOTAL_REMUNERATIVO 1500.
    ''' </summary>
    Private Function DataTableTotalTipo(ByVal drowCampo As DataRow, ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal dtDatosColumna As DataTable) As DataTable

        Dim dtCampoOutput As DataTable = New DataTable
        Dim dtCampoInput As DataTable = New DataTable
        Dim consultaCampoInput As String = ""
        Dim campos As String = ""

        ' The type code comes from oCONCEPTOS and is written into the SQL as a Byte in decimal
        ' digits. TOTAL_DESCUENTO negates MONTO, so it comes out as a negative sum. Any other
        ' CAMPO leaves campos empty, and the query built below is then invalid SQL.
        Select Case drowCampo.Item("campo").ToString
            Case "TOTAL_REMUNERATIVO"
                campos += "SUM(CASE WHEN TIPO = " + CType(oCONCEPTOS.TIPO_REMUNERATIVO, Byte).ToString + " THEN MONTO ELSE 0 END) AS TOTAL_REMUNERATIVO"
            Case "TOTAL_DESCUENTO"
                campos += "SUM(CASE WHEN TIPO = " + CType(oCONCEPTOS.TIPO_DESCUENTO, Byte).ToString + " THEN -MONTO ELSE 0 END) AS TOTAL_DESCUENTO"
            Case "TOTAL_SAC"
                campos += "SUM(CASE WHEN TIPO = " + CType(oCONCEPTOS.TIPO_SAC, Byte).ToString + " THEN MONTO ELSE 0 END) AS TOTAL_SAC"
            Case "TOTAL_NO_REMUNERATIVO"
                campos += "SUM(CASE WHEN TIPO = " + CType(oCONCEPTOS.TIPO_NO_REMUNERATIVO, Byte).ToString + " THEN MONTO ELSE 0 END) AS TOTAL_NO_REMUNERATIVO"
            Case "TOTAL_REDONDEO"
                campos += "SUM(CASE WHEN TIPO = " + CType(oCONCEPTOS.TIPO_REDONDEO, Byte).ToString + " THEN MONTO ELSE 0 END) AS TOTAL_REDONDEO"
            Case "TOTAL_ASIGNACION_FAMILIAR"
                campos += "SUM(CASE WHEN TIPO = " + CType(oCONCEPTOS.TIPO_ASIGNACION_FAMILIAR, Byte).ToString + " THEN MONTO ELSE 0 END) AS TOTAL_ASIGNACION_FAMILIAR"
            Case "TOTAL_RETENCION"
                campos += "SUM(CASE WHEN TIPO = " + CType(oCONCEPTOS.TIPO_RETENCION, Byte).ToString + " THEN MONTO ELSE 0 END) AS TOTAL_RETENCION"
            Case "TOTAL_CONTRIBUCION"
                campos += "SUM(CASE WHEN TIPO = " + CType(oCONCEPTOS.TIPO_CONTRIBUCION, Byte).ToString + " THEN MONTO ELSE 0 END) AS TOTAL_CONTRIBUCION"
            Case "TOTAL_PROVISION_SAC"
                campos += "SUM(CASE WHEN TIPO = " + CType(oCONCEPTOS.TIPO_PROVISION_SAC, Byte).ToString + " THEN MONTO ELSE 0 END) AS TOTAL_PROVISION_SAC"
        End Select

        ' The sheet column is recorded before querying, so a query error leaves a dtDatosColumna
        ' row with no dtOutput column behind it.
        Dim drowDatoColumna As DataRow = dtDatosColumna.NewRow
        drowDatoColumna.Item("campo") = drowCampo.Item("campo")
        drowDatoColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatoColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatoColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatoColumna)

        ' Grouping by LEGAJO yields one row per employee with concepts in this period, which the
        ' primary key set on the result requires.
        consultaCampoInput = "SELECT LIQUIDACIONES_RECIBOS.LEGAJO AS CLAVE, " + campos + " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & mes & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & liquidacion & " GROUP BY LIQUIDACIONES_RECIBOS.LEGAJO"
        Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            conexion.Open()
            ' The output starts from every LEGAJO of the period, so employees without concepts of
            ' this type still get a row.
            Using adaptador As New SqlClient.SqlDataAdapter("SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion, conexion)
                adaptador.Fill(dtCampoOutput)
                dtCampoOutput.PrimaryKey = New DataColumn() {dtCampoOutput.Columns("clave")}
            End Using
            Using adaptador As New SqlClient.SqlDataAdapter(consultaCampoInput, conexion)
                adaptador.Fill(dtCampoInput)
                dtCampoInput.PrimaryKey = New DataColumn() {dtCampoInput.Columns("clave")}
            End Using
        End Using

        ' Copies the aggregated column's name and type, then fills it by key lookup; a LEGAJO with
        ' no aggregated row gets 0 instead of DBNull.
        dtCampoOutput.Columns.Add(New DataColumn(dtCampoInput.Columns(1).ColumnName, dtCampoInput.Columns(1).DataType))
        For Each drowOutput As DataRow In dtCampoOutput.Rows  'OJO EN QUE NO TODAS LAS TABLAS TIENEN 5 COLUMNAS, 4 CLAVES Y LA 5 PARA EL VALOR EXCLUSIVAMENTE POR EL REPETIDOR
            Dim drowInput As DataRow = dtCampoInput.Rows.Find(drowOutput.Item("clave"))
            If Not IsNothing(drowInput) Then
                drowOutput.Item(1) = drowInput.Item(1)
            Else
                drowOutput.Item(1) = 0
            End If
        Next

        Return dtCampoOutput

    End Function

    ''' <summary>
    ''' Returns one computed value per LEGAJO: NETO or COMPROMISO built from per-type concept
    ''' totals, or the payment figures PAGOS_BANCO, PAGOS_VENTANILLA and SALDO.
    ''' </summary>
    Private Function DataTableCampoCalculado(ByVal drowCampo As DataRow, ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal dtDatosColumna As DataTable) As DataTable

        Dim dtCampoOutput As DataTable = New DataTable
        Dim dtCampoInput As DataTable = New DataTable

        Dim campos As String = ""
        Dim consultaCampoInput As String

        'consulta que calcula
        Dim consulta_total_remunerativo As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_REMUNERATIVO, Byte).ToString + " AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion
        Dim consulta_total_descuento As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_DESCUENTO, Byte).ToString + " AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion
        Dim consulta_total_sac As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_SAC, Byte).ToString + " AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion
        Dim consulta_total_no_remunerativo As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_NO_REMUNERATIVO, Byte).ToString + " AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion
        Dim consulta_total_redondeo As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_REDONDEO, Byte).ToString + " AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion
        Dim consulta_total_asignacion_familiar As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_ASIGNACION_FAMILIAR, Byte).ToString + " AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion
        Dim consulta_total_retencion As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_RETENCION, Byte).ToString + " AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion
        Dim consulta_total_contribucion As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_CONTRIBUCION, Byte).ToString + " AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion
        Dim consulta_total_provision_sac As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_PROVISION_SAC, Byte).ToString + " AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion

        ' Payments and balance match the amounts of the subquery in DataTableCampoLegajo: the two
        ' payment sums, and NETO minus both.
        Dim consulta_pagos_banco As String = "ISNULL((SELECT SUM(IMPORTE) FROM LIQUIDACIONES_CR_MACRO2 WHERE LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & "), 0)"
        Dim consulta_pagos_ventanilla As String = "ISNULL((SELECT SUM(IMPORTE) FROM LIQUIDACIONES_PAGOS2 WHERE LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & "), 0)"
        Dim consulta_saldo As String = "LIQUIDACIONES_RECIBOS.NETO - (ISNULL((SELECT SUM(IMPORTE) FROM LIQUIDACIONES_PAGOS2 WHERE LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & "), 0) + ISNULL((SELECT SUM(IMPORTE) FROM LIQUIDACIONES_CR_MACRO2 WHERE LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & "), 0))"

        'subconsulta que resume
        Dim subconsulta As String = "SELECT LIQUIDACIONES_RECIBOS.LEGAJO, ISNULL((" + consulta_total_remunerativo + "), 0) AS TOTAL_REMUNERATIVO, ISNULL((" + consulta_total_descuento + "), 0) AS TOTAL_DESCUENTO, ISNULL((" + consulta_total_sac + "), 0) AS TOTAL_SAC, ISNULL((" + consulta_total_no_remunerativo + "), 0) AS TOTAL_NO_REMUNERATIVO, ISNULL((" + consulta_total_redondeo + "), 0) AS TOTAL_REDONDEO, ISNULL((" + consulta_total_asignacion_familiar + "), 0) AS TOTAL_ASIGNACION_FAMILIAR, ISNULL((" + consulta_total_retencion + "), 0) AS TOTAL_RETENCION, ISNULL((" + consulta_total_contribucion + "), 0) AS TOTAL_CONTRIBUCION, ISNULL((" + consulta_total_provision_sac + "), 0) AS TOTAL_PROVISION_SAC, ISNULL((" + consulta_pagos_banco + "), 0) AS PAGOS_BANCO, ISNULL((" + consulta_pagos_ventanilla + "), 0) AS PAGOS_VENTANILLA, ISNULL((" + consulta_saldo + "), 0) AS SALDO FROM LIQUIDACIONES_RECIBOS WHERE LIQUIDACIONES_RECIBOS.ANIO = " & anio & " AND LIQUIDACIONES_RECIBOS.MES = " & mes & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & liquidacion


        ' NETO = REMUNERATIVO - DESCUENTO + SAC + NO_REMUNERATIVO + REDONDEO + ASIGNACION_FAMILIAR
        ' - RETENCION, so 1000, 200, 0, 100, 0, 50 and 30 give 920. COMPROMISO drops the RETENCION
        ' term and adds CONTRIBUCION and PROVISION_SAC. DESCUENTO here is the raw MONTO sum,
        ' subtracted. An unlisted CAMPO leaves campos empty and the query fails.
        Select Case drowCampo.Item("campo").ToString
            Case "NETO"
                campos += "TOTAL_REMUNERATIVO - TOTAL_DESCUENTO + TOTAL_SAC + TOTAL_NO_REMUNERATIVO + TOTAL_REDONDEO + TOTAL_ASIGNACION_FAMILIAR - TOTAL_RETENCION AS NETO"
            Case "COMPROMISO"
                campos += "TOTAL_REMUNERATIVO - TOTAL_DESCUENTO + TOTAL_SAC + TOTAL_NO_REMUNERATIVO + TOTAL_REDONDEO + TOTAL_ASIGNACION_FAMILIAR + TOTAL_CONTRIBUCION + TOTAL_PROVISION_SAC AS COMPROMISO"
            Case "PAGOS_BANCO"
                campos += "PAGOS_BANCO"
            Case "PAGOS_VENTANILLA"
                campos += "PAGOS_VENTANILLA"
            Case "SALDO"
                campos += "SALDO"
        End Select

        ' Recorded before the queries run, as in DataTableTotalTipo.
        Dim drowDatoColumna As DataRow = dtDatosColumna.NewRow
        drowDatoColumna.Item("campo") = drowCampo.Item("campo")
        drowDatoColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatoColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatoColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatoColumna)

        'consulta que resume pero no totaliza con group by
        consultaCampoInput = "SELECT LEGAJO AS CLAVE, " + campos + " FROM (" + subconsulta + ") AS SUB_CONSULTA"

        Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            conexion.Open()
            ' As in the other builders, the output starts from every LEGAJO of the period and gets
            ' 0 wherever the computed query has no row.
            Using adaptador As New SqlClient.SqlDataAdapter("SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion, conexion)
                adaptador.Fill(dtCampoOutput)
                dtCampoOutput.PrimaryKey = New DataColumn() {dtCampoOutput.Columns("clave")}
            End Using
            Using adaptador As New SqlClient.SqlDataAdapter(consultaCampoInput, conexion)
                adaptador.Fill(dtCampoInput)
                dtCampoInput.PrimaryKey = New DataColumn() {dtCampoInput.Columns("clave")}
            End Using
        End Using

        dtCampoOutput.Columns.Add(New DataColumn(dtCampoInput.Columns(1).ColumnName, dtCampoInput.Columns(1).DataType))
        For Each drowOutput As DataRow In dtCampoOutput.Rows
            Dim drowInput As DataRow = dtCampoInput.Rows.Find(drowOutput.Item("clave"))
            If Not IsNothing(drowInput) Then
                drowOutput.Item(1) = drowInput.Item(1)
            Else
                drowOutput.Item(1) = 0
            End If
        Next

        Return dtCampoOutput

    End Function

    ''' <summary>
    ''' Adds a column whose every cell holds the text of an R1C1 SUM over the run of Double columns
    ''' at the right end of dtOutput, as dtOutput stands when this entry is reached.
    ''' </summary>
    Private Function DataTableCampoAutosuma(ByVal drowCampo As DataRow, ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal dtDatosColumna As DataTable, ByVal dtOutput As DataTable) As DataTable

        Dim dtCampo As DataTable = New DataTable
        Dim drowDatoColumna As DataRow

        ' Recorded first; this builder never returns Nothing, so the column always appears.
        drowDatoColumna = dtDatosColumna.NewRow
        drowDatoColumna.Item("campo") = drowCampo.Item("campo")
        drowDatoColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatoColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatoColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatoColumna)

        Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            conexion.Open()
            ' Only CLAVE is fetched; the value column is added in code.
            Using adaptador As New SqlClient.SqlDataAdapter("SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion, conexion)
                adaptador.Fill(dtCampo)
                dtCampo.PrimaryKey = New DataColumn() {dtCampo.Columns("clave")}
            End Using
        End Using

        '-------------------------------------------- DT DATOS COLUMNAS ---------------

        Dim columnas_hacia_olvidar As Integer
        ' Walks back from the last dtOutput column and stops at the first one that is not Double,
        ' so Decimal, Int32 and String columns all end the run. If every column down to index 1 is
        ' Double, the loop completes and leaves the index at 0.
        For columnas_hacia_olvidar = dtOutput.Columns.Count - 1 To 1 Step -1
            If dtOutput.Columns(columnas_hacia_olvidar).DataType.Name <> GetType(Double).Name Then Exit For
        Next

        If columnas_hacia_olvidar <= dtOutput.Columns.Count Then
            ' A String column keeps the formula text as written, and GrabarXLSX_Formateo gives it
            ' no number format, only shading.
            dtCampo.Columns.Add(New DataColumn(drowDatoColumna.Item("campo").ToString, GetType(String)))
            For Each drowOutput As DataRow In dtCampo.Rows
                ' The offset is the count of trailing Double columns: with CLAVE, a String column
                ' and two Double columns, the walk stops at index 1 and the offset is 4 - 1 - 1 =
                ' 2, giving =SUM(RC[-2]:RC[-1]). It counts dtOutput columns, so it matches the
                ' sheet while the columns just left of this one are those same columns.
                drowOutput(1) = "=SUM(RC[-" + CType((dtOutput.Columns.Count - columnas_hacia_olvidar - 1), String).Trim + "]:RC[-1])"
            Next
        End If

        Return dtCampo

    End Function

    ''' <summary>
    ''' Returns MONTO of one concept code per LEGAJO, the code being CAMPO after its first six
    ''' characters: "MONTO_150" reads code "150" into a column named MONTO_150, equal to CAMPO.
    ''' Returns Nothing when CAMPO is already in dtDatosColumna, so the existing dtOutput column is
    ''' reused.
    ''' </summary>
    Private Function DataTableMontoConcepto(ByVal drowCampo As DataRow, ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal dtDatosColumna As DataTable) As DataTable

        Dim dtCampo As DataTable = Nothing
        Dim subconsulta As String = ""
        Dim drowDatoColumna As DataRow

        ' CAMPO sits between single quotes in this Select expression, so it must not contain a
        ' single quote itself.
        If dtDatosColumna.Select("CAMPO = '" + drowCampo.Item("campo").ToString + "'").Count = 0 Then
            dtCampo = New DataTable
            Dim dtItem As DataTable = New DataTable
            ' The code goes in as the @codigo parameter; each LEGAJO may have at most one row with
            ' that code in the period, or setting the primary key on dtItem throws
            ' ConstraintException.
            subconsulta = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO AS CLAVE, MONTO AS " + Me.IdentificadorSQL("MONTO_" + Mid(drowCampo.Item("campo").ToString, 7)) + " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @codigo AND LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & mes & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & liquidacion

            Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                conexion.Open()

                Using adaptador As New SqlClient.SqlDataAdapter("SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion, conexion)
                    adaptador.Fill(dtCampo)
                    dtCampo.PrimaryKey = New DataColumn() {dtCampo.Columns("clave")}
                End Using

                Using adaptador As New SqlClient.SqlDataAdapter(subconsulta, conexion)
                    ' Mid is 1-based, so starting at 7 skips exactly "MONTO_".
                    adaptador.SelectCommand.Parameters.AddWithValue("@codigo", Mid(drowCampo.Item("campo").ToString, 7))
                    adaptador.Fill(dtItem)
                    dtItem.PrimaryKey = New DataColumn() {dtItem.Columns("clave")}
                End Using
            End Using

            ' The value column copies the alias name and SQL type; legajos without the concept get
            ' 0.
            dtCampo.Columns.Add(New DataColumn(dtItem.Columns(1).ColumnName, dtItem.Columns(1).DataType))
            For Each drowOutput As DataRow In dtCampo.Rows  'OJO EN QUE NO TODAS LAS TABLAS TIENEN 5 COLUMNAS, 4 CLAVES Y LA 5 PARA EL VALOR EXCLUSIVAMENTE POR EL REPETIDOR
                Dim drowInput As DataRow = dtItem.Rows.Find(drowOutput.Item("clave"))
                If Not IsNothing(drowInput) Then
                    drowOutput.Item(1) = drowInput.Item(1)
                Else
                    drowOutput.Item(1) = 0
                End If
            Next

        End If

        ' The sheet column is recorded even when the query was skipped, so a repeated CAMPO
        ' appears twice on the sheet, both reading the same dtOutput column.
        drowDatoColumna = dtDatosColumna.NewRow
        drowDatoColumna.Item("campo") = drowCampo.Item("campo")
        drowDatoColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatoColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatoColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatoColumna)

        Return dtCampo

    End Function

    ''' <summary>
    ''' Same pattern as DataTableMontoConcepto, for IMPORTE: CAMPO after its first eight characters
    ''' is the code, so "IMPORTE_150" reads code "150". IMPORTE is multiplied by -1 on rows whose
    ''' TIPO is 2 and kept as stored otherwise.
    ''' </summary>
    Private Function DataTableImporteConcepto(ByVal drowCampo As DataRow, ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal dtDatosColumna As DataTable) As DataTable

        Dim dtCampo As DataTable = Nothing
        Dim subConsulta As String = ""
        Dim drowDatoColumna As DataRow

        If dtDatosColumna.Select("CAMPO = '" + drowCampo.Item("campo").ToString + "'").Count = 0 Then
            dtCampo = New DataTable
            Dim dtTipo As DataTable = New DataTable
            'consulta que trae los campos del codigo
            subConsulta = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO AS CLAVE, IMPORTE * (CASE WHEN TIPO <> 2 THEN 1 ELSE -1 END) AS " + Me.IdentificadorSQL("IMPORTE_" + Mid(drowCampo.Item("campo").ToString, 9)) + " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @codigo AND LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & mes & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & liquidacion

            Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                conexion.Open()

                Using adaptador As New SqlClient.SqlDataAdapter("SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion, conexion)
                    adaptador.Fill(dtCampo)
                    dtCampo.PrimaryKey = New DataColumn() {dtCampo.Columns("clave")}
                End Using

                Using adaptador As New SqlClient.SqlDataAdapter(subConsulta, conexion)
                    ' Mid from 9 skips "IMPORTE_"; the same code is used both for the alias and
                    ' for the parameter.
                    adaptador.SelectCommand.Parameters.AddWithValue("@codigo", Mid(drowCampo.Item("campo").ToString, 9))
                    adaptador.Fill(dtTipo)
                    dtTipo.PrimaryKey = New DataColumn() {dtTipo.Columns("clave")}
                End Using
                dtCampo.Columns.Add(New DataColumn(dtTipo.Columns(1).ColumnName, dtTipo.Columns(1).DataType))
            End Using

            'LLENADO DE CAMPO
            For Each drowOutput As DataRow In dtCampo.Rows
                Dim drowInput As DataRow = dtTipo.Rows.Find(drowOutput.Item("clave"))
                ' A LEGAJO without this concept gets 0.
                If Not IsNothing(drowInput) Then drowOutput.Item(1) = drowInput.Item(1) Else drowOutput.Item(1) = 0
            Next
        End If

        ' Recorded whether or not the query ran, matching DataTableMontoConcepto.
        drowDatoColumna = dtDatosColumna.NewRow
        drowDatoColumna.Item("campo") = drowCampo.Item("campo")
        drowDatoColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatoColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatoColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatoColumna)

        Return dtCampo

    End Function

    ''' <summary>
    ''' PORCENTAJE of one concept code per LEGAJO, the code being CAMPO after its first eleven
    ''' characters ("PORCENTAJE_150" gives "150"); no sign change is applied.
    ''' </summary>
    Private Function DataTablePorcentajeConcepto(ByVal drowCampo As DataRow, ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal dtDatosColumna As DataTable) As DataTable

        Dim dtCampo As DataTable = Nothing 'cabecera consulta legajo
        Dim subConsulta As String = ""
        Dim drowDatoColumna As DataRow


        ' Skips the query when CAMPO was already produced, returning Nothing so GenerarXLSX adds
        ' no column.
        If dtDatosColumna.Select("CAMPO = '" + drowCampo.Item("campo").ToString + "'").Count = 0 Then
            'consulta que trae los campos del codigo
            dtCampo = New DataTable
            Dim dtPorcentaje As DataTable = New DataTable
            subConsulta = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO AS CLAVE, PORCENTAJE AS " + Me.IdentificadorSQL("PORCENTAJE_" + Mid(drowCampo.Item("campo").ToString, 12)) + " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @codigo AND LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & mes & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & liquidacion

            Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                conexion.Open()

                Using adaptador As New SqlClient.SqlDataAdapter("SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion, conexion)
                    adaptador.Fill(dtCampo)
                    dtCampo.PrimaryKey = New DataColumn() {dtCampo.Columns("clave")}
                End Using

                Using adaptador As New SqlClient.SqlDataAdapter(subConsulta, conexion)
                    ' Mid from 12 skips "PORCENTAJE_"; at most one row per LEGAJO and code is
                    ' allowed by the key below.
                    adaptador.SelectCommand.Parameters.AddWithValue("@codigo", Mid(drowCampo.Item("campo").ToString, 12))
                    adaptador.Fill(dtPorcentaje)
                    dtPorcentaje.PrimaryKey = New DataColumn() {dtPorcentaje.Columns("clave")}
                End Using
            End Using
            dtCampo.Columns.Add(New DataColumn(dtPorcentaje.Columns(1).ColumnName, dtPorcentaje.Columns(1).DataType))

            ' Missing legajos get 0 so every dtOutput row has a value for this column.
            For Each drowOutput As DataRow In dtCampo.Rows  'OJO EN QUE NO TODAS LAS TABLAS TIENEN 5 COLUMNAS, 4 CLAVES Y LA 5 PARA EL VALOR EXCLUSIVAMENTE POR EL REPETIDOR
                Dim drowInput As DataRow = dtPorcentaje.Rows.Find(drowOutput.Item("clave"))
                If Not IsNothing(drowInput) Then
                    drowOutput.Item(1) = drowInput.Item(1)
                Else
                    drowOutput.Item(1) = 0
                End If
            Next
        End If

        drowDatoColumna = dtDatosColumna.NewRow
        drowDatoColumna.Item("campo") = drowCampo.Item("campo")
        drowDatoColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatoColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatoColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatoColumna)
        Return dtCampo
    End Function

    ''' <summary>
    ''' PRECIO of one concept code per LEGAJO, the code being CAMPO after its first seven characters
    ''' ("PRECIO_150" gives "150"), copied without sign change.
    ''' </summary>
    Private Function DataTablePrecioConcepto(ByVal drowCampo As DataRow, ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal dtDatosColumna As DataTable) As DataTable

        Dim dtCampo As DataTable = Nothing 'cabecera consulta legajo
        Dim subConsulta As String = ""
        Dim drowDatoColumna As DataRow


        If dtDatosColumna.Select("CAMPO = '" + drowCampo.Item("campo").ToString + "'").Count = 0 Then
            'consulta que trae los campos del codigo
            dtCampo = New DataTable
            Dim dtPrecio As DataTable = New DataTable
            subConsulta = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO AS CLAVE, PRECIO AS " + Me.IdentificadorSQL("PRECIO_" + Mid(drowCampo.Item("campo").ToString, 8)) + " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @codigo AND LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & mes & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & liquidacion

            Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                conexion.Open()

                Using adaptador As New SqlClient.SqlDataAdapter("SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion, conexion)
                    adaptador.Fill(dtCampo)
                    dtCampo.PrimaryKey = New DataColumn() {dtCampo.Columns("clave")}
                End Using

                Using adaptador As New SqlClient.SqlDataAdapter(subConsulta, conexion)
                    ' Mid from 8 skips "PRECIO_".
                    adaptador.SelectCommand.Parameters.AddWithValue("@codigo", Mid(drowCampo.Item("campo").ToString, 8))
                    adaptador.Fill(dtPrecio)
                    dtPrecio.PrimaryKey = New DataColumn() {dtPrecio.Columns("clave")}
                End Using
            End Using
            dtCampo.Columns.Add(New DataColumn(dtPrecio.Columns(1).ColumnName, dtPrecio.Columns(1).DataType))

            ' Missing legajos get 0, as in the other single-concept builders.
            For Each drowOutput As DataRow In dtCampo.Rows  'OJO EN QUE NO TODAS LAS TABLAS TIENEN 5 COLUMNAS, 4 CLAVES Y LA 5 PARA EL VALOR EXCLUSIVAMENTE POR EL REPETIDOR
                Dim drowInput As DataRow = dtPrecio.Rows.Find(drowOutput.Item("clave"))
                If Not IsNothing(drowInput) Then
                    drowOutput.Item(1) = drowInput.Item(1)
                Else
                    drowOutput.Item(1) = 0
                End If
            Next
        End If

        drowDatoColumna = dtDatosColumna.NewRow
        drowDatoColumna.Item("campo") = drowCampo.Item("campo")
        drowDatoColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatoColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatoColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatoColumna)
        Return dtCampo
    End Function

    ''' <summary>
    ''' CANTIDAD of one concept code per LEGAJO, the code being CAMPO after its first nine
    ''' characters ("CANTIDAD_150" gives "150"), copied without sign change.
    ''' </summary>
    Private Function DataTableCantidadConcepto(ByVal drowCampo As DataRow, ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal dtDatosColumna As DataTable) As DataTable

        Dim dtCampo As DataTable = Nothing 'cabecera consulta legajo
        Dim subConsulta As String = ""
        Dim drowDatoColumna As DataRow


        If dtDatosColumna.Select("CAMPO = '" + drowCampo.Item("campo").ToString + "'").Count = 0 Then
            'consulta que trae los campos del codigo
            dtCampo = New DataTable
            Dim dtCantidad As DataTable = New DataTable
            subConsulta = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO AS CLAVE, CANTIDAD AS " + Me.IdentificadorSQL("CANTIDAD_" + Mid(drowCampo.Item("campo").ToString, 10)) + " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @codigo AND LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & mes & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & liquidacion

            Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                conexion.Open()

                Using adaptador As New SqlClient.SqlDataAdapter("SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion, conexion)
                    adaptador.Fill(dtCampo)
                    dtCampo.PrimaryKey = New DataColumn() {dtCampo.Columns("clave")}
                End Using

                Using adaptador As New SqlClient.SqlDataAdapter(subConsulta, conexion)
                    ' Mid from 10 skips "CANTIDAD_".
                    adaptador.SelectCommand.Parameters.AddWithValue("@codigo", Mid(drowCampo.Item("campo").ToString, 10))
                    adaptador.Fill(dtCantidad)
                    dtCantidad.PrimaryKey = New DataColumn() {dtCantidad.Columns("clave")}
                End Using
            End Using
            dtCampo.Columns.Add(New DataColumn(dtCantidad.Columns(1).ColumnName, dtCantidad.Columns(1).DataType))

            ' Missing legajos get 0, as in the other single-concept builders.
            For Each drowOutput As DataRow In dtCampo.Rows  'OJO EN QUE NO TODAS LAS TABLAS TIENEN 5 COLUMNAS, 4 CLAVES Y LA 5 PARA EL VALOR EXCLUSIVAMENTE POR EL REPETIDOR
                Dim drowInput As DataRow = dtCantidad.Rows.Find(drowOutput.Item("clave"))
                If Not IsNothing(drowInput) Then
                    drowOutput.Item(1) = drowInput.Item(1)
                Else
                    drowOutput.Item(1) = 0
                End If
            Next
        End If

        drowDatoColumna = dtDatosColumna.NewRow
        drowDatoColumna.Item("campo") = drowCampo.Item("campo")
        drowDatoColumna.Item("leyenda") = drowCampo.Item("leyenda")
        drowDatoColumna.Item("tipo") = drowCampo.Item("tipo")
        drowDatoColumna.Item("totaliza") = drowCampo.Item("totaliza")
        dtDatosColumna.Rows.Add(drowDatoColumna)
        Return dtCampo
    End Function

    ''' <summary>
    ''' Expands one template entry into a column per concept code of a type and per selected field,
    ''' named field_code such as MONTO_150 or CANTIDAD_150; it adds dtDatosColumna rows only for
    ''' those generated columns, never for the entry itself.
    ''' </summary>
    Private Function DataTableTipoConcepto(ByVal drowCampo As DataRow, ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal dtDatosColumna As DataTable) As DataTable

        ' The output starts with every LEGAJO of the period; each code adds columns to it.
        Dim dtCampo As DataTable = New DataTable
        Dim campos As String = ""

        Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            conexion.Open()
            Using adaptador As New SqlClient.SqlDataAdapter("SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion, conexion)
                adaptador.Fill(dtCampo)
                dtCampo.PrimaryKey = New DataColumn() {dtCampo.Columns("clave")}
            End Using
        End Using

        ' The five flags choose the fields. MONTO is negated on rows whose TIPO is 2; IMPORTE,
        ' PORCENTAJE, PRECIO and CANTIDAD are copied as stored.
        If CBool(drowCampo.Item("monto")) Then campos += "MONTO * (CASE WHEN TIPO <> 2 THEN 1 ELSE -1 END) AS MONTO, "
        If CBool(drowCampo.Item("importe")) Then campos += "IMPORTE, "
        If CBool(drowCampo.Item("porcentaje")) Then campos += "PORCENTAJE, "
        If CBool(drowCampo.Item("precio")) Then campos += "PRECIO, "
        If CBool(drowCampo.Item("cantidad")) Then campos += "CANTIDAD, "

        ' Cuts the trailing ", ". At least one flag must be set: with none, campos is empty and
        ' Left with length -2 throws ArgumentException.
        campos = Left(campos, campos.Length - 2)

        Dim dtItems As DataTable = New DataTable

        ' Lists the distinct codes of the type named by CAMPO in ascending order, which becomes
        ' the sheet's column order; a CAMPO not listed leaves dtItems empty, so only CLAVE is
        ' returned and nothing is added.
        Select Case drowCampo.Item("campo").ToString
            Case "TIPO_REMUNERATIVO"
                Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    conexion.Open()
                    Using adaptador As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_REMUNERATIVO, Byte).ToString + " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " GROUP BY CODIGO ORDER BY CODIGO", conexion)
                        adaptador.Fill(dtItems)
                    End Using
                End Using
            Case "TIPO_DESCUENTO"
                Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    conexion.Open()
                    Using adaptador As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_DESCUENTO, Byte).ToString + " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " GROUP BY CODIGO ORDER BY CODIGO", conexion)
                        adaptador.Fill(dtItems)
                    End Using
                End Using
            Case "TIPO_SAC"
                Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    conexion.Open()
                    Using adaptador As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_SAC, Byte).ToString + " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " GROUP BY CODIGO ORDER BY CODIGO", conexion)
                        adaptador.Fill(dtItems)
                    End Using
                End Using
            Case "TIPO_NO_REMUNERATIVO"
                Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    conexion.Open()
                    Using adaptador As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_NO_REMUNERATIVO, Byte).ToString + " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " GROUP BY CODIGO ORDER BY CODIGO", conexion)
                        adaptador.Fill(dtItems)
                    End Using
                End Using
            Case "TIPO_REDONDEO"
                Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    conexion.Open()
                    Using adaptador As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_REDONDEO, Byte).ToString + " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " GROUP BY CODIGO ORDER BY CODIGO", conexion)
                        adaptador.Fill(dtItems)
                    End Using
                End Using
            Case "TIPO_ASIGNACION_FAMILIAR"
                Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    conexion.Open()
                    Using adaptador As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_ASIGNACION_FAMILIAR, Byte).ToString + " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " GROUP BY CODIGO ORDER BY CODIGO", conexion)
                        adaptador.Fill(dtItems)
                    End Using
                End Using
            Case "TIPO_RETENCION"
                Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    conexion.Open()
                    Using adaptador As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_RETENCION, Byte).ToString + " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " GROUP BY CODIGO ORDER BY CODIGO", conexion)
                        adaptador.Fill(dtItems)
                    End Using
                End Using
            Case "TIPO_CONTRIBUCION"
                Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    conexion.Open()
                    Using adaptador As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_CONTRIBUCION, Byte).ToString + " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " GROUP BY CODIGO ORDER BY CODIGO", conexion)
                        adaptador.Fill(dtItems)
                    End Using
                End Using
            Case "TIPO_PROVISION_SAC"
                Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    conexion.Open()
                    Using adaptador As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_PROVISION_SAC, Byte).ToString + " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " GROUP BY CODIGO ORDER BY CODIGO", conexion)
                        adaptador.Fill(dtItems)
                    End Using
                End Using
            Case "TIPO_NETO"
                Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    conexion.Open()
                    Using adaptador As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_NETO, Byte).ToString + " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " GROUP BY CODIGO ORDER BY CODIGO", conexion)
                        adaptador.Fill(dtItems)
                    End Using
                End Using
            Case "TIPO_OTRO"
                Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    conexion.Open()
                    Using adaptador As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = " + CType(oCONCEPTOS.TIPO_OTRO, Byte).ToString + " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " GROUP BY CODIGO ORDER BY CODIGO", conexion)
                        adaptador.Fill(dtItems)
                    End Using
                End Using
        End Select

        ' Each code runs its own query on a fresh connection, so the cost grows with the number of
        ' codes found.
        For Each drowItem As DataRow In dtItems.Rows
            ' The code is concatenated unquoted, so it is compared as a number, which CInt in the
            ' legend also requires; the primary key set after Fill allows only one row per LEGAJO
            ' and code.
            Dim consulta As String = "SELECT LIQUIDACIONES_RECIBOS.LEGAJO AS CLAVE, " + campos + " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE CODIGO = " + drowItem.Item("codigo").ToString + " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & mes & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & liquidacion
            Dim dtCampoTmp As DataTable = New DataTable
            Using conexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                conexion.Open()
                Using adaptador As New SqlClient.SqlDataAdapter(consulta, conexion)
                    adaptador.Fill(dtCampoTmp)
                    dtCampoTmp.PrimaryKey = New DataColumn() {dtCampoTmp.Columns("clave")}
                End Using
            End Using

            ' The result columns after CLAVE are exactly the selected fields, each renamed with
            ' the code as suffix.
            For c As Integer = 1 To dtCampoTmp.Columns.Count - 1
                ' A field_code already in dtDatosColumna, for example from an earlier
                ' MONTO_CONCEPTO entry, is not added again; the Contains checks below then skip
                ' it, and dtOutput keeps the earlier values.
                If dtDatosColumna.Select("CAMPO='" + dtCampoTmp.Columns(c).ColumnName + "_" + drowItem.Item("codigo").ToString + "'").Count = 0 Then
                    dtCampo.Columns.Add(New DataColumn(dtCampoTmp.Columns(c).ColumnName + "_" + drowItem.Item("codigo").ToString, dtCampoTmp.Columns(c).DataType))
                End If
            Next

            For Each drowCampoOutput As DataRow In dtCampo.Rows  'OJO EN QUE NO TODAS LAS TABLAS TIENEN 5 COLUMNAS, 4 CLAVES Y LA 5 PARA EL VALOR EXCLUSIVAMENTE POR EL REPETIDOR
                ' Legajos without this code get 0 in each new column, so no dtOutput cell is left
                ' DBNull.
                Dim drowCampoInput As DataRow = dtCampoTmp.Rows.Find(drowCampoOutput.Item("clave"))
                If Not IsNothing(drowCampoInput) Then
                    For c As Integer = 1 To dtCampoTmp.Columns.Count - 1
                        If dtCampo.Columns.Contains(dtCampoTmp.Columns(c).ColumnName + "_" + drowItem.Item("codigo").ToString) Then
                            drowCampoOutput.Item(dtCampoTmp.Columns(c).ColumnName + "_" + drowItem.Item("codigo").ToString) = drowCampoInput.Item(c)
                        End If
                    Next
                Else
                    For c As Integer = 1 To dtCampoTmp.Columns.Count - 1
                        If dtCampo.Columns.Contains(dtCampoTmp.Columns(c).ColumnName + "_" + drowItem.Item("codigo").ToString) Then
                            drowCampoOutput.Item(dtCampoTmp.Columns(c).ColumnName + "_" + drowItem.Item("codigo").ToString) = 0
                        End If
                    Next
                End If
            Next
            ' A dtDatosColumna row is added for every field, including any skipped above, so such
            ' a column appears twice on the sheet reading the same dtOutput column.
            For c As Integer = 1 To dtCampoTmp.Columns.Count - 1
                Dim drowDatoColumna_ As DataRow = dtDatosColumna.NewRow
                drowDatoColumna_.Item("campo") = dtCampoTmp.Columns(c).ColumnName + "_" + drowItem.Item("codigo").ToString
                ' The legend reads "code - description - [FIELD]", with the description looked up
                ' in oCONCEPTOS by the numeric code.
                drowDatoColumna_.Item("leyenda") = drowItem.Item("codigo").ToString + " - " + oCONCEPTOS.SELECT_DESCRIPCION(CInt(drowItem.Item("codigo"))) + " - [" + dtCampoTmp.Columns(c).ColumnName + "]"
                ' TOTALIZA for each generated column comes from the matching TOTALIZA_ flag, not
                ' from the entry's own TOTALIZA.
                Select Case dtCampoTmp.Columns(c).ColumnName
                    Case "MONTO" : drowDatoColumna_.Item("totaliza") = drowCampo.Item("totaliza_monto")
                    Case "IMPORTE" : drowDatoColumna_.Item("totaliza") = drowCampo.Item("totaliza_importe")
                    Case "PORCENTAJE" : drowDatoColumna_.Item("totaliza") = drowCampo.Item("totaliza_porcentaje")
                    Case "PRECIO" : drowDatoColumna_.Item("totaliza") = drowCampo.Item("totaliza_precio")
                    Case "CANTIDAD" : drowDatoColumna_.Item("totaliza") = drowCampo.Item("totaliza_cantidad")
                End Select
                dtDatosColumna.Rows.Add(drowDatoColumna_)
            Next
        Next
        Return dtCampo
    End Function

    ''' <summary>
    ''' QuoteIdentifier wraps the name in square brackets and doubles any "]" inside: "SALDO"
    ''' becomes "[SALDO]" and "A]B" becomes "[A]]B]", so a name cannot close the identifier early.
    ''' Result sets still carry the unbracketed name.
    ''' </summary>
    Private Function IdentificadorSQL(ByVal nombre As String) As String
        Using constructor As New SqlClient.SqlCommandBuilder()
            Return constructor.QuoteIdentifier(nombre)
        End Using
    End Function

#End Region

#Region " XLSX En Formato XML "

    ''' <summary>
    ''' Both loaders parse into an XmlDocument and pass it to DecodificarXML, which replaces the
    ''' template's settings and columns; malformed XML throws XmlException before anything changes.
    ''' </summary>
    Public Sub LoadArchivoXML(ByVal pPath As String)
        Dim docXML As XmlDocument = New XmlDocument
        docXML.Load(pPath)
        DecodificarXML(docXML)
    End Sub

    Public Sub LoadCadenaXML(ByVal CadenaXML As String)
        Dim docXML As XmlDocument = New XmlDocument
        docXML.LoadXml(CadenaXML)
        DecodificarXML(docXML)
    End Sub

    ''' <summary>
    ''' Reads the children of PLANTILLA_XLSX by position, not by element name, so they must come in
    ''' exactly the order CodigoXML writes them, with COLUMNAS at index 21.
    ''' </summary>
    Private Sub DecodificarXML(ByVal DocX As XmlDocument)

        Dim Valor As String

        Dim plantilla_xml As XmlNode

        Dim columnas_xml As XmlNode


        ' Columns are removed before reading, so loading replaces rather than merges; a parse
        ' failure further down leaves the template partly updated.
        Me.dtColumnas.Rows.Clear()

        ' A document whose root is not PLANTILLA_XLSX gives Nothing here, and the next line throws
        ' NullReferenceException.
        plantilla_xml = DocX.SelectSingleNode("PLANTILLA_XLSX")
        ' Child 0 holds the version and is read but not used.
        Valor = plantilla_xml.ChildNodes.Item(0).InnerText ' Este getNode de la version se debe ignorar
        Me.titulo1 = plantilla_xml.ChildNodes.Item(1).InnerText
        Me.titulo2 = plantilla_xml.ChildNodes.Item(2).InnerText
        Me.titulo3 = plantilla_xml.ChildNodes.Item(3).InnerText

        ' Int16.Parse needs plain integers from -32768 to 32767, which includes the default
        ' ajustar_largo of 9999.
        Me.orientacion = Int16.Parse(plantilla_xml.ChildNodes.Item(4).InnerText)
        Me.tamano_papel = Int16.Parse(plantilla_xml.ChildNodes.Item(5).InnerText)
        Me.tipo_ajuste = Int16.Parse(plantilla_xml.ChildNodes.Item(6).InnerText)
        ' Val reads "." as the decimal point in any culture and skips the leading space, matching
        ' the Str output CodigoXML writes: " 100" reads back as 100.
        Me.ajustar_porcentaje = CDec(Val(plantilla_xml.ChildNodes.Item(7).InnerText))
        Me.ajustar_ancho = Int16.Parse(plantilla_xml.ChildNodes.Item(8).InnerText)
        Me.ajustar_largo = Int16.Parse(plantilla_xml.ChildNodes.Item(9).InnerText)

        Me.fuente = plantilla_xml.ChildNodes.Item(10).InnerText
        Me.tamano_fuente = Decimal.Parse(plantilla_xml.ChildNodes.Item(11).InnerText)

        ' Boolean.Parse accepts "True" or "False" in any letter case with surrounding white space,
        ' which is what Boolean.ToString wrote.
        Me.sombrear_titulos_columna = Boolean.Parse(plantilla_xml.ChildNodes.Item(12).InnerText)
        Me.sombrear_intercalado = Boolean.Parse(plantilla_xml.ChildNodes.Item(13).InnerText)
        Me.sombrear_totales_columna = Boolean.Parse(plantilla_xml.ChildNodes.Item(14).InnerText)

        Me.separar_columnas_lineas = Boolean.Parse(plantilla_xml.ChildNodes.Item(15).InnerText)
        Me.separar_filas_lineas = Boolean.Parse(plantilla_xml.ChildNodes.Item(16).InnerText)

        ' Children 17 and 18 are the ORDEN and GRUPO elements, read here as order field then group
        ' field.
        Me.CampoOrderBy = plantilla_xml.ChildNodes.Item(17).InnerText
        Me.CampoGroupBy = plantilla_xml.ChildNodes.Item(18).InnerText

        ' The filter text is stored as entered and only checked when GrabarXLSX runs Select.
        Me.filtro = plantilla_xml.ChildNodes.Item(19).InnerText

        Me.totales_fila = Boolean.Parse(plantilla_xml.ChildNodes.Item(20).InnerText)

        columnas_xml = plantilla_xml.ChildNodes().Item(21)

        ' Each COLUMNA child is read by position as CAMPO, LEYENDA, TIPO and TOTALIZA.
        For i As Integer = 0 To columnas_xml.ChildNodes.Count - 1
            Dim drowColumnas As DataRow = Me.dtColumnas.NewRow
            drowColumnas.Item("campo") = columnas_xml.ChildNodes.Item(i).ChildNodes.Item(0).InnerText
            drowColumnas.Item("leyenda") = columnas_xml.ChildNodes.Item(i).ChildNodes.Item(1).InnerText
            drowColumnas.Item("tipo") = columnas_xml.ChildNodes.Item(i).ChildNodes.Item(2).InnerText
            drowColumnas.Item("totaliza") = columnas_xml.ChildNodes.Item(i).ChildNodes.Item(3).InnerText
            ' Only TIPO_CONCEPTO entries carry the ten flags, as attributes of their CAMPO
            ' element; a missing attribute gives Nothing and the read throws. Other entries leave
            ' these columns DBNull.
            If columnas_xml.ChildNodes.Item(i).ChildNodes.Item(2).InnerText = "TIPO_CONCEPTO" Then
                drowColumnas.Item("monto") = CType(columnas_xml.ChildNodes.Item(i).ChildNodes.Item(0).Attributes("MONTO").InnerText, Boolean)
                drowColumnas.Item("importe") = CType(columnas_xml.ChildNodes.Item(i).ChildNodes.Item(0).Attributes("IMPORTE").InnerText, Boolean)
                drowColumnas.Item("porcentaje") = CType(columnas_xml.ChildNodes.Item(i).ChildNodes.Item(0).Attributes("PORCENTAJE").InnerText, Boolean)
                drowColumnas.Item("precio") = CType(columnas_xml.ChildNodes.Item(i).ChildNodes.Item(0).Attributes("PRECIO").InnerText, Boolean)
                drowColumnas.Item("cantidad") = CType(columnas_xml.ChildNodes.Item(i).ChildNodes.Item(0).Attributes("CANTIDAD").InnerText, Boolean)
                drowColumnas.Item("totaliza_monto") = CType(columnas_xml.ChildNodes.Item(i).ChildNodes.Item(0).Attributes("TOTALIZA_MONTO").InnerText, Boolean)
                drowColumnas.Item("totaliza_importe") = CType(columnas_xml.ChildNodes.Item(i).ChildNodes.Item(0).Attributes("TOTALIZA_IMPORTE").InnerText, Boolean)
                drowColumnas.Item("totaliza_porcentaje") = CType(columnas_xml.ChildNodes.Item(i).ChildNodes.Item(0).Attributes("TOTALIZA_PORCENTAJE").InnerText, Boolean)
                drowColumnas.Item("totaliza_precio") = CType(columnas_xml.ChildNodes.Item(i).ChildNodes.Item(0).Attributes("TOTALIZA_PRECIO").InnerText, Boolean)
                drowColumnas.Item("totaliza_cantidad") = CType(columnas_xml.ChildNodes.Item(i).ChildNodes.Item(0).Attributes("TOTALIZA_CANTIDAD").InnerText, Boolean)
            End If
            ' A CAMPO repeated in the file violates the primary key and throws here, after earlier
            ' rows were already added.
            Me.dtColumnas.Rows.Add(drowColumnas)
        Next

    End Sub

    ''' <summary>
    ''' XmlDocument.Save overwrites any existing file at pPath.
    ''' </summary>
    Public Sub GrabarArchivoXML(ByVal pPath As String)
        Me.CodigoXML.Save(pPath)
    End Sub

    ''' <summary>
    ''' Builds the template document in the order DecodificarXML reads by position; adding, removing
    ''' or reordering an element here needs the same change there.
    ''' </summary>
    Public Function CodigoXML() As XmlDocument

        Dim docXML As XmlDocument = New XmlDocument
        Dim planillaXML As XmlElement
        Dim elemento As XmlElement
        Dim elemento2 As XmlElement
        Dim elemento4 As XmlElement

        planillaXML = docXML.CreateElement("PLANTILLA_XLSX")

        elemento = docXML.CreateElement("VERSION")
        ' Written as 1 and ignored on load.
        elemento.AppendChild(docXML.CreateTextNode("1")) ' valor siempre constante
        planillaXML.AppendChild(elemento)

        elemento = docXML.CreateElement("TITULO1")
        elemento.AppendChild(docXML.CreateTextNode(Me.titulo1))
        planillaXML.AppendChild(elemento)

        elemento = docXML.CreateElement("TITULO2")
        elemento.AppendChild(docXML.CreateTextNode(Me.titulo2))
        planillaXML.AppendChild(elemento)

        elemento = docXML.CreateElement("TITULO3")
        elemento.AppendChild(docXML.CreateTextNode(Me.titulo3))
        planillaXML.AppendChild(elemento)

        elemento2 = docXML.CreateElement("ORIENTACION")
        elemento2.AppendChild(docXML.CreateTextNode(Me.orientacion.ToString))
        planillaXML.AppendChild(elemento2)

        elemento2 = docXML.CreateElement("TAMANO_PAPEL")
        elemento2.AppendChild(docXML.CreateTextNode(Me.tamano_papel.ToString))
        planillaXML.AppendChild(elemento2)

        elemento2 = docXML.CreateElement("TIPO_AJUSTE")
        elemento2.AppendChild(docXML.CreateTextNode(Me.tipo_ajuste.ToString))
        planillaXML.AppendChild(elemento2)

        elemento2 = docXML.CreateElement("AJUSTAR_PORCENTAJE")
        ' Str always uses "." as decimal separator and adds a leading space for non-negative
        ' numbers, so 100 becomes " 100".
        elemento2.AppendChild(docXML.CreateTextNode(Str(Me.ajustar_porcentaje)))
        planillaXML.AppendChild(elemento2)

        elemento2 = docXML.CreateElement("AJUSTAR_ANCHO")
        elemento2.AppendChild(docXML.CreateTextNode(Me.ajustar_ancho.ToString))
        planillaXML.AppendChild(elemento2)

        elemento2 = docXML.CreateElement("AJUSTAR_LARGO")
        elemento2.AppendChild(docXML.CreateTextNode(Me.ajustar_largo.ToString))
        planillaXML.AppendChild(elemento2)

        elemento2 = docXML.CreateElement("FUENTE")
        elemento2.AppendChild(docXML.CreateTextNode(Me.fuente))
        planillaXML.AppendChild(elemento2)

        elemento2 = docXML.CreateElement("TAMANO_FUENTE")
        elemento2.AppendChild(docXML.CreateTextNode(Me.tamano_fuente.ToString))
        planillaXML.AppendChild(elemento2)

        ' Some element names differ from the field names, but DecodificarXML reads only the order.
        elemento2 = docXML.CreateElement("SOMBREAR_TITULOS")
        elemento2.AppendChild(docXML.CreateTextNode(Me.sombrear_titulos_columna.ToString))
        planillaXML.AppendChild(elemento2)

        elemento2 = docXML.CreateElement("SOMBREAR_INTERCALADO")
        elemento2.AppendChild(docXML.CreateTextNode(Me.sombrear_intercalado.ToString))
        planillaXML.AppendChild(elemento2)

        elemento2 = docXML.CreateElement("SOMBREAR_TOTALES_COLUMNA")
        elemento2.AppendChild(docXML.CreateTextNode(Me.sombrear_totales_columna.ToString))
        planillaXML.AppendChild(elemento2)

        elemento2 = docXML.CreateElement("SEPARAR_COLUMNAS_LINEAS")
        elemento2.AppendChild(docXML.CreateTextNode(Me.separar_columnas_lineas.ToString))
        planillaXML.AppendChild(elemento2)

        elemento2 = docXML.CreateElement("SEPARAR_FILAS_LINEAS")
        elemento2.AppendChild(docXML.CreateTextNode(Me.separar_filas_lineas.ToString))
        planillaXML.AppendChild(elemento2)

        elemento2 = docXML.CreateElement("ORDEN")
        elemento2.AppendChild(docXML.CreateTextNode(Me.CampoOrderBy))
        planillaXML.AppendChild(elemento2)

        elemento2 = docXML.CreateElement("GRUPO")
        elemento2.AppendChild(docXML.CreateTextNode(Me.CampoGroupBy))
        planillaXML.AppendChild(elemento2)

        elemento2 = docXML.CreateElement("FILTRO")
        elemento2.AppendChild(docXML.CreateTextNode(Me.filtro))
        planillaXML.AppendChild(elemento2)

        elemento2 = docXML.CreateElement("TOTALES_FILA")
        elemento2.AppendChild(docXML.CreateTextNode(Me.totales_fila.ToString))
        planillaXML.AppendChild(elemento2)

        elemento2 = docXML.CreateElement("COLUMNAS")

        ' One COLUMNA per dtColumnas row, in row order, which is the sheet column order on reload.
        For i As Integer = 0 To Me.dtColumnas.Rows.Count - 1
            elemento = elemento2.AppendChild(docXML.CreateElement("COLUMNA"))

            elemento4 = elemento.AppendChild(docXML.CreateElement("CAMPO"))
            elemento4.AppendChild(docXML.CreateTextNode(Me.dtColumnas.Rows.Item(i).Item("campo").ToString))
            elemento4 = elemento.AppendChild(docXML.CreateElement("LEYENDA"))
            elemento4.AppendChild(docXML.CreateTextNode(Me.dtColumnas.Rows.Item(i).Item("leyenda").ToString))
            elemento4 = elemento.AppendChild(docXML.CreateElement("TIPO"))
            elemento4.AppendChild(docXML.CreateTextNode(Me.dtColumnas.Rows.Item(i).Item("tipo").ToString))
            elemento4 = elemento.AppendChild(docXML.CreateElement("TOTALIZA"))
            elemento4.AppendChild(docXML.CreateTextNode(Me.dtColumnas.Rows.Item(i).Item("totaliza").ToString))

            ' The flags are written as attributes of the CAMPO child. A TIPO_CONCEPTO row with a
            ' DBNull flag writes an empty string, which CType cannot turn back into Boolean on
            ' load.
            If Me.dtColumnas.Rows.Item(i).Item("tipo").ToString = "TIPO_CONCEPTO" Then
                elemento.Item("CAMPO").SetAttribute("MONTO", Me.dtColumnas.Rows.Item(i).Item("monto").ToString)
                elemento.Item("CAMPO").SetAttribute("TOTALIZA_MONTO", Me.dtColumnas.Rows.Item(i).Item("totaliza_monto").ToString)
                elemento.Item("CAMPO").SetAttribute("IMPORTE", Me.dtColumnas.Rows.Item(i).Item("importe").ToString)
                elemento.Item("CAMPO").SetAttribute("TOTALIZA_IMPORTE", Me.dtColumnas.Rows.Item(i).Item("totaliza_importe").ToString)
                elemento.Item("CAMPO").SetAttribute("PORCENTAJE", Me.dtColumnas.Rows.Item(i).Item("porcentaje").ToString)
                elemento.Item("CAMPO").SetAttribute("TOTALIZA_PORCENTAJE", Me.dtColumnas.Rows.Item(i).Item("totaliza_porcentaje").ToString)
                elemento.Item("CAMPO").SetAttribute("PRECIO", Me.dtColumnas.Rows.Item(i).Item("precio").ToString)
                elemento.Item("CAMPO").SetAttribute("TOTALIZA_PRECIO", Me.dtColumnas.Rows.Item(i).Item("totaliza_precio").ToString)
                elemento.Item("CAMPO").SetAttribute("CANTIDAD", Me.dtColumnas.Rows.Item(i).Item("cantidad").ToString)
                elemento.Item("CAMPO").SetAttribute("TOTALIZA_CANTIDAD", Me.dtColumnas.Rows.Item(i).Item("totaliza_cantidad").ToString)
            End If
        Next
        ' COLUMNAS is appended after the loop, so it stays the last child, index 21.
        planillaXML.AppendChild(elemento2)

        docXML.AppendChild(planillaXML)

        Return docXML
    End Function

#End Region

End Class
