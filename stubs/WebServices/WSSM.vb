Imports System.Reflection

' Stand-in for the maker's WSSM web service (namespace http://tempuri.org/), which receives the
' periods, payslips and users of the employees' web app, with the operations the program calls.
' What is uploaded is kept in the data folder's WSSM.xml (a DataSet: one table per kind, its
' columns the parameters of the operation that inserts it, plus the payslips' concepts as sent) and
' the EXISTE/COUNT operations answer from it. LOGIN is a sign-in: a plain stand-in that accepts.
<ServiceContract(Namespace:="http://tempuri.org/")>
Public Class WSSM
    Private ReadOnly archivo As String
    Private ReadOnly datos As New DataSet("WSSM")

    Public Sub New(carpeta As String)
        archivo = Path.Combine(carpeta, "WSSM.xml")
        If File.Exists(archivo) Then datos.ReadXml(archivo, XmlReadMode.ReadSchema)
        For Each alta In {NameOf(LIQUIDACIONES_INSERT), NameOf(RECIBOS_INSERT), NameOf(USUARIOS_INSERT)}
            Dim nombre = alta.Replace("_INSERT", "")
            If datos.Tables.Contains(nombre) Then Continue For
            Dim tabla = datos.Tables.Add(nombre)
            For Each p In GetType(WSSM).GetMethod(alta).GetParameters().Where(Function(x) x.ParameterType IsNot GetType(DataTable))
                tabla.Columns.Add(p.Name, p.ParameterType)
            Next
            ' The key: the period (anio, mes, liquidacion), then the employee's legajo; a user is its legajo.
            tabla.PrimaryKey = tabla.Columns.Cast(Of DataColumn)().Where(Function(c) {"anio", "mes", "liquidacion", "legajo"}.Contains(c.ColumnName)).ToArray()
        Next
    End Sub


    ''' <summary>The row of a table with this key (Nothing when there is none).</summary>
    Private Function Fila(tabla As String, ParamArray clave() As Object) As DataRow
        Return datos.Tables(tabla).Rows.Find(clave)
    End Function

    ''' <summary>The rows of a period in a table (none in the concepts before the first are sent).</summary>
    Private Function Periodo(tabla As String, anio As Short, mes As Short, liquidacion As Short) As DataRow()
        Return If(datos.Tables(tabla)?.Select(String.Format(CultureInfo.InvariantCulture, "anio = {0} AND mes = {1} AND liquidacion = {2}", anio, mes, liquidacion)), {})
    End Function

    ''' <summary>Runs a query or a change, one call at a time; a change is saved in the data folder's file, or undone when it fails.</summary>
    Private Function Atender(Of T)(pedido As Func(Of T)) As T
        SyncLock datos
            Try
                Atender = pedido()
                If datos.HasChanges() Then
                    datos.AcceptChanges()
                    datos.WriteXml(archivo, XmlWriteMode.WriteSchema)
                End If
            Catch
                datos.RejectChanges()
                Throw
            End Try
        End SyncLock
    End Function

    Private Sub Borrar(filas As Func(Of IEnumerable(Of DataRow)))
        Atender(Function()
                    For Each f In filas().Where(Function(x) x IsNot Nothing).ToList()
                        f.Delete()
                    Next
                    Return True
                End Function)
    End Sub

    ''' <summary>Adds a row to the table named after the operation, from its parameters in their order.</summary>
    Private Function Insertar(operacion As MethodBase, ParamArray valores() As Object) As DataRow
        Return datos.Tables(operacion.Name.Replace("_INSERT", "")).Rows.Add(valores)
    End Function

    <OperationContract> Public Sub LOGIN(nombre As String, password As String)
    End Sub

    <OperationContract> Public Function LIQUIDACIONES_EXISTE(anio As Short, mes As Short, liquidacion As Short) As Boolean
        Return Atender(Function() Fila("LIQUIDACIONES", anio, mes, liquidacion) IsNot Nothing)
    End Function

    <OperationContract> Public Sub LIQUIDACIONES_INSERT(anio As Short, mes As Short, liquidacion As Short, tipo As String, descripcion As String, grupo As String, comentarios As String, cerrado As Boolean, fecha_retencion As Date, lugar_retencion As String, clase As Short, desde As Date, hasta As Date, fecha_liquidacion As Date)
        Dim operacion = MethodBase.GetCurrentMethod()
        Atender(Function() Insertar(operacion, anio, mes, liquidacion, tipo, descripcion, grupo, comentarios, cerrado, fecha_retencion, lugar_retencion, clase, desde, hasta, fecha_liquidacion))
    End Sub

    <OperationContract> Public Sub LIQUIDACIONES_DELETE(anio As Short, mes As Short, liquidacion As Short)
        Borrar(Function() {Fila("LIQUIDACIONES", anio, mes, liquidacion)})
    End Sub

    <OperationContract> Public Sub RECIBOS_INSERT(anio As Short, mes As Short, liquidacion As Short, legajo As Long, nombre As String, fecha As Date, tipo_documento As String, numero_documento As String, cuil As String, sexo As String, estado_civil As String, titulo As String, ingreso As Date, egreso As Date, antiguedad_acumulada As Single, condicion As Byte, codigo_situacion As Short, descripcion_situacion As String, antiguedad As Short, adherentes_os As Short, adherentes_sf As Short, dejos_regjub As Short, codigo_categoria As Integer, descripcion_categoria As String, fecha_categoria As Date, codigo_convenio As Integer, descripcion_convenio As String, funcion As String, codigo_area As Short, descripcion_area As String, codigo_particion As Short, descripcion_particion As String, corte_control As String, numero_planilla As Integer, numero_recibo As Long, basico As Decimal, neto As Decimal, compromiso As Decimal, tipo_tabla_deduccion_ganancias As Short, dtConceptos As DataTable)
        Dim operacion = MethodBase.GetCurrentMethod()
        Atender(Function()
                    Insertar(operacion, anio, mes, liquidacion, legajo, nombre, fecha, tipo_documento, numero_documento, cuil, sexo, estado_civil, titulo, ingreso, egreso, antiguedad_acumulada, condicion, codigo_situacion, descripcion_situacion, antiguedad, adherentes_os, adherentes_sf, dejos_regjub, codigo_categoria, descripcion_categoria, fecha_categoria, codigo_convenio, descripcion_convenio, funcion, codigo_area, descripcion_area, codigo_particion, descripcion_particion, corte_control, numero_planilla, numero_recibo, basico, neto, compromiso, tipo_tabla_deduccion_ganancias)
                    If dtConceptos IsNot Nothing Then
                        dtConceptos.TableName = "RECIBOS_CONCEPTOS"
                        datos.Merge(dtConceptos, False, MissingSchemaAction.Add)
                    End If
                    Return True
                End Function)
    End Sub

    <OperationContract> Public Function RECIBOS_EXISTE(anio As Short, mes As Short, liquidacion As Short, legajo As Long) As Boolean
        Return Atender(Function() Fila("RECIBOS", anio, mes, liquidacion, legajo) IsNot Nothing)
    End Function

    <OperationContract> Public Function RECIBOS_COUNT(anio As Short, mes As Short, liquidacion As Short) As Integer
        Return Atender(Function() Periodo("RECIBOS", anio, mes, liquidacion).Length)
    End Function

    <OperationContract> Public Sub RECIBOS_DELETE(anio As Short, mes As Short, liquidacion As Short, legajo As Long)
        Borrar(Function() Periodo("RECIBOS_CONCEPTOS", anio, mes, liquidacion).Where(Function(f) CLng(f("legajo")) = legajo).Append(Fila("RECIBOS", anio, mes, liquidacion, legajo)))
    End Sub

    <OperationContract> Public Sub RECIBOS_DELETE_ALL(anio As Short, mes As Short, liquidacion As Short)
        Borrar(Function() Periodo("RECIBOS", anio, mes, liquidacion).Concat(Periodo("RECIBOS_CONCEPTOS", anio, mes, liquidacion)))
    End Sub

    <OperationContract> Public Function USUARIOS_EXISTE(legajo As Long) As Boolean
        Return Atender(Function() Fila("USUARIOS", legajo) IsNot Nothing)
    End Function

    <OperationContract> Public Sub USUARIOS_INSERT(legajo As Long, nombre As String, numero_documento As String, password As String, cambiar_password As Boolean, habilitado As Boolean)
        Dim operacion = MethodBase.GetCurrentMethod()
        Atender(Function() Insertar(operacion, legajo, nombre, numero_documento, password, cambiar_password, habilitado))
    End Sub

    <OperationContract> Public Sub USUARIOS_DELETE(legajo As Long)
        Borrar(Function() {Fila("USUARIOS", legajo)})
    End Sub
End Class
