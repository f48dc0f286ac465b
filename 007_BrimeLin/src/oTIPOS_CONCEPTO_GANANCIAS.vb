' Creates the TIPOS_GANANCIAS lookup table and fills it with one row for each value of
' TiposConceptoGananciaENUM, each with a fixed uppercase description. Every statement runs inside
' the caller's transaction. CREATE builds the table and then calls INICIALIZA. INICIALIZA can also
' be called on its own to reset the table: it wipes all rows and inserts the full list again.
Imports System.Data.SqlClient
Imports Melrilia_Tipos_SM.mTipos

Public Class oTIPOS_CONCEPTO_GANANCIAS
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        ' TIPO is a TINYINT key, so each enum value stored here must lie between 0 and 255, or the
        ' insert fails.
        Dim sqlcmd As String = "CREATE TABLE TIPOS_GANANCIAS " &
                               "(TIPO TINYINT NOT NULL, " &
                               "DESCRIPCION NVARCHAR(128), " &
                               "CONSTRAINT PK_TIPOS_CONCEPTO_GANANCIAS PRIMARY KEY CLUSTERED " &
                               "(TIPO))"
        Using cmd As New SqlCommand(sqlcmd, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        INICIALIZA(trs)
    End Sub

    ''' <summary>
    ''' Stores one type code with its description. Inserting a TIPO value that is already present
    ''' raises a primary key violation.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal tipo As TiposConceptoGananciaENUM, ByVal descripcion As String)
        Using cmd As New SqlCommand("INSERT INTO TIPOS_GANANCIAS (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Deleting first lets this reset run again on a table that already holds rows without hitting
    ''' the primary key. Because each listed enum member is inserted once, two members sharing one
    ''' numeric value would make the second insert fail.
    ''' </summary>
    Public Shared Sub INICIALIZA(ByVal trs As SqlTransaction)
        Using cmd As New SqlCommand("DELETE FROM TIPOS_GANANCIAS", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        INSERT(trs, TiposConceptoGananciaENUM.REMUNERACION_BRUTA, "REMUNERACION BRUTA")
        INSERT(trs, TiposConceptoGananciaENUM.REMUNERACION_NO_HABITUAL, "REMUNERACION NO HABITUAL")
        INSERT(trs, TiposConceptoGananciaENUM.SAC, "SAC")
        INSERT(trs, TiposConceptoGananciaENUM.SAC_NO_REMUNERATIVO, "SAC NO REMUNERATIVO")
        INSERT(trs, TiposConceptoGananciaENUM.HORAS_EXTRAS_GRAVADAS, "HORAS EXTRAS GRAVADAS")
        INSERT(trs, TiposConceptoGananciaENUM.GASTOS_DE_MOVILIDAD_Y_VIATICOS_GRAVADOS, "GASTOS DE MOVILIDAD Y VIATICOS GRAVADOS")
        INSERT(trs, TiposConceptoGananciaENUM.MATERIALES_DIDACTICOS_GRAVADOS, "MATERIALES DIDACTICOS GRAVADOS")

        ' The blank lines group the rows into taxable earnings, exempt earnings, and withholdings.
        ' The grouping exists only in this code, not in the stored data.
        INSERT(trs, TiposConceptoGananciaENUM.REMUNERACIONES_EXENTAS_EXCEPTO_HS_EXTRAS, "REMUNERACIONES EXENTAS EXCEPTO HS EXTRAS")
        INSERT(trs, TiposConceptoGananciaENUM.REMUNERACIONES_EXENTAS_HORAS_EXTRAS, "REMUNERACIONES EXENTAS HORAS EXTRAS")
        INSERT(trs, TiposConceptoGananciaENUM.GASTOS_DE_MOVILIDAD_Y_VIATICOS_EXENTOS, "GASTOS DE MOVILIDAD Y VIATICOS EXENTOS")
        INSERT(trs, TiposConceptoGananciaENUM.MATERIALES_DIDACTICOS_EXENTOS, "MATERIALES DIDACTICOS EXENTOS")

        INSERT(trs, TiposConceptoGananciaENUM.RETENCION_JUBILACION, "RETENCION JUBILACION")
        INSERT(trs, TiposConceptoGananciaENUM.RETENCION_OBRA_SOCIAL, "RETENCION OBRA SOCIAL")
        INSERT(trs, TiposConceptoGananciaENUM.RETENCION_SINDICAL, "RETENCION SINDICAL")
        INSERT(trs, TiposConceptoGananciaENUM.RETENCIONES_OTROS_OBLIGATORIOS, "RETENCIONES OTROS OBLIGATORIOS")
        ' NVARCHAR keeps accented characters such as the Ó in this description unchanged.
        INSERT(trs, TiposConceptoGananciaENUM.RETENCION_GANANCIAS_DEL_EJERCICIO, "RETENCIÓN GANANCIAS DEL EJERCICIO")
        INSERT(trs, TiposConceptoGananciaENUM.RETENCION_GANANCIAS_AJUSTE_EJERCICIO_ANTERIOR, "RETENCIÓN GANANCIAS DE AJUSTE DEL EJERCICIO ANTERIOR")
        INSERT(trs, TiposConceptoGananciaENUM.RETENCION_GANANCIAS_NO_DEDUCIBLE, "RETENCION GANANCIAS NO DEDUCIBLE RTGA")
        INSERT(trs, TiposConceptoGananciaENUM.RETENCION_GANANCIAS_EJERCICIO_ANTERIOR_NO_DEDUCIBLE, "RETENCION GANANCIAS EJERCICIO ANTERIOR NO DEDUCIBLE RTGAEJAN")
        INSERT(trs, TiposConceptoGananciaENUM.INCREMENTO_DEDUCCION_ESPECIAL_NO_COMPUTABLE_ANTICIPOS_RTGA, "INCREMENTO DEDUCCION ESPECIAL (NO COMPUTABLE EN ANTICIPOS - RTGA)")

    End Sub
End Class
