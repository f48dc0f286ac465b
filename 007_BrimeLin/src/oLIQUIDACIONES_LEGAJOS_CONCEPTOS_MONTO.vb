' Stores a MONTO value per concept for each year, month, liquidation number and legajo in
' LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO. A caller typically asks EXISTE, which queries on a
' separate connection outside any transaction. It then calls INSERT or UPDATE, or DELETE, passing
' its open SqlTransaction so that the command runs on that transaction's connection. On each write
' the concept description is looked up again by code and saved with the row, along with USUARIO
' and the date the caller supplies.
Imports System.Data.SqlClient

Partial Public Class oLIQUIDACIONES_LEGAJOS_CONCEPTOS
#Region "TABLA LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO"
	''' <summary>
	''' Any row with the identical five-part key makes the result True. A count of 0 makes it False.
	''' </summary>
	Public Shared Function EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO(anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer) As Boolean
		Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
		Dim cm As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
		cm.Parameters.AddWithValue("@ANIO", anio)
		cm.Parameters.AddWithValue("@MES", mes)
		cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
		cm.Parameters.AddWithValue("@LEGAJO", legajo)
		cm.Parameters.AddWithValue("@CODIGO", codigo)
		Dim resultado As Long
		' Opening after the parameters are bound keeps the connection open only for the one scalar
		' query.
		cn.Open()
		resultado = CType(cm.ExecuteScalar, Long)
		cn.Close()
		Return resultado > 0
		End Using
	End Function
	''' <summary>
	''' monto is written as given. This method neither checks its sign nor rounds it.
	''' </summary>
	Public Shared Sub INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer, monto As Decimal, comentarios As String, f_alta As DateTime)
		Using cm As New SqlCommand ("INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, MONTO, COMENTARIOS, F_ALTA, USUARIO) VALUES (@ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @MONTO, @COMENTARIOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
			cm.Parameters.AddWithValue("@ANIO", anio)
			cm.Parameters.AddWithValue("@MES", mes)
			cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
			cm.Parameters.AddWithValue("@LEGAJO", legajo)
			cm.Parameters.AddWithValue("@CODIGO", codigo)
			' DESCRIPCION is read again from oCONCEPTOS by codigo on every insert and update. A
			' renamed concept therefore reaches this table only when a row is written again.
			cm.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
			cm.Parameters.AddWithValue("@MONTO", monto)
			cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
			cm.Parameters.AddWithValue("@F_ALTA", f_alta)
			cm.Parameters.AddWithValue("@USUARIO", USUARIO)
			cm.ExecuteNonQuery ()
		End Using
	End Sub
	Public Shared Sub UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer, monto As Decimal, comentarios As String, f_modi As DateTime)
		' Overwrites MONTO and the descriptive and audit columns on the row with this key and
		' leaves F_ALTA alone. Zero matching rows is not reported.
		Using cm As New SqlCommand ("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO SET DESCRIPCION = @DESCRIPCION, MONTO = @MONTO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
			cm.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
			cm.Parameters.AddWithValue("@MONTO", monto)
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
	Public Shared Sub DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer)
		' Deletes within trs by the same five columns that EXISTE and UPDATE use as the key.
		Using cm As New SqlCommand ("DELETE LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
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
