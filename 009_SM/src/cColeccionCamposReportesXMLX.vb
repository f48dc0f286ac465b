Imports GarvoTia

''' <summary>
''' The fields a report template can show, one column each: the receipt data that GarvoTia's
''' functions read for the loaded receipt (GarvoTia.mRecibo), with the titles, width, format and
''' alignment a new column takes. The template designer offers them to pick from.
''' </summary>
Public Class cColeccionCamposReportesXMLX

    ''' <summary>
    ''' Each entry is keyed by its formula text, for example "NOMBRE()", so the designer can find a
    ''' field by formula. Adding the same formula twice makes Collection.Add throw.
    ''' </summary>
    Public ReadOnly Coleccion As New Collection

    ''' <summary>
    ''' The fields are offered in the order of these calls. Each one fills only the first title
    ''' line. The date fields use "dd/MM/yyyy", ANAC uses two decimals, and BASICO is the only field
    ''' that adds up into subtotals and a total.
    ''' </summary>
    Public Sub New()
        Agregar("LEGAJO()", "LEGAJO", 8, "", TipoAlineado.Derecha)
        Agregar("NOMBRE()", "NOMBRE", 40, "", TipoAlineado.Izquierda)
        Agregar("CUIL()", "CUIL", 13, "", TipoAlineado.Izquierda)
        Agregar("TDOC()", "TIPO DOC.", 4, "", TipoAlineado.Izquierda)
        Agregar("NUMDOC()", "NUMERO DOC.", 11, "", TipoAlineado.Derecha)
        Agregar("ESCI()", "ESTADO CIVIL", 12, "", TipoAlineado.Izquierda)
        Agregar("TITU()", "TITULO", 12, "", TipoAlineado.Izquierda)
        Agregar("INGRE()", "INGRESO", 10, "dd/MM/yyyy", TipoAlineado.Izquierda)
        Agregar("EGRE()", "EGRESO", 10, "dd/MM/yyyy", TipoAlineado.Izquierda)
        Agregar("NACI()", "NACIMIENTO", 10, "dd/MM/yyyy", TipoAlineado.Izquierda)
        Agregar("SEXO()", "SEXO", 4, "", TipoAlineado.Izquierda)
        Agregar("EDAD()", "EDAD", 4, "", TipoAlineado.Derecha)
        Agregar("ANAC()", "ANTIGUEDAD", 10, "0.00", TipoAlineado.Derecha)
        Agregar("COCN()", "CONDICION", 4, "", TipoAlineado.Derecha)
        Agregar("DESCCN()", "DESCRIPCION CONDICION", 25, "", TipoAlineado.Izquierda)
        Agregar("COSI()", "SITUACION", 4, "", TipoAlineado.Derecha)
        Agregar("DESCSI()", "DESCRIPCION SITUACION", 25, "", TipoAlineado.Izquierda)
        Agregar("ANTI()", "ANTIGUEDAD RECONOCIDA", 6, "", TipoAlineado.Derecha)
        Agregar("REJU()", "REGIMEN JUBILATORIO", 4, "", TipoAlineado.Derecha)
        Agregar("COCA()", "CATEGORIA", 6, "", TipoAlineado.Derecha)
        Agregar("FECA()", "FECHA CATEGORIA", 10, "dd/MM/yyyy", TipoAlineado.Izquierda)
        Agregar("DESCCA()", "DESCRIPCION CATEGORIA", 25, "", TipoAlineado.Izquierda)
        Agregar("COCO()", "CONVENIO", 6, "", TipoAlineado.Derecha)
        Agregar("DESCCO()", "DESCRIPCION CONVENIO", 25, "", TipoAlineado.Izquierda)
        Agregar("COAR()", "AREA", 6, "", TipoAlineado.Derecha)
        Agregar("DESCAR()", "DESCRIPCION AREA", 25, "", TipoAlineado.Izquierda)
        Agregar("COPAR()", "PARTICION", 6, "", TipoAlineado.Derecha)
        Agregar("DESCPAR()", "DESCRIPCION PARTICION", 25, "", TipoAlineado.Izquierda)
        Agregar("CORTE()", "CORTE CONTROL", 10, "", TipoAlineado.Izquierda)
        Agregar("RECIBO()", "RECIBO", 8, "", TipoAlineado.Derecha)
        Agregar("FERE()", "FECHA RECIBO", 10, "dd/MM/yyyy", TipoAlineado.Izquierda)
        Agregar("PLLA()", "PLANILLA", 6, "", TipoAlineado.Derecha)
        Agregar("COFU()", "FUNCION", 6, "", TipoAlineado.Derecha)
        Agregar("DESCFU()", "DESCRIPCION FUNCION", 25, "", TipoAlineado.Izquierda)
        Agregar("NACIO()", "NACIONALIDAD", 15, "", TipoAlineado.Izquierda)
        Agregar("BASICO()", "BASICO", 14, CONST_FORMATO_DOS_DECIMALES, TipoAlineado.Derecha, True)
    End Sub

    ''' <summary>
    ''' The formula is used twice: as the column's formula and as the collection key. Titulo2 and
    ''' Titulo3 start empty, and totaliza defaults to False, so only calls that pass it as True
    ''' produce totalled columns.
    ''' </summary>
    Private Sub Agregar(ByVal formula As String, ByVal titulo As String, ByVal longitud As Integer, ByVal formato As String, ByVal alin As TipoAlineado, Optional ByVal totaliza As Boolean = False)
        Coleccion.Add(New cColumnaInformeXML(formula, titulo, "", "", longitud, formato, alin, totaliza), formula)
    End Sub

End Class
