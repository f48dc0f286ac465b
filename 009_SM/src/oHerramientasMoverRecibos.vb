' Reassigns every row of one legajo from one period to another by rewriting the ANIO, MES and
' LIQUIDACION columns in a series of concept and receipt tables. Mover opens one connection and
' one transaction and runs a separate UPDATE per table. Each period argument is split into year,
' month and liquidation through GetAnioPeriodo, GetMesPeriodo and GetLiquidacionPeriodo. The
' updates are committed together at the end, so the tables change as a unit or not at all.
Imports System.Data.SqlClient
Imports BrimeLin

Public Class oHerramientasMoverRecibos


    ''' <summary>
    ''' periodo1 is the source period and periodo2 the target. Both are passed unchanged to the
    ''' three Get*Periodo helpers, and their results are concatenated without quotes into the SQL
    ''' text, so each helper must return a numeric literal. legajo is appended the same way. If no
    ''' row matches periodo1 in a table, that UPDATE affects zero rows and raises no error.
    ''' </summary>
    Public Shared Sub Mover(periodo1 As String, periodo2 As String, legajo As Long)
        ' Every statement in the method runs on this one connection. The Using block closes it
        ' whether the method completes or throws.
        Using cn As New SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Each SqlCommand below is created with this transaction, which SqlClient requires for
            ' commands on a connection that has an open transaction. If any UPDATE throws, Commit
            ' is never reached, and disposing the connection discards the uncommitted changes.
            Dim tran = cn.BeginTransaction

            ' Every statement has the same shape: it sets the three period columns to periodo2's
            ' parts where they equal periodo1's parts and LEGAJO matches. For example, with legajo
            ' 42 the filter ends in "AND LEGAJO = 42", so rows of other legajos in the same period
            ' stay where they are.
            Using cm As New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO SET ANIO = " & GetAnioPeriodo(periodo2) & ", MES = " & GetMesPeriodo(periodo2) & ", LIQUIDACION = " & GetLiquidacionPeriodo(periodo2) & " WHERE ANIO = " & GetAnioPeriodo(periodo1) & " AND MES = " & GetMesPeriodo(periodo1) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(periodo1) & " AND LEGAJO = " & legajo, cn, tran)
                cm.ExecuteNonQuery()
            End Using

            ' This statement repeats the same move on the next concept table. Because the WHERE
            ' clause uses only that table's own columns, each statement is independent of the
            ' others apart from sharing the transaction.
            Using cm As New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD SET ANIO = " & GetAnioPeriodo(periodo2) & ", MES = " & GetMesPeriodo(periodo2) & ", LIQUIDACION = " & GetLiquidacionPeriodo(periodo2) & " WHERE ANIO = " & GetAnioPeriodo(periodo1) & " AND MES = " & GetMesPeriodo(periodo1) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(periodo1) & " AND LEGAJO = " & legajo, cn, tran)
                cm.ExecuteNonQuery()
            End Using

            Using cm As New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE SET ANIO = " & GetAnioPeriodo(periodo2) & ", MES = " & GetMesPeriodo(periodo2) & ", LIQUIDACION = " & GetLiquidacionPeriodo(periodo2) & " WHERE ANIO = " & GetAnioPeriodo(periodo1) & " AND MES = " & GetMesPeriodo(periodo1) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(periodo1) & " AND LEGAJO = " & legajo, cn, tran)
                cm.ExecuteNonQuery()
            End Using

            Using cm As New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR SET ANIO = " & GetAnioPeriodo(periodo2) & ", MES = " & GetMesPeriodo(periodo2) & ", LIQUIDACION = " & GetLiquidacionPeriodo(periodo2) & " WHERE ANIO = " & GetAnioPeriodo(periodo1) & " AND MES = " & GetMesPeriodo(periodo1) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(periodo1) & " AND LEGAJO = " & legajo, cn, tran)
                cm.ExecuteNonQuery()
            End Using

            Using cm As New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO SET ANIO = " & GetAnioPeriodo(periodo2) & ", MES = " & GetMesPeriodo(periodo2) & ", LIQUIDACION = " & GetLiquidacionPeriodo(periodo2) & " WHERE ANIO = " & GetAnioPeriodo(periodo1) & " AND MES = " & GetMesPeriodo(periodo1) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(periodo1) & " AND LEGAJO = " & legajo, cn, tran)
                cm.ExecuteNonQuery()
            End Using

            Using cm As New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE SET ANIO = " & GetAnioPeriodo(periodo2) & ", MES = " & GetMesPeriodo(periodo2) & ", LIQUIDACION = " & GetLiquidacionPeriodo(periodo2) & " WHERE ANIO = " & GetAnioPeriodo(periodo1) & " AND MES = " & GetMesPeriodo(periodo1) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(periodo1) & " AND LEGAJO = " & legajo, cn, tran)
                cm.ExecuteNonQuery()
            End Using


            Using cm As New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO SET ANIO = " & GetAnioPeriodo(periodo2) & ", MES = " & GetMesPeriodo(periodo2) & ", LIQUIDACION = " & GetLiquidacionPeriodo(periodo2) & " WHERE ANIO = " & GetAnioPeriodo(periodo1) & " AND MES = " & GetMesPeriodo(periodo1) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(periodo1) & " AND LEGAJO = " & legajo, cn, tran)
                cm.ExecuteNonQuery()
            End Using

            Using cm As New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO SET ANIO = " & GetAnioPeriodo(periodo2) & ", MES = " & GetMesPeriodo(periodo2) & ", LIQUIDACION = " & GetLiquidacionPeriodo(periodo2) & " WHERE ANIO = " & GetAnioPeriodo(periodo1) & " AND MES = " & GetMesPeriodo(periodo1) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(periodo1) & " AND LEGAJO = " & legajo, cn, tran)
                cm.ExecuteNonQuery()
            End Using

            '--Recibos----------------
            Using cm As New SqlCommand("UPDATE LIQUIDACIONES_RECIBOS SET ANIO = " & GetAnioPeriodo(periodo2) & ", MES = " & GetMesPeriodo(periodo2) & ", LIQUIDACION = " & GetLiquidacionPeriodo(periodo2) & " WHERE ANIO = " & GetAnioPeriodo(periodo1) & " AND MES = " & GetMesPeriodo(periodo1) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(periodo1) & " AND LEGAJO = " & legajo, cn, tran)
                ' From here the same move is applied to the LIQUIDACIONES_RECIBOS tables, still
                ' inside the transaction opened above.
                cm.ExecuteNonQuery()
            End Using

            Using cm As New SqlCommand("UPDATE LIQUIDACIONES_RECIBOS_CONCEPTOS SET ANIO = " & GetAnioPeriodo(periodo2) & ", MES = " & GetMesPeriodo(periodo2) & ", LIQUIDACION = " & GetLiquidacionPeriodo(periodo2) & " WHERE ANIO = " & GetAnioPeriodo(periodo1) & " AND MES = " & GetMesPeriodo(periodo1) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(periodo1) & " AND LEGAJO = " & legajo, cn, tran)
                cm.ExecuteNonQuery()
            End Using

            Using cm As New SqlCommand("UPDATE LIQUIDACIONES_RECIBOS_FAMILIARES SET ANIO = " & GetAnioPeriodo(periodo2) & ", MES = " & GetMesPeriodo(periodo2) & ", LIQUIDACION = " & GetLiquidacionPeriodo(periodo2) & " WHERE ANIO = " & GetAnioPeriodo(periodo1) & " AND MES = " & GetMesPeriodo(periodo1) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(periodo1) & " AND LEGAJO = " & legajo, cn, tran)
                cm.ExecuteNonQuery()
            End Using

            Using cm As New SqlCommand("UPDATE LIQUIDACIONES_RECIBOS SET ANIO = " & GetAnioPeriodo(periodo2) & ", MES = " & GetMesPeriodo(periodo2) & ", LIQUIDACION = " & GetLiquidacionPeriodo(periodo2) & " WHERE ANIO = " & GetAnioPeriodo(periodo1) & " AND MES = " & GetMesPeriodo(periodo1) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(periodo1) & " AND LEGAJO = " & legajo, cn, tran)
                cm.ExecuteNonQuery()
            End Using


            Using cm As New SqlCommand("UPDATE LIQUIDACIONES_RECIBOS_GANANCIAS SET ANIO = " & GetAnioPeriodo(periodo2) & ", MES = " & GetMesPeriodo(periodo2) & ", LIQUIDACION = " & GetLiquidacionPeriodo(periodo2) & " WHERE ANIO = " & GetAnioPeriodo(periodo1) & " AND MES = " & GetMesPeriodo(periodo1) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(periodo1) & " AND LEGAJO = " & legajo, cn, tran)
                cm.ExecuteNonQuery()
            End Using

            ' This line is reached only after every UPDATE above has run without an exception, and
            ' it makes all the moved rows visible at once.
            tran.Commit()
        End Using
    End Sub

End Class
