''' <summary>
''' Extends the use licence kept in the HARDKey. The extension must be granted by the licence
''' server (wsLLAVES); this program has no client for it, so the request is refused and the
''' licence stays as it is. CANCELADO is False only after a granted extension.
''' </summary>
Public Class frmHabilitacionLicenciaUso
    Public PARAMETRO_FECHA_VENCIDA As Date = Date.MinValue
    Public CANCELADO As Boolean = True

    Private Sub frmHabilitacionLicenciaUso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If PARAMETRO_FECHA_VENCIDA <> Date.MinValue Then
            lblMensaje.Text = "La licencia de uso venció el " & Format(PARAMETRO_FECHA_VENCIDA, "dd/MM/yyyy") & "."
        Else
            lblMensaje.Text = "Extensión de la licencia de uso."
        End If
        txtServidor.Text = GalveTor.oConfiguracionLocal.wsLLAVES
        Try
            If Melrilia_Driver_HARDKey.oHARDKEY.VerificarConexionHARDKey Then
                txtSerial.Text = Melrilia_Driver_HARDKey.oHARDKEY.LeerNumeSerieHARDKey
                Dim vence As Date = Melrilia_Driver_HARDKey.oHARDKEY.FechaVencimientoLicenciaUsoHARDKey
                If vence <> Date.MinValue Then
                    txtVencimiento.Text = Format(vence, "dd/MM/yyyy")
                Else
                    txtVencimiento.Text = Melrilia_Driver_HARDKey.mHARDKEY.HARDKEY_MENSAJE_ERROR
                End If
            Else
                txtSerial.Text = "No se detectó la HARDKey. " & Melrilia_Driver_HARDKey.mHARDKEY.HARDKEY_MENSAJE_ERROR
                txtVencimiento.Text = ""
            End If
        Catch ex As Exception
            txtSerial.Text = ex.Message
        End Try
    End Sub

    Private Sub cmdSolicitar_Click(sender As Object, e As EventArgs) Handles cmdSolicitar.Click
        ' Only the licence server can grant an extension. No client for it exists here, so the
        ' licence is left untouched and the request is reported as not granted.
        MessageBox.Show("No se pudo obtener la habilitación del servidor de licencias" & If(txtServidor.Text <> "", " (" & txtServidor.Text & ")", "") & "." & vbCrLf & vbCrLf & "La licencia de uso no fue extendida. Comuníquese con su proveedor.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        CANCELADO = True
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
