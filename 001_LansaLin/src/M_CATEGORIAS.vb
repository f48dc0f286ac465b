Imports System.Data.SqlClient

''' <summary>
''' Modelo estático para gestionar las categorias
''' </summary>
Public Module M_CATEGORIAS

    'tabla de categorias en memoria
    Dim dt As New DataTable
    ''' <summary>
    ''' Carga en memoria una tabla con las categorias existentes
    ''' </summary>
    Public Sub LoadCategorias()
        ' Only the rows are cleared. The columns and the key from an earlier load stay, so a
        ' reload refills the same schema.
        dt.Rows.Clear()
        Using cn As New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using da As New SqlDataAdapter("SELECT * FROM CATEGORIAS", cn)
                da.Fill(dt)
            End Using
        End Using
        ' Rows.Find needs this key, so every lookup throws until LoadCategorias has run once.
        ' Duplicate codigo values make this assignment fail.
        dt.PrimaryKey = {dt.Columns("codigo")}
    End Sub
    ''' <summary>
    ''' Retorna el valor en euros de s sueldo basico de las categorias
    ''' </summary>
    ''' <param name="codigo">Codigo de la categoria a consultar</param>
    ''' <returns>Valor en euros del sueldo base</returns>
    Public Function BASICOS(codigo As Integer) As Decimal
        ' Find returns Nothing for an unknown code, so the indexer raises NullReferenceException.
        ' A NULL basico makes CDec throw.
        Return CDec(dt.Rows.Find(codigo)("basico"))
    End Function
    ''' <summary>
    ''' Retorna los euros de corrector para las categorias de auxiliar, oficial, especialista y personal de limpieza
    ''' </summary>
    ''' <param name="codigo">Codigo de la categoria a consultar</param>
    ''' <returns>Euros a cobrar por corrector </returns>
    Public Function CORRECTORES(codigo As Integer) As Decimal
        Return CDec(dt.Rows.Find(codigo)("corrector"))
    End Function
    ''' <summary>
    ''' Retorna el tipo de categoria A:Administrativa o P:Personal de limpieza
    ''' </summary>
    ''' <param name="codigo">Codigo de la categoria a consultar</param>
    ''' <returns>Tipo de categoria</returns>
    Public Function TIPOSCAT(codigo As Integer) As String
        Return dt.Rows.Find(codigo)("tipo").ToString()
    End Function


End Module
