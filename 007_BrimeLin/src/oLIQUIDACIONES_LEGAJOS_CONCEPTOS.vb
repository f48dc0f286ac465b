' Stores concept rows for a legajo in LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO, one row per year,
' month, liquidation number, legajo and concept code. INSERT, UPDATE and DELETE run on the
' caller's SqlTransaction and its connection, so their effect commits or rolls back with the rest
' of the caller's work. EXISTE opens a connection of its own and takes no transaction. Every write
' refreshes DESCRIPCION from oCONCEPTOS.SELECT_DESCRIPCION and stamps USUARIO. Unlike the sibling
' tables, this one holds no value column, only description, comments and audit fields.
Imports System.Data.SqlClient

Public Class oLIQUIDACIONES_LEGAJOS_CONCEPTOS
#Region "TABLA LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO"
	''' <summary>
	''' The caller's trs must be open, because both the connection and the transaction are taken
	''' from it. F_MODI is not in the column list, so a new row gets no modification date from this
	''' method.
	''' </summary>
	Public Shared Sub INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer, comentarios As String, f_alta As DateTime)
		Using cm As New SqlCommand ("INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, COMENTARIOS, F_ALTA, USUARIO) VALUES (@ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @COMENTARIOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
			cm.Parameters.AddWithValue("@ANIO", anio)
			cm.Parameters.AddWithValue("@MES", mes)
			cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
			cm.Parameters.AddWithValue("@LEGAJO", legajo)
			cm.Parameters.AddWithValue("@CODIGO", codigo)
			' The concept text is looked up by code at write time, and that lookup is not given
			' trs.
			cm.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
			cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
			cm.Parameters.AddWithValue("@F_ALTA", f_alta)
			' USUARIO is not a parameter, so the audit column records whatever value it holds when
			' the call is made.
			cm.Parameters.AddWithValue("@USUARIO", USUARIO)
			cm.ExecuteNonQuery ()
		End Using
	End Sub
	Public Shared Sub UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer, comentarios As String, f_modi As DateTime)
		' All five key columns must match. If none does, ExecuteNonQuery changes zero rows and
		' raises nothing, and its row count is discarded. F_ALTA is never touched by the update.
		Using cm As New SqlCommand ("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO SET DESCRIPCION = @DESCRIPCION, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
			cm.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
			cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
			cm.Parameters.AddWithValue("@F_MODI", f_modi)
			cm.Parameters.AddWithValue("@USUARIO", USUARIO)
			' The key parameters follow the SET values. SqlClient binds @names by name, so the
			' order of these AddWithValue calls does not matter.
			cm.Parameters.AddWithValue("@ANIO", anio)
			cm.Parameters.AddWithValue("@MES", mes)
			cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
			cm.Parameters.AddWithValue("@LEGAJO", legajo)
			cm.Parameters.AddWithValue("@CODIGO", codigo)
			cm.ExecuteNonQuery ()
		End Using
	End Sub
	''' <summary>
	''' Returns True when COUNT(*) over the full key is above zero: a count of 1 gives True and 0
	''' gives False. Callers can use it to choose between INSERT and UPDATE.
	''' </summary>
	Public Shared Function EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer) As Boolean
		Dim resultado As Long
		Using cn As New SqlConnection (CADENA_CONEXION_SQLSERVER(Integer.MinValue))
			Using cm As New SqlCommand ("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cn)
				cm.Parameters.AddWithValue("@ANIO", anio)
				cm.Parameters.AddWithValue("@MES", mes)
				cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
				cm.Parameters.AddWithValue("@LEGAJO", legajo)
				cm.Parameters.AddWithValue("@CODIGO", codigo)
				cn.Open ()
				' COUNT(*) arrives as a boxed Integer, and CType widens it to Long before the
				' comparison.
				resultado = CType(cm.ExecuteScalar, Long)
			End Using
		End Using
		Return resultado > 0
	End Function
	Public Shared Sub DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer)
		Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
			cn.Open()
			' The delete runs on trs.Connection inside trs, so it is undone if the caller rolls
			' back. A key with no row deletes nothing and raises no error.
			Using cm As New SqlCommand("DELETE LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
				cm.Parameters.AddWithValue("@ANIO", anio)
				cm.Parameters.AddWithValue("@MES", mes)
				cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
				cm.Parameters.AddWithValue("@LEGAJO", legajo)
				cm.Parameters.AddWithValue("@CODIGO", codigo)
				cm.ExecuteNonQuery()
			End Using
		End Using
	End Sub
#End Region
End Class
