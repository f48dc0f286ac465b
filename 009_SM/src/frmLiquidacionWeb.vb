' Hosts a WebView2 browser on the page in Uri, with back, forward, reload and home buttons. The
' caller sets Uri and token before showing the form. Shown starts the browser runtime and loads
' Uri, and Home returns there. On closing, a GET carrying token as a bearer header asks the
' configured web app to cancel the global settlement, and only logs the result to the console.
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports BrimeLin

Public Class frmLiquidacionWeb

    Public Uri As String
    Public token As String

    ''' <summary>
    ''' Load only lays out the form, while navigation waits for Shown, which awaits the browser
    ''' runtime first.
    ''' </summary>
    Private Function frmLiquidacionWeb_LoadAsync(sender As Object, e As EventArgs) As Task Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Navegador.Focus()

        AddHandler Navegador.NavigationCompleted, AddressOf Navegador_NavigationCompleted
    End Function
    Private Sub AtrasToolStripButton1_Click(sender As Object, e As EventArgs) Handles AtrasToolStripButton1.Click
        If Navegador.CanGoBack Then
            Navegador.GoBack()
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If Navegador.CanGoForward Then
            Navegador.GoForward()
        End If
    End Sub

    Private Sub RefreshToolStripButton3_Click(sender As Object, e As EventArgs) Handles RefreshToolStripButton3.Click
        Navegador.Reload()
    End Sub

    Private Sub Navegador_NavigationCompleted(sender As Object, e As Microsoft.Web.WebView2.Core.CoreWebView2NavigationCompletedEventArgs)

    End Sub

    Private Async Function HomeToolStripButton2_ClickAsync(sender As Object, e As EventArgs) As Task Handles HomeToolStripButton2.Click
        ' Home can be clicked before Shown finishes starting the runtime, so this ensures
        ' CoreWebView2 exists before calling Navigate.
        If Navegador.CoreWebView2 Is Nothing Then
            Await Navegador.EnsureCoreWebView2Async(Nothing, Nothing)
        End If
        Navegador.CoreWebView2.Navigate(Uri)
    End Function

    Private Async Function frmLiquidacionWeb_ShownAsync(sender As Object, e As EventArgs) As Task Handles MyBase.Shown
        Try
            Await Navegador.EnsureCoreWebView2Async(Nothing, Nothing)
            ' New System.Uri throws on an empty or malformed Uri, and that exception is shown in
            ' the message box below.
            Navegador.Source = New System.Uri(Uri)
        Catch ex As Exception
            Sylania_Mensajes_Pantalla.oMessageBox.MostrarExepcion("Error", "Liquidación Web", ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' As an Async Sub, the form goes on closing without waiting for this request, and any
    ''' exception is swallowed.
    ''' </summary>
    Private Async Sub frmLiquidacionWeb_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            Using client As New HttpClient()
                client.DefaultRequestHeaders.Authorization = New System.Net.Http.Headers.AuthenticationHeaderValue("Bearer", Me.token)
                Dim response = Await client.GetAsync($"http://{BrimeLin.Module1.CONFIG_WEBAPP_URL}:{BrimeLin.Module1.CONFIG_WEBAPP_PORT}/MovimientosRecibos/LiquidacionGlobalCancelar")

                If response.IsSuccessStatusCode Then
                    Console.WriteLine("Cancelacion enviada")
                Else
                    Console.WriteLine("Cancelacion no enviada")
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub
End Class
