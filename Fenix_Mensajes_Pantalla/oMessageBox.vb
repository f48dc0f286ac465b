''' <summary>
''' The program's message boxes. Each shows the message, then the suggested solution and the
''' exception's message when given, under the title of the screen that raised it.
''' </summary>
Public Class oMessageBox

    Private Const TITULO_PREDETERMINADO As String = "ATENCION"

    Public Shared Sub MostrarError(ByVal mensaje As String, Optional ByVal titulo As String = "", Optional ByVal solucion As String = "", Optional ByVal ex As Exception = Nothing)
        MessageBox.Show(Texto(mensaje, solucion, ex), TituloMostrado(titulo), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Shows an exception caught by the caller: its message and type come after the caller's text.
    ''' </summary>
    Public Shared Sub MostrarExepcion(ByVal mensaje As String, ByVal titulo As String, ByVal ex As Exception, Optional ByVal solucion As String = "")
        MessageBox.Show(Texto(mensaje, solucion, ex), TituloMostrado(titulo), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Shared Sub MostrarInformacion(ByVal mensaje As String, Optional ByVal titulo As String = "")
        MessageBox.Show(mensaje, TituloMostrado(titulo), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Shared Sub MostrarExclamacion(ByVal mensaje As String, Optional ByVal titulo As String = "")
        MessageBox.Show(mensaje, TituloMostrado(titulo), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Shared Function TituloMostrado(ByVal titulo As String) As String
        If String.IsNullOrEmpty(titulo) Then Return TITULO_PREDETERMINADO
        Return titulo
    End Function

    Private Shared Function Texto(ByVal mensaje As String, ByVal solucion As String, ByVal ex As Exception) As String
        Dim sb As New System.Text.StringBuilder(mensaje)
        If Not String.IsNullOrEmpty(solucion) Then
            sb.Append(vbCrLf & vbCrLf & solucion)
        End If
        If ex IsNot Nothing Then
            sb.Append(vbCrLf & vbCrLf & ex.GetType().Name & ": " & ex.Message)
        End If
        Return sb.ToString()
    End Function

End Class

Namespace Global.Sylania_Mensajes_Pantalla

    ''' <summary>
    ''' The library's former name: the same API.
    ''' </summary>
    Public Class oMessageBox
        Inherits Global.Fenix_Mensajes_Pantalla.oMessageBox
    End Class

End Namespace
