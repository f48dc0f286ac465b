' Maintains a PORCENTAJE value per concept, keyed by year, month, liquidation number, legajo and
' concept code, in LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE. Insert, update and delete are bound
' to the caller's SqlTransaction and take their connection from it. The existence query below
' opens and closes its own connection and takes no transaction. The writers fill DESCRIPCION
' through oCONCEPTOS.SELECT_DESCRIPCION using codigo and stamp USUARIO. F_ALTA is set on insert
' and F_MODI on update.
Imports System.Data.SqlClient

Partial Public Class oLIQUIDACIONES_LEGAJOS_CONCEPTOS
#Region "TABLA LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE"
	''' <summary>
	''' porcentaje is stored unchanged. Nothing here scales it or limits its range.
	''' </summary>
	Public Shared Sub INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer, porcentaje As Decimal, comentarios As String, f_alta As DateTime)
		Using cm As New SqlCommand ("INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, PORCENTAJE, COMENTARIOS, F_ALTA, USUARIO) VALUES (@ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @PORCENTAJE, @COMENTARIOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
			cm.Parameters.AddWithValue("@ANIO", anio)
			cm.Parameters.AddWithValue("@MES", mes)
			cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
			cm.Parameters.AddWithValue("@LEGAJO", legajo)
			cm.Parameters.AddWithValue("@CODIGO", codigo)
			cm.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
			cm.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
			' comentarios is sent as provided. A Nothing value reaches SqlClient as a parameter
			' without a value, which it rejects as not supplied.
			cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
			cm.Parameters.AddWithValue("@F_ALTA", f_alta)
			cm.Parameters.AddWithValue("@USUARIO", USUARIO)
			cm.ExecuteNonQuery ()
		End Using
	End Sub
	Public Shared Sub UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer, porcentaje As Decimal, comentarios As String, f_modi As DateTime)
		' Updates PORCENTAJE and the accompanying columns only on a row matching every key column.
		' If none matches, no row is changed and no error is raised.
		Using cm As New SqlCommand ("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE SET DESCRIPCION = @DESCRIPCION, PORCENTAJE = @PORCENTAJE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
			cm.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
			cm.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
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
	''' <summary>
	''' Declared after the writers but independent of them: it opens its own connection and only
	''' reads.
	''' </summary>
	Public Shared Function EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE(anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer) As Boolean
		Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
		Using cm As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
		cm.Parameters.AddWithValue("@ANIO", anio)
		cm.Parameters.AddWithValue("@MES", mes)
		cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
		cm.Parameters.AddWithValue("@LEGAJO", legajo)
		cm.Parameters.AddWithValue("@CODIGO", codigo)
		Dim resultado As Long
		cn.Open()
		' The count is widened from the boxed Integer to Long, and any value above 0 counts as
		' present.
		resultado = CType(cm.ExecuteScalar, Long)
		cn.Close()
		Return resultado > 0
		End Using
		End Using
	End Function
	Public Shared Sub DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer)
		' Removes by the full key inside trs, so a rollback by the caller restores the row.
		Using cm As New SqlCommand ("DELETE LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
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
