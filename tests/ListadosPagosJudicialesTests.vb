Imports System.IO
Imports System.Windows.Forms
Imports BrimeLin

''' <summary>
''' Listados > Listado de pagos por ventanilla (per month) and Lista de acreditación Judiciales nueva
''' banca por liquidación. Data made once through the program's data classes (keys: codes 208-211,
''' legajos and concepts 27000-27999, year 2042): two employees, a judicial concept, the counter
''' payments of May and June 2042 and the judicial withholdings of May's liquidations 1 and 2.
''' </summary>
Public Class ListadosPagosJudicialesTests
    ''' <summary>
    ''' These are the year and judicial concept code shared by the setup and the expected listings.
    ''' </summary>
    Const ANIO As Short = 2042
    Const EMBARGO As Integer = 27001

    <OneTimeSetUp>
    Public Sub Preparar()
        Programa.AbrirMenu()
        Programa.IniciarSesion()
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Dim trs = cn.BeginTransaction()
            For Each l In {27001L, 27002L}
                ' The CUIL is built as "20", the document number and "9", so legajo 27001 gives
                ' 20300270019, the value the listing shows.
                oLEGAJOS.INSERT(trs, l, If(l = 27001, "ACOSTA PJ, ANA", "BRITEZ PJ, LUIS"), "DNI", 30000000 + l, New Date(1990, 5, 1), "MASCULINO", "ARGENTINA", "SOLTERO", "", "CALLE 1", "POSADAS", "3300", "MISIONES",
                                "20" & (30000000 + l) & "9", "CUIL", New Date(2040, 1, 1), Nothing, 1, 0D, 208, New Date(2040, 1, 1), "", 208, New Date(2040, 1, 1), "", "ADMINISTRATIVO",
                                208, 1, "", 0, 0, 0, 0, "", "", "", 1, 1, 0, 49, 8, "", "", 0, False, False, 0D, 0D, False, "", 0, 0, 0, 0, "", "", "", "", "pj" & l & "@correo.example")
            Next
            ' The embargo concept carries the court name JUZGADO PJ and the account
            ' 4-208-0002708-1, which the judicial listing and the exported file both repeat.
            oCONCEPTOS.INSERT_CONCEPTOS(trs, EMBARGO, "EMBARGO PJ", "Importe()", "True", "True", "", "0", "0", "0", "0", CType(7, Melrilia_Tipos_SM.TiposConceptoENUM), False, Melrilia_Tipos_SM.TiposConceptoTCENUM.OTROS_DESCUENTOS, True, DBNull.Value, "0000/00", "9999/99", False, False, False, "", "", Date.Now, 0, 0,
                                        False, False, False, False, False, False, False, False, False, False, False, 0, False, "JUZGADO PJ", "4-208-0002708-1", "", New Collection, New Collection)
            ' As the payroll stores them: 27001 withholds in liquidations 1 and 2 of May, 27002 in 1.
            For Each r In {(1S, 27001L, 1000D), (1S, 27002L, 2500D), (2S, 27001L, 700D)}
                ' Each tuple is liquidation, legajo and amount, all in May 2042, and the amount
                ' fills two of the line's value arguments.
                oLIQUIDACIONES_RECIBOS_CONCEPTOS.INSERT_LIQUIDACIONES_RECIBOS_CONCEPTOS(trs, ANIO, 5, r.Item1, r.Item2, EMBARGO, "EMBARGO PJ", "7", r.Item3, 0D, 0D, 0D, r.Item3, False, False, False, 0, False, 1, 1, 1, 1, 1, 1, 1)
            Next
            ' Legajos, concept and payslip lines are committed together, while the payments below
            ' go through their own inserts.
            trs.Commit()
        End Using
        ' Movimientos > Pagos por ventanilla: a list of May with two payments, one of June.
        oLIQUIDACIONES_PAGOS1.INSERT(ANIO, 5, 1, 1, 1, New Date(ANIO, 5, 20), Melrilia_Tipos_SM.TiposPagoSueldoENUM.PAGO_A_CUENTA, "VENTANILLA MAYO PJ")
        ' May's list holds two payments, 1500 and 2250.50.
        oLIQUIDACIONES_PAGOS2.INSERT(ANIO, 5, 1, 1, 27001, 1500D, "")
        oLIQUIDACIONES_PAGOS2.INSERT(ANIO, 5, 1, 1, 27002, 2250.5D, "")
        ' June's list holds 999 for 27001, which the May listing must leave out.
        oLIQUIDACIONES_PAGOS1.INSERT(ANIO, 6, 1, 1, 1, New Date(ANIO, 6, 20), Melrilia_Tipos_SM.TiposPagoSueldoENUM.ANTICIPO, "VENTANILLA JUNIO PJ")
        oLIQUIDACIONES_PAGOS2.INSERT(ANIO, 6, 1, 1, 27001, 999D, "")
    End Sub

    Private Shared Function Abrir(item As String, formulario As String) As Form
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), item).PerformClick())
        Dim f = Programa.Hijo(formulario)
        ' A failed lookup names both the menu item and the expected form.
        Assert.IsNotNull(f, item & " opened no " & formulario)
        Return f
    End Function

    Private Shared Function Renglones(dg As DataGridView) As String()
        ' FormattedValue gives each cell as the grid shows it, so amounts keep their display
        ' formatting, such as 1.500,00.
        Return dg.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.FormattedValue))).ToArray()
    End Function

    <Test>
    Public Sub PagosPorVentanillaDelMes_ConSuTotal()
        Dim f = Abrir("ListadosMovimientosMensualPaogsVentanillaToolStripMenuItem11", "frmListados_movimientos_mensual_pagos")
        Programa.Control(f, "txtPeriodo").Text = "2042/05"
        Dim filas As String() = Nothing, total = ""
        ' Pantalla opens a result dialog. The callback reads its grid and total and closes it so
        ' that the click can return.
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "PantallaToolStripButton"), ToolStripButton).PerformClick(),
                          Sub(d)
                              filas = Renglones(CType(Programa.Control(d, "dg"), DataGridView))
                              total = Programa.Control(d, "txtTotal_importe").Text
                              d.Close()
                          End Sub)
        f.Close()
        ' Only May's two payments appear, in legajo order, and June's 999 is absent.
        Assert.AreEqual({"27001|ACOSTA PJ, ANA|20300270019|1|VENTANILLA MAYO PJ|PAGO A CUENTA|1.500,00",
                         "27002|BRITEZ PJ, LUIS|20300270029|1|VENTANILLA MAYO PJ|PAGO A CUENTA|2.250,50"}, filas, String.Join(" | ", Programa.Mensajes))
        ' The total is 1500 + 2250.50 = 3750.50.
        Assert.AreEqual("3.750,50", total)
    End Sub

    <Test>
    Public Sub JudicialesPorLiquidacion_ListaTxtXlsxEImpresion()
        Dim f = Abrir("ListadosExportarRetencionJudiciaMensuallNuevaBancaToolStripMenuItem11", "frmMovimientosListasAcreditacionJudiciales")
        ' The -01 suffix selects liquidation 1 of May 2042.
        Programa.Control(f, "txtPeriodo").Text = "2042/05-01"
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ProcesarToolStripButton"), ToolStripButton).PerformClick())
        ' Liquidation 2's 700 of ACOSTA is left out.
        Assert.AreEqual({"1|27001|ACOSTA PJ, ANA|4-208-0002708-1||JUZGADO PJ|1.000,00|27001|EMBARGO PJ",
                         "2|27002|BRITEZ PJ, LUIS|4-208-0002708-1||JUZGADO PJ|2.500,00|27001|EMBARGO PJ"}, Renglones(CType(Programa.Control(f, "dg"), DataGridView)), String.Join(" | ", Programa.Mensajes))

        Dim txt = Path.Combine(Programa.Carpeta, "LISTA JU 2042-05-01.TXT")
        ' ElegirArchivo answers the save dialog with the given path.
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ExportarToolStripButton"), ToolStripButton).PerformClick(), Programa.ElegirArchivo(txt))
        ' The first line's tab-separated fields are the order number, an empty field, the court
        ' name padded to 64, the account, an empty field, the amount with a dot and two decimals,
        ' and a final empty field.
        Assert.AreEqual({"1", "", "JUZGADO PJ".PadRight(64), "4-208-0002708-1", "", "1000.00", ""}, File.ReadAllLines(txt)(0).Split(ControlChars.Tab), String.Join(" | ", Programa.Mensajes))
        ' Field 5 of each line holds one amount, so the file has exactly the two rows of
        ' liquidation 1.
        Assert.AreEqual({"1000.00", "2500.00"}, File.ReadAllLines(txt).Select(Function(l) l.Split(ControlChars.Tab)(5)).ToArray())

        Dim xlsx = Path.Combine(Programa.Carpeta, "LISTA JU 2042-05-01.XLSX")
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "GenerarXSLXToolStripButton1"), ToolStripButton).PerformClick(), Programa.ElegirArchivo(xlsx))
        ' The first message box must be the completion notice.
        Assert.AreEqual("Exportación concluída.", Programa.Mensajes.FirstOrDefault(), String.Join(" | ", Programa.Mensajes))
        Using libro As New ClosedXML.Excel.XLWorkbook(xlsx)
            Dim hoja = libro.Worksheet(1)
            ' Row 5 holds the title and row 8 the list's period. Row 11 holds the second employee,
            ' with the name in column 3 and the amount in column 7.
            Assert.AreEqual({"LISTA DE ACREDITACION POR LIQUIDACION", "LISTA : 2042-05-01", "BRITEZ PJ, LUIS", "2500"},
                            {hoja.Cell(5, 1).GetString(), hoja.Cell(8, 1).GetString(), hoja.Cell(11, 3).GetString(), hoja.Cell(11, 7).GetString()})
        End Using

        ' Printing opens the report viewer, whose txtInforme names the report and the selected
        ' period.
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ImprimirToolStripButton1"), ToolStripButton).PerformClick())
        f.Close()
        ' The viewer is fetched by name with Formulario after the list form has been closed.
        Dim v = Programa.Formulario("frmReportesViewer")
        Dim informe = Programa.Control(v, "txtInforme").Text
        v.Close()
        StringAssert.Contains("crMovimientosListasAcreditacionJudicialesLiquidacion", informe)
        StringAssert.Contains("2042-05-01", informe)
    End Sub

End Class
