Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports BrimeLin

''' <summary>
''' Start: the main window's status bar, the database upgrade steps (VERSION*.vb) run at
''' start on a database set back to an older version, and Herramientas > Actualización tablas
''' Ganancias 09/2024. The upgrades and the 2024 tables are tried on databases of the test's own, so
''' the suite's database keeps its tables.
''' </summary>
Public Class InicioActualizacionTests
    <Test>
    Public Sub Inicio_LaBarraDeEstadoMuestraFechaEmpresaYPeriodo()
        Dim barra = Programa.AbrirMenu().Controls.OfType(Of StatusStrip)().First()
        Assert.AreEqual(Format(Date.Today, "dd/MM/yyyy"), barra.Items("FechaToolStripStatusLabel").Text)
        Assert.AreEqual(oORGANIZACION.SELECT_PARAMETROS_NOMBRE(), barra.Items("EmpresaToolStripStatusLabel").Text)
        ' With no period remembered (the suite's start), or the one another test activated since.
        If ANIO_ACTIVADO = 0 Then
            Assert.AreEqual("Período no seleccionado", barra.Items("PeriodoToolStripStatusLabel").Text)
        Else
            StringAssert.StartsWith(ANIO_ACTIVADO & "/" & Format(MES_ACTIVADO, "00") & "-" & LIQUIDACION_ACTIVADO & "-", barra.Items("PeriodoToolStripStatusLabel").Text)
        End If
    End Sub

    ''' <summary>The database as the steps above version found it: their columns, rows and version undone.</summary>
    <TestCase(1151), TestCase(1147)>
    Public Sub Inicio_ActualizaUnaBaseDeUnaVersionAnterior(version As Integer)
        BasePropia()
        Exec("DELETE TIPOS_FORMATO_RECIBO")
        Exec("INSERT INTO DEJOS_TAB_PORC (CODIGO, COD_LEY, JU_AP) VALUES (1, 1, 16)")
        If version < 1150 Then Exec("ALTER TABLE PARAMETROS DROP COLUMN CONFIGURACIONES")
        If version < 1149 Then Exec("ALTER TABLE PARAMETROS DROP COLUMN MAIL_ARCHIVOS_LIQUIDACION")
        Exec("UPDATE VERSION SET VERSION = " & version)
        Iniciar()

        CollectionAssert.IsEmpty(Programa.Mensajes)
        Assert.AreEqual(1152, oVERSION.SELECT_VERSION())
        CollectionAssert.AreEqual(Enumerable.Range(version + 1, 1152 - version), Programa.Consultar("SELECT VERSION_BASE FROM NOVEDAD_VERSION ORDER BY VERSION_BASE").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
        Assert.AreEqual(7, Programa.Consultar("SELECT COUNT(*) FROM TIPOS_FORMATO_RECIBO").Rows(0)(0))
        Assert.AreEqual(If(version < 1151, 17.75D, 16D), Programa.Consultar("SELECT JU_AP FROM DEJOS_TAB_PORC WHERE CODIGO = 1 AND COD_LEY = 1").Rows(0)(0))
        Assert.AreEqual(2, Programa.Consultar("SELECT MAIL_ARCHIVOS_LIQUIDACION, CONFIGURACIONES FROM PARAMETROS").Columns.Count)
    End Sub

    ''' <summary>Set back to 1147 with the column of step 1149 left: that step fails and the start undoes step 1148 too.</summary>
    <Test>
    Public Sub Inicio_UnPasoQueFallaDeshaceLaActualizacionYLoInforma()
        BasePropia()
        Exec("DELETE TIPOS_FORMATO_RECIBO")
        Exec("UPDATE VERSION SET VERSION = 1147")
        Iniciar()

        StringAssert.Contains("MAIL_ARCHIVOS_LIQUIDACION", Programa.Mensajes.Single())
        Assert.AreEqual(1147, oVERSION.SELECT_VERSION())
        Assert.AreEqual(0, Programa.Consultar("SELECT COUNT(*) FROM TIPOS_FORMATO_RECIBO").Rows(0)(0))
        Assert.AreEqual(0, Programa.Consultar("SELECT COUNT(*) FROM NOVEDAD_VERSION").Rows(0)(0))
    End Sub

    <Test>
    Public Sub GananciasSeptiembre2024_ConSiReemplazaLasTablasDe2024()
        Ganancias2024(DialogResult.Yes)
        Assert.AreEqual("Proceso concluído.", Programa.Mensajes.Last())
        Assert.AreEqual(5D, Programa.Consultar("SELECT GASTOS_MEDICOS FROM GANANCIAS_TOPES_ANUALES WHERE EJERCICIO = '2024'").Rows(0)(0))
        Assert.AreEqual(12, Programa.Consultar("SELECT COUNT(*) FROM GANANCIAS_DEDUCCIONES WHERE PERIODO LIKE '2024/%'").Rows(0)(0))
        Assert.AreEqual(772758.75D, Programa.Consultar("SELECT MINIMO FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = '2024/03' AND TABLA = 1").Rows(0)(0))
        Assert.AreEqual(20000D, Programa.Consultar("SELECT INTERESES_HIPOTECARIOS FROM GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = '2024/07'").Rows(0)(0))
        Assert.AreEqual(108, Programa.Consultar("SELECT COUNT(*) FROM GANANCIAS_ESCALA90 WHERE PERIODO LIKE '2024/%'").Rows(0)(0))
        Assert.AreEqual(100000D, Programa.Consultar("SELECT HASTA FROM GANANCIAS_ESCALA90 WHERE PERIODO = '2024/01' AND RENGLON = 1").Rows(0)(0))
        ' Only the tables: no version recorded.
        Assert.AreEqual(1152, oVERSION.SELECT_VERSION())
        Assert.AreEqual(0, Programa.Consultar("SELECT COUNT(*) FROM NOVEDAD_VERSION").Rows(0)(0))
    End Sub

    <Test>
    Public Sub GananciasSeptiembre2024_ConNoNoCambiaNada()
        Ganancias2024(DialogResult.No)
        Assert.AreEqual(1, Programa.Mensajes.Count)
        Assert.AreEqual(0, Programa.Consultar("SELECT COUNT(*) FROM GANANCIAS_TOPES_ANUALES WHERE EJERCICIO = '2024'").Rows(0)(0))
        Assert.AreEqual(1, Programa.Consultar("SELECT COUNT(*) FROM GANANCIAS_ESCALA90 WHERE PERIODO LIKE '2024/%'").Rows(0)(0))
    End Sub

    ''' <summary>The Herramientas item answered with respuesta, on a database of its own holding an old 2024 bracket.</summary>
    Private Shared Sub Ganancias2024(respuesta As DialogResult)
        Programa.IniciarSesion()
        BasePropia()
        Exec("INSERT INTO GANANCIAS_ESCALA90 (PERIODO, RENGLON, HASTA, MONTO, PORCENTAJE, EXCEDENTE) VALUES ('2024/01', 1, 1, 0, 5, 0)")
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "ActualizacionTablasGanancias092024ToolStripMenuItem").PerformClick(), Nothing, {respuesta})
        StringAssert.StartsWith("Este proceso reemplaza las tablas de Ganancias 2024", Programa.Mensajes.First())
    End Sub

    Private Shared suite As String

    ''' <summary>Points the program at a new database (made from the shipped schema and seed) until the test ends.</summary>
    Private Shared Sub BasePropia()
        Programa.AbrirMenu()
        suite = CONFIG_BASE_SUELDOS
        CONFIG_BASE_SUELDOS = StandIn.NewDatabase("SUELDOS")
    End Sub

    <TearDown>
    Public Sub VolverALaBaseDeLaSuite()
        If suite IsNot Nothing Then CONFIG_BASE_SUELDOS = suite : suite = Nothing
    End Sub

    ''' <summary>What the start does with the chosen database, as Programa.AbrirMenu does it after SeleccionaEmpresa.</summary>
    Private Shared Sub Iniciar()
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() Programa.SM.GetType("SM.Module1").GetMethod("ActualizarBaseDeDatos").Invoke(Nothing, Nothing))
    End Sub

    Private Shared Sub Exec(sql As String)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using c As New SqlCommand(sql, cn)
                c.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
