''' <summary>
''' Rules of the libraries that the payroll jobs rest on.
''' </summary>
<TestFixture>
Public Class LibrariesTests

    <Test>
    Public Sub ValidaCUIL_AceptaDigitoVerificadorCorrectoYRechazaOtro()
        ' The two eleven-digit strings differ only in their last digit. ValidaCUIL accepts the
        ' first and refuses the second, and it also refuses a ten-digit string.
        Assert.IsTrue(BrimeLin.Module1.ValidaCUIL("20123456786"))
        Assert.IsFalse(BrimeLin.Module1.ValidaCUIL("20123456785"))
        Assert.IsFalse(BrimeLin.Module1.ValidaCUIL("2012345678"))
    End Sub

    <Test>
    Public Sub Periodo_SeSeparaEnAnioMesYLiquidacion()
        ' A period string reads year/month-liquidation, so "2024/03-02" splits into 2024, 3 and 2,
        ' each returned as a Short.
        Assert.AreEqual(2024S, BrimeLin.Module1.GetAnioPeriodo("2024/03-02"))
        Assert.AreEqual(3S, BrimeLin.Module1.GetMesPeriodo("2024/03-02"))
        Assert.AreEqual(2S, BrimeLin.Module1.GetLiquidacionPeriodo("2024/03-02"))
    End Sub

    <Test>
    Public Sub Redondeo5_RedondeaLaMitadHaciaAfuera_Redondeo51HaciaCero()
        ' Redondeo5 rounds a half away from zero on both signs (2.345 to 2.35, -2.345 to -2.35).
        ' Redondeo51 drops an exact half (2.345 to 2.34) and rounds up only above it (2.3451 to
        ' 2.35).
        Assert.AreEqual(2.35D, BrareTor.Redondeo5(2.345D, 2))
        Assert.AreEqual(-2.35D, BrareTor.Redondeo5(-2.345D, 2))
        Assert.AreEqual(2.34D, BrareTor.Redondeo51(2.345D, 2))
        Assert.AreEqual(2.35D, BrareTor.Redondeo51(2.3451D, 2))
    End Sub

    <Test>
    Public Sub Anios_CuentaSoloAniosCumplidos()
        ' One day short of the anniversary gives 23, and the anniversary itself gives 24. A
        ' Nothing end date gives -1.
        Assert.AreEqual(23, BrareTor.Anios(#6/10/2000#, #6/9/2024#))
        Assert.AreEqual(24, BrareTor.Anios(#6/10/2000#, #6/10/2024#))
        Assert.AreEqual(-1, BrareTor.Anios(#6/10/2000#, Nothing))
    End Sub

    <Test>
    Public Sub EncriptaDES_IdaYVuelta_YFormaGuardadaDeLaContrasenia()
        ' KeyDES goes into both key arguments, and decrypting must pass the same pair.
        Dim clave As String = Fenix_Encripta_Lib.oEncripta.KeyDES
        Dim encriptado As String = Fenix_Encripta_Lib.oEncripta.EncriptaDES("contraseña de la base", clave, clave)
        Assert.AreNotEqual("contraseña de la base", encriptado)
        Assert.AreEqual("contraseña de la base", Fenix_Encripta_Lib.oEncripta.DesencriptaDES(encriptado, clave, clave))

        ' What frmABMUsuarios stores is what mSeguridad.UsuarioValido computes from the typed
        ' password, under either name of the library; the seed's admin row holds this value.
        Dim guardada As String = Fenix_Encripta_Lib.oEncripta.EncriptaPassword("admin")
        Assert.AreEqual("NultHkgxYbs=", guardada)
        Assert.AreEqual(guardada, Fenix_Encripta_Lib.Module1.EncriptaDES("admin", Fenix_Encripta_Lib.Module1.KeyDES, Fenix_Encripta_Lib.Module1.KeyDES))
        Assert.AreEqual(guardada, Sylania_Encripta_Lib.Module1.EncriptaDES("admin", Sylania_Encripta_Lib.Module1.KeyDES, Sylania_Encripta_Lib.Module1.KeyDES))
        ' The stored form is case sensitive, so "Admin" gives a different value.
        Assert.AreNotEqual(guardada, Fenix_Encripta_Lib.oEncripta.EncriptaPassword("Admin"))
    End Sub

End Class
