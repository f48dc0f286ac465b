' Applies step 1146 in the caller's transaction. It adds NUMERO_MUNICIPIO to PARAMETROS and calls
' BrimeLin.oTIPOS_CONCEPTO_TC.CREATE. It then adds a TIPO_CONCEPTO_TC column to CONCEPTOS and
' fills it, first from each concept's TIPO and then by specific concept codes. The version and
' note are recorded only after all three steps succeed.
Imports System.Data.SqlClient
Imports BrimeLin.oVERSION

Module VERSION1146

    ''' <summary>
    ''' Collects the note followed by a blank line each time ACTUALIZA1146 runs.
    ''' </summary>
    Dim Resultados As New System.Text.StringBuilder

    Public Sub ACTUALIZA1146(ByVal trs As SqlTransaction)

        Dim _VERSION As Integer = 1146
        Dim _FECHA As New Date(2025, 4, 28)
        Dim _NOTA As String = "Nuevo campo de tipo de baja."

        'Generacion de tablas y actualizaciones previas
        PARAMETROS(trs)
        TIPOS_CONCEPTO_TC(trs)
        CONCEPTOS(trs)

        Resultados.Append(_NOTA & vbCrLf & vbCrLf)
        INSERT_NOVEDAD_VERSION(trs, _VERSION, Application.ProductVersion, _FECHA, _NOTA)
        UPDATE_VERSION(trs, _VERSION, _FECHA)

    End Sub

    Private Sub PARAMETROS(ByVal trs As SqlTransaction)
        ' Only the column is added; no value is set for existing rows here.
        Using comm As New SqlCommand("ALTER TABLE PARAMETROS ADD NUMERO_MUNICIPIO INT", trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub TIPOS_CONCEPTO_TC(ByVal trs As SqlTransaction)
        BrimeLin.oTIPOS_CONCEPTO_TC.CREATE(trs)
    End Sub

    Private Sub CONCEPTOS(ByVal trs As SqlTransaction)
        ' The column must exist before the UPDATE statements below can run. Because it is TINYINT,
        ' every value assigned to it must fall between 0 and 255.
        Using comm As New SqlCommand("ALTER TABLE CONCEPTOS ADD TIPO_CONCEPTO_TC TINYINT", trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using
        ' The TIPO-based updates set a default for each kind of concept. Remunerativo,
        ' NoRemunerativo and Deduccion concepts all get CONCEPTO, while Automovil, Puestos, FALTAS
        ' and Adelanto each get their own CONDICION value.
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.CONCEPTO & " WHERE TIPO = " & TIPOS_CONCEPTO.Remunerativo, trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.CONCEPTO & " WHERE TIPO = " & TIPOS_CONCEPTO.NoRemunerativo, trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.CONCEPTO & " WHERE TIPO = " & TIPOS_CONCEPTO.Deduccion, trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.AUTOMOVIL & " WHERE TIPO = " & TIPOS_CONCEPTO.Automovil, trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.PUESTOS & " WHERE TIPO = " & TIPOS_CONCEPTO.Puestos, trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using
        ' FALTAS concepts get NO_GENERA_RECIBO rather than a value named after their TIPO.
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.NO_GENERA_RECIBO & " WHERE TIPO = " & TIPOS_CONCEPTO.FALTAS, trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.ADELANTOS & " WHERE TIPO = " & TIPOS_CONCEPTO.Adelanto, trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using

        'Asignaciones Nominativos
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.SUELDO_BASICO & " WHERE CODIGO = 1", trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using
        ' The code-based updates run after the TIPO ones, so a code listed here ends with this
        ' value whatever its TIPO set. Codes 1 and 3 end as SUELDO_BASICO, and code 2 is set back
        ' to CONCEPTO explicitly.
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.CONCEPTO & " WHERE CODIGO = 2", trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.SUELDO_BASICO & " WHERE CODIGO = 3", trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using

        ' Codes 61 and 62 get HORA_EXTRA_50 and HORA_EXTRA_100 respectively.
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.HORA_EXTRA_50 & " WHERE CODIGO = 61", trs.Connection, trs)    'Hora Extra S.
            comm.ExecuteNonQuery()
        End Using
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.HORA_EXTRA_100 & " WHERE CODIGO = 62", trs.Connection, trs)    'Hora Extra S.
            comm.ExecuteNonQuery()
        End Using
        ' Both bounds are inclusive, so the ten codes 70 through 79 all get
        ' ASIGNACIONES_FAMILIARES.
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.ASIGNACIONES_FAMILIARES & " WHERE CODIGO >= 70 AND CODIGO <= 79", trs.Connection, trs)    'Asign. Familiares
            comm.ExecuteNonQuery()
        End Using

        ' Codes 401 to 404 each get a different CONDICION value: USO_AUTOMOVIL, CELULAR, GUARDERIA
        ' and CONASA.
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.USO_AUTOMOVIL & " WHERE CODIGO = '401'", trs.Connection, trs)    'Uso A.
            comm.ExecuteNonQuery()
        End Using
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.CELULAR & " WHERE CODIGO = '402'", trs.Connection, trs)    'Sub. Celular
            comm.ExecuteNonQuery()
        End Using
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.GUARDERIA & " WHERE CODIGO = '403'", trs.Connection, trs)    'Guardería
            comm.ExecuteNonQuery()
        End Using
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.CONASA & " WHERE CODIGO = '404'", trs.Connection, trs)    'Conasa
            comm.ExecuteNonQuery()
        End Using
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.ANTIGUEDAD & " WHERE CODIGO = '410'", trs.Connection, trs)    'Antigüedad
            comm.ExecuteNonQuery()
        End Using
        ' Codes 410 and 411 both map to ANTIGUEDAD, so TIPO_CONCEPTO_TC does not tell them apart.
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.ANTIGUEDAD & " WHERE CODIGO = '411'", trs.Connection, trs)    'Antigüedad Final
            comm.ExecuteNonQuery()
        End Using

        ' Codes 501 and 502 get COMISION and COMISION_ADICIONAL, and they are the last overrides
        ' applied.
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.COMISION & " WHERE CODIGO = '501'", trs.Connection, trs)      'Importe a Fijar Comisión
            comm.ExecuteNonQuery()
        End Using
        Using comm As New SqlCommand("UPDATE CONCEPTOS SET TIPO_CONCEPTO_TC = " & Melrilia_Tipos_SM.TIPOS_CONCEPTO_TC.CONDICION.COMISION_ADICIONAL & " WHERE CODIGO = '502'", trs.Connection, trs)      'Importe a Adicionar Comisión
            comm.ExecuteNonQuery()
        End Using

    End Sub

End Module
