Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Identity of this computer for the fingerprint licence.
''' </summary>
Public Class oFingerPrintPC

    ''' <summary>
    ''' SHA-256 (upper-case hex) of the machine's identity: the machine id the system keeps
    ''' (/etc/machine-id or /var/lib/dbus/machine-id), or where there is none the computer name and
    ''' the physical addresses of its network cards, in a fixed order. The same machine always
    ''' gives the same text.
    ''' </summary>
    Public Shared Function GetUniqueSystemFingerprint() As String
        Dim identidad As String = IdMaquina()
        If identidad = "" Then
            Dim direcciones = NetworkInterface.GetAllNetworkInterfaces().
                Where(Function(n) n.NetworkInterfaceType <> NetworkInterfaceType.Loopback).
                Select(Function(n) n.GetPhysicalAddress().ToString()).
                Where(Function(d) d <> "" AndAlso d.Trim("0"c) <> "").
                OrderBy(Function(d) d, StringComparer.Ordinal)
            identidad = Environment.MachineName & "|" & String.Join("|", direcciones)
        End If
        Using sha As SHA256 = SHA256.Create()
            Dim hash As Byte() = sha.ComputeHash(Encoding.UTF8.GetBytes(identidad))
            Return BitConverter.ToString(hash).Replace("-", "")
        End Using
    End Function

    Private Shared Function IdMaquina() As String
        For Each archivo In {"/etc/machine-id", "/var/lib/dbus/machine-id"}
            If File.Exists(archivo) Then
                Dim id As String = File.ReadAllText(archivo).Trim()
                If id <> "" Then Return id
            End If
        Next
        Return ""
    End Function

End Class
