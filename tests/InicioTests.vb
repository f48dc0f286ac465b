Imports System.Windows.Forms

''' <summary>Start (issue 6): behind the licence the program opens its main window on the stand-in's database.</summary>
Public Class InicioTests
    <Test>
    Public Sub DetrasDeLaLicencia_AbreElMenuSobreLaBaseDelStandIn()
        Dim menu = Programa.AbrirMenu()
        Assert.IsTrue(menu.Visible)
        Assert.IsTrue(menu.IsMdiContainer)
        Assert.AreEqual(StandIn.Servidor, BrimeLin.CONFIG_SERVIDOR_INSTANCIA)
        Assert.AreEqual(Programa.BaseDeDatos, BrimeLin.CONFIG_BASE_SUELDOS)
        Assert.AreEqual(1152, BrimeLin.oVERSION.SELECT_VERSION())
        Programa.IniciarSesion()
        Assert.AreEqual("ADMIN", BrimeLin.USUARIO)
        Assert.AreEqual("ADMIN", menu.Controls.OfType(Of StatusStrip)().First().Items("UsuarioToolStripStatusLabel").Text)
    End Sub
End Class
