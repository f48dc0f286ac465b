' Manages a PRECIO value per concept for a year, month, liquidation number and legajo in
' LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO. The existence check uses a connection it creates itself
' and disposes through Using. Insert, update and delete take the caller's SqlTransaction and reuse
' its connection, so they must run while that transaction is still open. The description saved
' with each row comes from oCONCEPTOS by concept code at the moment of the write, together with
' USUARIO and a caller-supplied date.
Imports System.Data.SqlClient

Partial Public Class oLIQUIDACIONES_LEGAJOS_CONCEPTOS
#Region "TABLA LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO"
	''' <summary>
	''' Counts rows with the exact key and reports True for a count of at least 1. For example, a
	''' key already inserted once gives 1 and therefore True.
	''' </summary>
	Public Shared Function EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO(anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer) As Boolean
		Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
		' The command is not in a Using block, but the enclosing block still closes the connection
		' when the method returns or throws.
		Dim cm As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
		cm.Parameters.AddWithValue("@ANIO", anio)
		cm.Parameters.AddWithValue("@MES", mes)
		cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
		cm.Parameters.AddWithValue("@LEGAJO", legajo)
		cm.Parameters.AddWithValue("@CODIGO", codigo)
		Dim resultado As Long
		cn.Open()
		resultado = CType(cm.ExecuteScalar, Long)
		cn.Close()
		Return resultado > 0
		End Using
	End Function
	''' <summary>
	''' precio is passed as a Decimal with its own precision and scale. The method adds a row
	''' without checking whether one already exists for the key.
	''' </summary>
	Public Shared Sub INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer, precio As Decimal, comentarios As String, f_alta As DateTime)
		Using cm As New SqlCommand ("INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, PRECIO, COMENTARIOS, F_ALTA, USUARIO) VALUES (@ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @PRECIO, @COMENTARIOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
			cm.Parameters.AddWithValue("@ANIO", anio)
			cm.Parameters.AddWithValue("@MES", mes)
			cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
			cm.Parameters.AddWithValue("@LEGAJO", legajo)
			cm.Parameters.AddWithValue("@CODIGO", codigo)
			' The description lookup takes only codigo and is not given trs.
			cm.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
			cm.Parameters.AddWithValue("@PRECIO", precio)
			cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
			cm.Parameters.AddWithValue("@F_ALTA", f_alta)
			cm.Parameters.AddWithValue("@USUARIO", USUARIO)
			cm.ExecuteNonQuery ()
		End Using
	End Sub
	Public Shared Sub UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer, precio As Decimal, comentarios As String, f_modi As DateTime)
		' Changes PRECIO, DESCRIPCION, COMENTARIOS, F_MODI and USUARIO on the row with this key.
		' F_ALTA and the key columns stay as they were.
		Using cm As New SqlCommand ("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO SET DESCRIPCION = @DESCRIPCION, PRECIO = @PRECIO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
			cm.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
			cm.Parameters.AddWithValue("@PRECIO", precio)
			cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
			cm.Parameters.AddWithValue("@F_MODI", f_modi)
			cm.Parameters.AddWithValue("@USUARIO", USUARIO)
			cm.Parameters.AddWithValue("@ANIO", anio)
			cm.Parameters.AddWithValue("@MES", mes)
			cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
			cm.Parameters.AddWithValue("@LEGAJO", legajo)
			cm.Parameters.AddWithValue("@CODIGO", codigo)
			cm.ExecuteNonQuery ()
		End Using
	End Sub
	Public Shared Sub DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer)
		' Executes inside trs. A key with no matching row affects nothing and raises no error.
		Using cm As New SqlCommand ("DELETE LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
			cm.Parameters.AddWithValue("@ANIO", anio)
			cm.Parameters.AddWithValue("@MES", mes)
			cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
			cm.Parameters.AddWithValue("@LEGAJO", legajo)
			cm.Parameters.AddWithValue("@CODIGO", codigo)
			cm.ExecuteNonQuery ()
		End Using
	End Sub
#End Region
End Class
