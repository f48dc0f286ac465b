' Each run names a database that does not exist yet, so the stand-in creates it from
' 009_SM/database/*.sql; then every main area is read and written through the program's own classes,
' and a missing table or column makes the statement, and the test, fail.
<TestFixture>
Public Class DatabaseTests

    ''' <summary>The settings of the program's own start (Programa.AbrirMenu), if it came first: given back at the end.</summary>
    Private anterior As String()

    ''' <summary>
    ''' Runs once before any test of the fixture. It keeps the five globals in the array order that
    ''' Desconectar reads back, then points the program at a new database on the StandIn server.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub Conectar()
        StandIn.EnsureRunning()
        ' The index order (server, database, login, password, program user) is the contract with
        ' Desconectar. Changing one side without the other restores the wrong global.
        anterior = {BrimeLin.Module1.CONFIG_SERVIDOR_INSTANCIA, BrimeLin.Module1.CONFIG_BASE_SUELDOS, BrimeLin.Module1.CONFIG_USUARIO, BrimeLin.Module1.CONFIG_CONTRASENIA, BrimeLin.Module1.USUARIO}
        BrimeLin.Module1.CONFIG_SERVIDOR_INSTANCIA = StandIn.Servidor
        ' The "N" format gives 32 hex digits with no hyphens, so every run gets a fresh name made
        ' only of letters, digits and underscore.
        BrimeLin.Module1.CONFIG_BASE_SUELDOS = "SUELDOS_" & Guid.NewGuid().ToString("N")
        BrimeLin.Module1.CONFIG_USUARIO = "sa"
        BrimeLin.Module1.CONFIG_CONTRASENIA = "SmStandIn.2026"
        BrimeLin.Module1.USUARIO = "ADMIN"
    End Sub

    ''' <summary>
    ''' Runs once after the last test and puts back each saved value by the same index used in
    ''' Conectar.
    ''' </summary>
    <OneTimeTearDown>
    Public Sub Desconectar()
        BrimeLin.Module1.CONFIG_SERVIDOR_INSTANCIA = anterior(0)
        BrimeLin.Module1.CONFIG_BASE_SUELDOS = anterior(1)
        BrimeLin.Module1.CONFIG_USUARIO = anterior(2)
        BrimeLin.Module1.CONFIG_CONTRASENIA = anterior(3)
        BrimeLin.Module1.USUARIO = anterior(4)
    End Sub

    <Test>
    Public Sub AdministradorSembradoIngresaConSuClaveYTieneLosPermisos()
        ' Both calls use the same user, so the pair shows that UsuarioValido compares the password
        ' and does not just look the user up.
        Assert.IsTrue(QuaneVan.mSeguridad.UsuarioValido("ADMIN", "admin"))
        Assert.IsFalse(QuaneVan.mSeguridad.UsuarioValido("ADMIN", "otra"))
        Assert.IsTrue(QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO("ADMIN", "SUELDOS", "PERSONAL", "LEGAJOS"))
        Assert.IsTrue(QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR("ADMIN", "SUELDOS", "MOVIMIENTOS", "LIQUIDACIONES"))
        ' The version row left by the creation scripts must read 1152, the number the other start
        ' tests also expect.
        Assert.AreEqual(1152, BrimeLin.oVERSION.SELECT_VERSION())
    End Sub

    <Test>
    Public Sub ParametrosSeLeenYSeGrabanEnLaUnicaFila()
        Assert.AreEqual(1, CInt(BrimeLin.oPARAMETROS.SELECT_PARAMETROS_FORMATO_RECIBO()))
        ' Writing and then reading through the same class shows that the update and the select
        ' touch the same single row.
        BrimeLin.oPARAMETROS.UPDATE_MAIL_DESTINO("rrhh@example.com")
        Assert.AreEqual("rrhh@example.com", BrimeLin.oPARAMETROS.SELECT_MAIL_DESTINO())
    End Sub

    <Test>
    Public Sub LegajoNuevoSeGrabaYSeLee()
        ' NUEVO_LEGAJO is read before the insert so that the same number can be used for the new
        ' row.
        Dim legajo As Long = BrimeLin.oLEGAJOS.NUEVO_LEGAJO()
        Using cn As New System.Data.SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using trs = cn.BeginTransaction()
                BrimeLin.oLEGAJOS.INSERT(trs, legajo, "PEREZ, JUAN", "DNI", 20123456, #5/4/1990#, "MASCULINO", "ARGENTINA",
                                         "SOLTERO", "", "SAN MARTIN 100", "NEUQUEN", "8300", "NEUQUEN", "20201234563", "CUIL",
                                         #3/1/2024#, Nothing, 1, 0D, 1, Nothing, "", 1, Nothing, "", "MENSUALIZADO", 1, 1, "",
                                         1, 1, 95, 1, "", "", "", 1, 1, 0, 49, 8, "", "", 1, False, False, 0D, 0D, False, "",
                                         3, 1, 0, 0, "", "", "", "", "jperez@example.com")
                ' INSERT only writes inside the caller's transaction. Disposing an uncommitted
                ' SqlTransaction rolls it back, so without Commit the reads below would find
                ' nothing.
                trs.Commit()
            End Using
        End Using
        Assert.AreEqual("PEREZ, JUAN", BrimeLin.oLEGAJOS.SELECT_NOMBRE(legajo))
        ' The next number follows the stored rows: if the first call gave 1, after this insert it
        ' must give 2.
        Assert.AreEqual(legajo + 1, BrimeLin.oLEGAJOS.NUEVO_LEGAJO())
    End Sub

    <Test>
    Public Sub ConceptoNuevoSeGrabaYSeLee()
        Using cn As New System.Data.SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using trs = cn.BeginTransaction()
                BrimeLin.oCONCEPTOS.INSERT_CONCEPTOS(trs, 1, "SUELDO BASICO", "IMPORTE", "SI", "SI", "", "0", "0", "0", "0",
                                                     Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.REMUNERATIVO, True,
                                                     Melrilia_Tipos_SM.mTipos.TiposConceptoTCENUM.BASICO, True, DBNull.Value,
                                                     "0000/00", "9999/99", False, False, False, "", "", Date.Today,
                                                     Melrilia_Tipos_SM.mTipos.TiposDejosEnum.Ninguno, 0,
                                                     True, False, False, False, False, False, False, False, False, False, False,
                                                     Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_BRUTA, False,
                                                     "", "", "", New Collection, New Collection)
                ' Same pattern as the legajo: the class writes inside the caller's transaction,
                ' and only Commit makes the row visible to EXISTE and SELECT_DESCRIPCION.
                trs.Commit()
            End Using
        End Using
        Assert.IsTrue(BrimeLin.oCONCEPTOS.EXISTE(1))
        Assert.AreEqual("SUELDO BASICO", BrimeLin.oCONCEPTOS.SELECT_DESCRIPCION(1))
    End Sub

    <Test>
    Public Sub LiquidacionNuevaTomaElNumeroSiguienteDelMes()
        Dim primera As Short, segunda As Short
        ' The third argument is filled by INSERT with the number it assigns. Both calls pass the
        ' same year and month, so the first gets 1 and the second 2, even though their dates
        ' differ.
        BrimeLin.oLIQUIDACIONES.INSERT(2025, 11, primera, "MENSUAL NOVIEMBRE", #11/30/2025#, "MENSUAL", "TODOS",
                                       #11/30/2025#, "NEUQUEN", "", False, 0, #11/1/2025#, #11/30/2025#, #12/5/2025#)
        BrimeLin.oLIQUIDACIONES.INSERT(2025, 11, segunda, "SAC", #12/18/2025#, "MENSUAL", "TODOS",
                                       #12/18/2025#, "NEUQUEN", "", False, 0, #7/1/2025#, #12/31/2025#, #12/18/2025#)
        Assert.AreEqual(1, primera)
        Assert.AreEqual(2, segunda)
        ' The description is looked up by year, month and number, so it shows that number 2
        ' belongs to the second insert.
        Assert.AreEqual("SAC", BrimeLin.oLIQUIDACIONES.SELECT_DESCRIPCION(2025, 11, 2))
    End Sub

End Class
