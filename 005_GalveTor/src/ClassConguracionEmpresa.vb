''' <summary>
''' One company entry of CONFIGURACION.XML (an EMPRESA node): where its payroll database lives,
''' the password to reach it (plain here, encrypted in the file), the period last worked on, the
''' DEJOS and income-tax folders and the company's e-mail. oConfiguracionLocal.Empresas keys the
''' collection by id.
''' </summary>
Public Class ClassConguracionEmpresa
    Public id As String
    Public servidor As String
    Public instancia As String
    Public base_sueldos As String
    Public contrasenia As String
    Public anio As Short
    Public mes As Short
    Public liquidacion As Short
    Public dejos As String
    Public path_ganancias As String
    Public email As String

    ''' <summary>
    ''' Short.MinValue in anio, mes or liquidacion means the file held no period.
    ''' </summary>
    Public Sub New(ByVal id As String, ByVal servidor As String, ByVal instancia As String, ByVal base_sueldos As String, ByVal contrasenia As String,
                   ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal dejos As String, ByVal path_ganancias As String, ByVal email As String)
        Me.id = id
        Me.servidor = servidor
        Me.instancia = instancia
        Me.base_sueldos = base_sueldos
        Me.contrasenia = contrasenia
        Me.anio = anio
        Me.mes = mes
        Me.liquidacion = liquidacion
        Me.dejos = dejos
        Me.path_ganancias = path_ganancias
        Me.email = email
    End Sub

End Class
