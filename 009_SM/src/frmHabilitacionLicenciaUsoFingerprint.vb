''' <summary>
''' Extends the use licence tied to this computer (LICENCIA_FINGERPRINT). The extension must be
''' granted by the licence server (wsLLAVES); this program has no client for it, so the request
''' is refused and no licence is written. cancelado is False only after a granted extension.
''' </summary>
Public Class frmHabilitacionLicenciaUsoFingerprint
    Public cancelado As Boolean = True

    Private Sub frmHabilitacionLicenciaUsoFingerprint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtAbonado.Text = GalveTor.oConfiguracionLocal.NUMERO_ABONADO
        txtServidor.Text = GalveTor.oConfiguracionLocal.wsLLAVES
        If BrimeLin.oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE <> Date.MinValue Then
            txtVencimiento.Text = Format(BrimeLin.oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE, "dd/MM/yyyy")
        Else
            txtVencimiento.Text = "Sin licencia registrada"
        End If
    End Sub

    Private Sub cmdSolicitar_Click(sender As Object, e As EventArgs) Handles cmdSolicitar.Click
        ' Only the licence server can grant an extension. No client for it exists here, so no
        ' licence is written and the request is reported as not granted.
        MessageBox.Show("No se pudo obtener la habilitación del servidor de licencias" & If(txtServidor.Text <> "", " (" & txtServidor.Text & ")", "") & "." & vbCrLf & vbCrLf & "La licencia de uso no fue extendida. Comuníquese con su proveedor.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        cancelado = True
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
