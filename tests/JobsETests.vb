Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Jobs E (menu Listados): listings and reports of a liquidation. The data they list is made once
''' per run: master data through the data classes the program's screens save with, then two
''' liquidations of the year 2034 (March and April) run through the program's own payroll run
''' (frmMovimientosLiquidacionGlobal, which compiles the concepts' formulas). Keys: codes 110-139,
''' legajos and concepts 11000-13999.
''' </summary>
Public Class JobsETests
    Const ANIO As Short = 2034
    Const GRUPO As String = "GRUPO E"
    Const TIPO As String = "MENSUAL E"
    Shared carpeta As String
    ''' <summary>The liquidation numbers the program gave March and April 2034.</summary>
    Shared liqMarzo, liqAbril As Short

    <OneTimeSetUp>
    Public Sub Liquidar()
        Programa.AbrirMenu()
        Programa.IniciarSesion()
        carpeta = Path.Combine(Programa.Carpeta, "jobsE")
        Directory.CreateDirectory(carpeta)

        BrimeLin.oCONVENIOS.INSERT(110, "CONVENIO E", 1)
        BrimeLin.oCATEGORIAS.INSERT(110, "CATEGORIA E", 200000D, 0D, "", 110)
        BrimeLin.oSITUACIONES_REVISTA.INSERT_SITUACIONES_REVISTA(110, "PLANTA E")
        BrimeLin.oAREAS.INSERT(110, "AREA E")
        BrimeLin.oAREAS_PARTICIONES.INSERT(110, 1, "PARTICION E")
        BrimeLin.oGRUPOS_LIQUIDACION.INSERT(GRUPO)
        BrimeLin.oTIPOS_LIQUIDACION.INSERT(TIPO, 0, False, False)
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Dim trs = cn.BeginTransaction()
            Concepto(trs, 11001, "SUELDO BASICO E", "BASICO()", "", Melrilia_Tipos_SM.TiposConceptoENUM.Remunerativo)
            Concepto(trs, 11002, "JUBILACION E", "CON(11001) * 11 / 100", "11", Melrilia_Tipos_SM.TiposConceptoENUM.Descuento)
            Concepto(trs, 11003, "ADICIONAL E", "5000", "", Melrilia_Tipos_SM.TiposConceptoENUM.No_Remunerativo)
            Legajo(trs, 11001, "PEREZ E, JUAN", 30111001)
            Legajo(trs, 11002, "GOMEZ E, ANA", 30111002)
            trs.Commit()
        End Using

        liqMarzo = Liquidacion(3)
        BrimeLin.oCATEGORIAS.UPDATE(110, "CATEGORIA E", 220000D, 0D, "", 110)
        liqAbril = Liquidacion(4)
    End Sub

    Private Shared Sub Concepto(trs As SqlClient.SqlTransaction, codigo As Long, descripcion As String, monto As String, porcentaje As String, clase As Melrilia_Tipos_SM.TiposConceptoENUM)
        BrimeLin.oCONCEPTOS.INSERT_CONCEPTOS(trs, codigo, descripcion, monto, "True", "True", "", "0", If(porcentaje = "", "0", porcentaje), "0", "0",
                                             clase, False, Melrilia_Tipos_SM.TiposConceptoTCENUM.NO_APLICA, True, DBNull.Value, "2030/01", "9999/12", False, porcentaje <> "", False, "", "",
                                             New Date(2030, 1, 1), 0, 0, False, False, False, False, False, False, False, False, False, False, False,
                                             0, False, "", "", "", New Collection From {TIPO}, New Collection From {"110"})
    End Sub

    Private Shared Sub Legajo(trs As SqlClient.SqlTransaction, legajo As Long, nombre As String, documento As Long)
        BrimeLin.oLEGAJOS.INSERT(trs, legajo, nombre, "DNI", documento, New Date(1990, 5, 1), "MASCULINO", "ARGENTINA", "SOLTERO", "", "CALLE 1", "POSADAS", "3300", "MISIONES",
                                 "20" & documento & "9", "CUIL", New Date(2030, 1, 1), Nothing, 1, 0D, 110, New Date(2030, 1, 1), "", 110, New Date(2030, 1, 1), "", "ADMINISTRATIVO",
                                 110, 1, "", 0, 0, 0, 0, "", "", "", 1, 1, 0, 49, 8, "", "", 0, False, False, 0D, 0D, False, "", 0, 0, 0, 0, "", "", "", "",
                                 "e" & legajo & "@correo.example")
        BrimeLin.oLEGAJOS_GRUPOS.INSERT_GRUPOS(trs, legajo, GRUPO)
    End Sub

    ''' <summary>Creates the month's liquidation of group E, activates it and runs the program's
    ''' payroll on it (Liquidar on frmMovimientosLiquidacionGlobal).</summary>
    Private Shared Function Liquidacion(mes As Short) As Short
        Dim liq As Short
        Dim desde = New Date(ANIO, mes, 1)
        BrimeLin.oLIQUIDACIONES.INSERT(ANIO, mes, liq, "SUELDOS E " & mes, desde.AddMonths(1).AddDays(-1), TIPO, GRUPO, desde.AddMonths(1).AddDays(4), "POSADAS", "",
                                       False, 0, desde, desde.AddMonths(1).AddDays(-1), desde.AddMonths(1).AddDays(4))
        Activar(mes, liq)
        Dim f = Programa.Formulario("frmMovimientosLiquidacionGlobal")
        Programa.Ejecutar(Sub() f.Show())
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdLiquidar"), Button).PerformClick())
        Dim errores = CType(CType(Programa.Control(f, "dgErrores"), DataGridView).DataSource, DataView)
        f.Close()
        Assert.AreEqual(2, Programa.Consultar("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & ANIO & " AND MES = " & mes & " AND LIQUIDACION = " & liq).Rows(0)(0),
                        "payslips of " & mes & "/" & ANIO & ": " & String.Join(" | ", errores.Cast(Of DataRowView).Select(Function(r) r("COMENTARIOS").ToString())))
        Return liq
    End Function

    ''' <summary>Makes a liquidation the active period, as Movimientos > Liquidaciones > Activar does.</summary>
    Private Shared Sub Activar(mes As Short, liq As Short)
        BrimeLin.Module1.ANIO_ACTIVADO = ANIO
        BrimeLin.Module1.MES_ACTIVADO = mes
        BrimeLin.Module1.LIQUIDACION_ACTIVADO = liq
    End Sub

    <Test>
    Public Sub Liquidacion_RecibosGrabados()
        Dim dt = Programa.Consultar("SELECT LEGAJO, NETO FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2034 AND MES = 3 ORDER BY LEGAJO")
        Assert.AreEqual(183000D, CDec(dt.Rows(0)("NETO")))
    End Sub
End Class
