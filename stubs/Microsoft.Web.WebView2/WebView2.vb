' Stand-in for the WebView2 browser control (Microsoft.Web.WebView2.WinForms.WebView2 and the
' Microsoft.Web.WebView2.Core types it hands out). WebView2 is a Windows browser engine, which this
' machine has not: initialising the control completes, and the control keeps the addresses it is
' sent (Source, CoreWebView2.Navigate) with their history and shows the current one as plain text;
' no page is fetched. Only the members the program uses.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Threading.Tasks
Imports System.Windows.Forms

Namespace Microsoft.Web.WebView2.Core

    Public Class CoreWebView2Environment
    End Class

    Public Class CoreWebView2ControllerOptions
    End Class

    Public Class CoreWebView2NavigationCompletedEventArgs
        Inherits EventArgs
        Public ReadOnly Property IsSuccess As Boolean
    End Class

    ''' <summary>The browser behind an initialised control: it navigates its control.</summary>
    Public Class CoreWebView2
        Private ReadOnly control As WinForms.WebView2

        Friend Sub New(control As WinForms.WebView2)
            Me.control = control
        End Sub

        Public Sub Navigate(uri As String)
            control.Source = New Uri(uri)
        End Sub
    End Class

End Namespace

Namespace Microsoft.Web.WebView2.WinForms

    Public Class CoreWebView2CreationProperties
    End Class

    Public Class WebView2
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly historial As New List(Of Uri)
        Private posicion As Integer = -1

        Public Event NavigationCompleted As EventHandler(Of Core.CoreWebView2NavigationCompletedEventArgs)

        Public Property AllowExternalDrop As Boolean
        Public Property CreationProperties As CoreWebView2CreationProperties
        Public Property DefaultBackgroundColor As Color = Color.White
        Public Property ZoomFactor As Double = 1.0R

        ''' <summary>The address shown; setting it navigates there, dropping the forward history.</summary>
        Public Property Source As Uri
            Get
                Return If(posicion < 0, Nothing, historial(posicion))
            End Get
            Set(value As Uri)
                historial.RemoveRange(posicion + 1, historial.Count - posicion - 1)
                historial.Add(value)
                Mostrar(historial.Count - 1)
            End Set
        End Property

        ''' <summary>Nothing until EnsureCoreWebView2Async.</summary>
        Public ReadOnly Property CoreWebView2 As Core.CoreWebView2

        Public ReadOnly Property CanGoBack As Boolean
            Get
                Return posicion > 0
            End Get
        End Property

        Public ReadOnly Property CanGoForward As Boolean
            Get
                Return posicion < historial.Count - 1
            End Get
        End Property

        Public Sub GoBack()
            Mostrar(posicion - 1)
        End Sub

        Public Sub GoForward()
            Mostrar(posicion + 1)
        End Sub

        Public Sub Reload()
            Invalidate()
        End Sub

        Public Function EnsureCoreWebView2Async(environment As Core.CoreWebView2Environment, controllerOptions As Core.CoreWebView2ControllerOptions) As Task
            If _CoreWebView2 Is Nothing Then _CoreWebView2 = New Core.CoreWebView2(Me)
            Return Task.CompletedTask
        End Function

        Private Sub Mostrar(i As Integer)
            posicion = i
            Text = historial(i).ToString()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.Clear(DefaultBackgroundColor)
            TextRenderer.DrawText(e.Graphics, Text, Font, New Point(8, 8), Color.Black)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
