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

    ''' <summary>Opens a Listados menu item's form (an MDI child of frmMenu).</summary>
    Private Shared Function Abrir(item As String, formulario As String) As Form
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), item).PerformClick())
        Dim f = Programa.Hijo(formulario)
        Assert.IsNotNull(f, item & " opened no " & formulario)
        Return f
    End Function

    ''' <summary>Clicks a button or toolbar button of a form by name, answering what it opens.</summary>
    Private Shared Sub Clic(f As Form, nombre As String, Optional dialogo As Action(Of Form) = Nothing, Optional respuestas As DialogResult() = Nothing)
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub()
                              Dim c = f.Controls.Find(nombre, True)
                              If c.Length > 0 Then CType(c(0), Button).PerformClick() Else Programa.Item(f, nombre).PerformClick()
                          End Sub, dialogo, respuestas)
    End Sub

    ''' <summary>Answers the save/open file dialog (Mono's own) with a file of the try's folder.</summary>
    Private Shared Function Archivo(nombre As String) As Action(Of Form)
        Return Sub(f)
                   Dim dialogo = f.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                   Dim campo = Function(n As String) GetType(FileDialog).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialogo)
                   CType(campo("fileNameComboBox"), ComboBox).Text = Path.Combine(carpeta, nombre)
                   CType(campo("openSaveButton"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Every non-empty cell of a workbook's first sheet, row by row, as "text|text|…".</summary>
    Private Shared Function Celdas(nombre As String) As String
        Using libro As New ClosedXML.Excel.XLWorkbook(Path.Combine(carpeta, nombre))
            Return String.Join(vbLf, libro.Worksheet(1).RowsUsed().Select(Function(r) String.Join("|", r.CellsUsed().Select(Function(c) c.GetFormattedString()))))
        End Using
    End Function

    ''' <summary>What the report viewer shows (frmReportesViewer's Crystal viewer).</summary>
    Private Shared Function Visor() As String
        Dim v = Programa.Formulario("frmReportesViewer")
        Return Programa.Control(v, "txtInforme").Text & vbLf & String.Join(vbLf, v.Controls.Find("tabTablas", True).Cast(Of TabControl).First().TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
    End Function

    <Test>
    Public Sub E03_Areas_Excel()
        Dim f = Abrir("AreasToolStripMenuItem1", "frmListadosArchivosAreas")
        Clic(f, "ExportarExcelToolStripButton", Archivo("areas.xlsx"))
        StringAssert.Contains("110|AREA E", Celdas("areas.xlsx"))
        CollectionAssert.Contains(Programa.Mensajes, "Proceso concluído.")
        f.Close()
    End Sub
End Class
