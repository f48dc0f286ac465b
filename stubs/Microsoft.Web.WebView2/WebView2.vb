' Stand-in for the WebView2 browser control (Microsoft.Web.WebView2.WinForms.WebView2 and the
' Microsoft.Web.WebView2.Core types it hands out). WebView2 needs its Windows browser runtime,
' which this machine has not: the control is a blank area, and initialising it fails as it does
' where the runtime is missing, for the caller to report. Only the members the program uses.
Imports System.Drawing
Imports System.Threading.Tasks
Imports System.Windows.Forms

Namespace Microsoft.Web.WebView2.Core

    ''' <summary>Raised when no WebView2 browser runtime can be found to host the control.</summary>
    Public Class WebView2RuntimeNotFoundException
        Inherits Exception
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class CoreWebView2Environment
    End Class

    Public Class CoreWebView2ControllerOptions
    End Class

    Public Class CoreWebView2NavigationCompletedEventArgs
        Inherits EventArgs
        Public ReadOnly Property IsSuccess As Boolean
    End Class

    ''' <summary>The browser behind an initialised control; without a runtime there is never one.</summary>
    Public Class CoreWebView2
        Public Sub Navigate(uri As String)
        End Sub
    End Class

End Namespace

Namespace Microsoft.Web.WebView2.WinForms

    Public Class CoreWebView2CreationProperties
    End Class

    Public Class WebView2
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Event NavigationCompleted As EventHandler(Of Core.CoreWebView2NavigationCompletedEventArgs)

        Public Property AllowExternalDrop As Boolean
        Public Property CreationProperties As CoreWebView2CreationProperties
        Public Property DefaultBackgroundColor As Color = Color.White
        Public Property ZoomFactor As Double = 1.0R
        Public Property Source As Uri

        ''' <summary>Nothing until initialised, which needs the browser runtime.</summary>
        Public ReadOnly Property CoreWebView2 As Core.CoreWebView2

        Public ReadOnly Property CanGoBack As Boolean
        Public ReadOnly Property CanGoForward As Boolean

        Public Sub GoBack()
        End Sub

        Public Sub GoForward()
        End Sub

        Public Sub Reload()
        End Sub

        Public Function EnsureCoreWebView2Async(environment As Core.CoreWebView2Environment, controllerOptions As Core.CoreWebView2ControllerOptions) As Task
            Return Task.FromException(New Core.WebView2RuntimeNotFoundException("No se encontró el motor de navegación WebView2 en este equipo."))
        End Function

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
