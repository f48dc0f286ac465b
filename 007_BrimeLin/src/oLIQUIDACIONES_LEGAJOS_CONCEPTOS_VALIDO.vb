' Tracks a VALIDO flag per concept for each year, month, liquidation number and legajo in
' LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO, alongside the other tables of the same class. The
' existence check builds its connection and command directly and closes the connection in a
' Finally block rather than through Using. The insert, update and delete commands run on the
' caller's SqlTransaction and its connection. Every write looks up DESCRIPCION from oCONCEPTOS by
' concept code and records USUARIO with the supplied date.
Imports System.Data.SqlClient

Partial Public Class oLIQUIDACIONES_LEGAJOS_CONCEPTOS
	''' <summary>
	''' Returns True when any row has the given five-part key. COUNT(*) of 2 or 1 gives True, and 0
	''' gives False.
	''' </summary>
	Public Shared Function EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO(anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer) As Boolean
		Dim cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
		Dim cm As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
		cm.Parameters.AddWithValue("@ANIO", anio)
		cm.Parameters.AddWithValue("@MES", mes)
		cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
		cm.Parameters.AddWithValue("@LEGAJO", legajo)
		cm.Parameters.AddWithValue("@CODIGO", codigo)
		Dim resultado As Long
		' Open sits before Try, so if it throws there is nothing to close. Once it succeeds,
		' Finally closes the connection whether or not ExecuteScalar throws.
		cn.Open()
		Try
			resultado = CType(cm.ExecuteScalar, Long)
		Finally
			cn.Close()
		End Try
		' resultado is read only after ExecuteScalar has returned, because an exception leaves the
		' method before this line.
		Return resultado > 0
	End Function
	''' <summary>
	''' valido is written as a bit. Inserting False still creates a row, so a row can exist and be
	''' marked not valid.
	''' </summary>
	Public Shared Sub INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer, valido As Boolean, comentarios As String, f_alta As DateTime)
		Using cm As New SqlCommand ("INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, VALIDO, COMENTARIOS, F_ALTA, USUARIO) VALUES (@ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @VALIDO, @COMENTARIOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
			cm.Parameters.AddWithValue("@ANIO", anio)
			cm.Parameters.AddWithValue("@MES", mes)
			cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
			cm.Parameters.AddWithValue("@LEGAJO", legajo)
			cm.Parameters.AddWithValue("@CODIGO", codigo)
			cm.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
			cm.Parameters.AddWithValue("@VALIDO", valido)
			cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
			cm.Parameters.AddWithValue("@F_ALTA", f_alta)
			cm.Parameters.AddWithValue("@USUARIO", USUARIO)
			cm.ExecuteNonQuery ()
		End Using
	End Sub
	Public Shared Sub UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer, valido As Boolean, comentarios As String, f_modi As DateTime)
		' Sets VALIDO together with the description, comments, F_MODI and USUARIO on the row
		' matching all five key columns. A missing row stays missing.
		Using cm As New SqlCommand ("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO SET DESCRIPCION = @DESCRIPCION, VALIDO = @VALIDO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
			cm.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
			cm.Parameters.AddWithValue("@VALIDO", valido)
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
	Public Shared Sub DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer)
		' Deletes by the full key within trs, so the change is final only when the caller commits.
		Using cm As New SqlCommand ("DELETE LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
			cm.Parameters.AddWithValue("@ANIO", anio)
			cm.Parameters.AddWithValue("@MES", mes)
			cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
			cm.Parameters.AddWithValue("@LEGAJO", legajo)
			cm.Parameters.AddWithValue("@CODIGO", codigo)
			cm.ExecuteNonQuery ()
		End Using
	End Sub
End Class
