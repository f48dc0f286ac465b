Imports System.IO

Public Class oConfiguracionPathXMLs

    ''' <summary>
    ''' Path of the small file that stores the folder where CONFIGURACION.XML is kept.
    ''' </summary>
    Private Shared PATH_CONFIGURACION As String
    Private Shared XmlConfiguracion As Xml.XmlDocument

    Private Shared plantilla As String = "<CONFIGURACION><VERSION>1</VERSION><PATH></PATH></CONFIGURACION>"

    ''' <summary>
    ''' Loads the file or creates it from the template. An empty PATH is set to
    ''' BrimeLin.Module1.PATH_ARCHIVOS_DE_PROGRAMAS and saved. oConfiguracionLocal.Init reads PATH,
    ''' so this must run first.
    ''' </summary>
    Public Shared Sub Init()

        PATH_CONFIGURACION = BrimeLin.Module1.PATH_ARCHIVOS_DE_PROGRAMAS & "\PATH_CONFIGURACION.XML"

        XmlConfiguracion = New Xml.XmlDocument

        If IO.File.Exists(PATH_CONFIGURACION) Then
            XmlConfiguracion.Load(PATH_CONFIGURACION)
            If PATH = "" Then
                PATH = BrimeLin.Module1.PATH_ARCHIVOS_DE_PROGRAMAS
                Grabar()
            End If
        Else
            XmlConfiguracion.LoadXml(plantilla)
            PATH = BrimeLin.Module1.PATH_ARCHIVOS_DE_PROGRAMAS
            Grabar()
        End If

    End Sub

    Public Shared Sub Grabar()
        ' Saves in place, without the temporary-file-and-replace step of
        ' oConfiguracionLocal.SafeSaveXml.
        XmlConfiguracion.Save(PATH_CONFIGURACION)
    End Sub

    Public Shared Property VERSION() As Integer
        Get
            ' Integer.Parse throws on non-numeric text.
            Return Integer.Parse(XmlConfiguracion.SelectSingleNode("//VERSION").InnerText)
        End Get
        Set(value As Integer)
            XmlConfiguracion.SelectSingleNode("//VERSION").InnerText = value.ToString
        End Set
    End Property

    Public Shared Property PATH() As String
        Get
            Return XmlConfiguracion.SelectSingleNode("//PATH").InnerText
        End Get
        Set(value As String)
            XmlConfiguracion.SelectSingleNode("//PATH").InnerText = value
        End Set
    End Property

End Class
