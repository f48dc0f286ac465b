Imports BrimeLin.Module1
''' <summary>
''' Each row leaves the first column blank and puts its label in the second column and the
''' configured value in the third. The ListView's columns must follow that order.
''' </summary>
Public Class frmAyudaServidor

    Private Sub cmdCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub

    Private Sub frmAyudaServidor_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim lvItem As ListViewItem


        lvItem = lv.Items.Add("")
        lvItem.SubItems.Add("Servidor")
        ' CONFIG_SERVIDOR_INSTANCIA is listed under "Servidor". CONFIG_INSTANCIA fills the
        ' separate SQL Server instance row below.
        lvItem.SubItems.Add(CONFIG_SERVIDOR_INSTANCIA)


        lvItem = lv.Items.Add("")
        lvItem.SubItems.Add("Instancia de SQL Server")
        lvItem.SubItems.Add(CONFIG_INSTANCIA)

        lvItem = lv.Items.Add("")
        lvItem.SubItems.Add("Carpeta DEJOS")
        lvItem.SubItems.Add(CONFIG_PATH_DEJOS)

    End Sub
End Class
