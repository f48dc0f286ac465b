' Keeps an IMPORTE amount per concept for a given year, month, liquidation number and legajo in
' LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE, as another part of the same shared class. The existence
' check reads through a fresh connection. Insert, update and delete all execute inside the
' SqlTransaction the caller passes, on that transaction's connection. Insert and update both look
' up DESCRIPCION from oCONCEPTOS by concept code and record USUARIO, so the stored text reflects
' the concept catalogue as of the last write to the row.
Imports System.Data.SqlClient

Partial Public Class oLIQUIDACIONES_LEGAJOS_CONCEPTOS
#Region "TABLA LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE"
	''' <summary>
	''' Compares the five-part key exactly. For example, legajo 15 and concept 120 with one stored
	''' row give COUNT(*) = 1, so the result is True.
	''' </summary>
	Public Shared Function EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer) As Boolean
		Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
		Using cm As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
		cm.Parameters.AddWithValue("@ANIO", anio)
		cm.Parameters.AddWithValue("@MES", mes)
		cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
		cm.Parameters.AddWithValue("@LEGAJO", legajo)
		cm.Parameters.AddWithValue("@CODIGO", codigo)
		Dim resultado As Long
		' The connection is opened only after every parameter is set. The Using blocks dispose it
		' even if ExecuteScalar throws.
		cn.Open()
		resultado = CType(cm.ExecuteScalar, Long)
		cn.Close()
		Return resultado > 0
		End Using
		End Using
	End Function
	''' <summary>
	''' No existence check is made here. Callers choose between INSERT and UPDATE themselves, for
	''' example through EXISTE.
	''' </summary>
	Public Shared Sub INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer, importe As Decimal, comentarios As String, f_alta As DateTime)
		Using cm As New SqlCommand ("INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, IMPORTE, COMENTARIOS, F_ALTA, USUARIO) VALUES (@ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @IMPORTE, @COMENTARIOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
			cm.Parameters.AddWithValue("@ANIO", anio)
			cm.Parameters.AddWithValue("@MES", mes)
			cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
			cm.Parameters.AddWithValue("@LEGAJO", legajo)
			cm.Parameters.AddWithValue("@CODIGO", codigo)
			cm.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
			cm.Parameters.AddWithValue("@IMPORTE", importe)
			' comentarios must be a string, and an empty one is accepted. A Nothing value leaves
			' the parameter without a value, and SqlClient then reports it as not supplied.
			cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
			cm.Parameters.AddWithValue("@F_ALTA", f_alta)
			cm.Parameters.AddWithValue("@USUARIO", USUARIO)
			cm.ExecuteNonQuery ()
		End Using
	End Sub
	Public Shared Sub UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer, importe As Decimal, comentarios As String, f_modi As DateTime)
		' Replaces IMPORTE, description, comments, F_MODI and USUARIO on the matching row, while
		' F_ALTA keeps its creation value. A key with no row is passed over silently.
		Using cm As New SqlCommand ("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE SET DESCRIPCION = @DESCRIPCION, IMPORTE = @IMPORTE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
			cm.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
			cm.Parameters.AddWithValue("@IMPORTE", importe)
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
	Public Shared Sub DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer)
		' Deletes by the full key within trs. IMPORTE plays no part in the match, so the row goes
		' whatever amount it holds.
		Using cm As New SqlCommand ("DELETE LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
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
