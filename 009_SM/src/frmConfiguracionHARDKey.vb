' Lets the user choose how the HARDKey is reached (local, LAN or a typed IP address), test that
' connection, and save the choice. Load copies the stored mode, the IP and four tuning values from
' oConfiguracionLocal into the form. The advanced dialog changes those four values only in the
' form's fields. Aplicar probes the selected connection and only on success writes everything back
' and calls Grabar. Callers read the public cancelado flag to learn whether a save took place.
Option Strict On
Option Explicit On

Imports GalveTor
Imports Melrilia_Driver_HARDKey

Public Class frmConfiguracionHARDKey
    ''' <summary>
    ''' Starts True, so any way of leaving the form other than a successful Aplicar reports
    ''' cancellation to the caller.
    ''' </summary>
    Public cancelado As Boolean = True

    ''' <summary>
    ''' Pending copies of the four tuning values, filled in Load and possibly replaced by the
    ''' advanced dialog. They reach oConfiguracionLocal only when Aplicar succeeds.
    ''' </summary>
    Private AUTODESCONEXION As Integer
    Private REINTENTOSRED As Integer
    Private TIMEOUT As Integer
    Private WATCHDOGS As Integer

    Private Sub frmHARDKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A stored mode other than these three strings leaves every radio button unchecked, which
        ' Aplicar then rejects. The IP text is filled in only for IP mode.
        Select Case oConfiguracionLocal.HARDKEY_CONEXION

            Case "LOCAL"
                RadioButtonLOCAL.Checked = True

            Case "LAN"
                RadioButtonLAN.Checked = True

            Case "IP"
                RadioButtonIP.Checked = True
                txtNumero_ip.Text = oConfiguracionLocal.HARDKEY_IP
        End Select

        AUTODESCONEXION = oConfiguracionLocal.HARDKEY_AUTODESCONEXION
        REINTENTOSRED = oConfiguracionLocal.HARDKEY_REINTENTOSRED
        TIMEOUT = oConfiguracionLocal.HARDKEY_TIMEOUT
        WATCHDOGS = oConfiguracionLocal.HARDKEY_WATCHDOGS

    End Sub

    Private Sub cmdAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAplicar.Click

        ' With no location chosen, nothing is probed or saved.
        If (RadioButtonLOCAL.Checked = False And RadioButtonLAN.Checked = False And RadioButtonIP.Checked = False) Then

            MessageBox.Show("Debe seleccionar la ubicación de la llave HARDKey.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Else

            ' Each probe opens a connection only to prove the key is reachable. On success it is
            ' closed at once with the same value 27. On failure the driver's error text is shown
            ' and the sub exits before any setting is written.
            If RadioButtonLOCAL.Checked = True Then

                If mHARDKEY.HARDKEYConectarLOCALOK(27) = False Then

                    MessageBox.Show(mHARDKEY.HARDKEY_MENSAJE_ERROR, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                Else

                    mHARDKEY.HARDKeyFinConexion(27)

                End If

            End If

            If RadioButtonLAN.Checked = True Then

                If mHARDKEY.HARDKEYConectarHLANOK(27) = False Then

                    MessageBox.Show(mHARDKEY.HARDKEY_MENSAJE_ERROR, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                Else

                    mHARDKEY.HARDKeyFinConexion(27)

                End If

            End If

            If RadioButtonIP.Checked = True Then

                If mHARDKEY.HARDKEYConectarIPOK(27, txtNumero_ip.Text) = False Then

                    MessageBox.Show(mHARDKEY.HARDKEY_MENSAJE_ERROR, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                Else

                    mHARDKEY.HARDKeyFinConexion(27)

                End If

            End If

            ' The IP is stored only in IP mode, so choosing LOCAL or LAN keeps whatever IP was
            ' saved before.
            If RadioButtonLOCAL.Checked = True Then
                oConfiguracionLocal.HARDKEY_CONEXION = "LOCAL"

            ElseIf RadioButtonLAN.Checked = True Then
                oConfiguracionLocal.HARDKEY_CONEXION = "LAN"

            ElseIf RadioButtonIP.Checked = True Then
                oConfiguracionLocal.HARDKEY_CONEXION = "IP"
                oConfiguracionLocal.HARDKEY_IP = txtNumero_ip.Text
            End If

            ' These are the values read in Load unless the advanced dialog replaced them, so an
            ' accepted advanced edit is persisted only here.
            oConfiguracionLocal.HARDKEY_AUTODESCONEXION = AUTODESCONEXION
            oConfiguracionLocal.HARDKEY_REINTENTOSRED = REINTENTOSRED
            oConfiguracionLocal.HARDKEY_TIMEOUT = TIMEOUT
            oConfiguracionLocal.HARDKEY_WATCHDOGS = WATCHDOGS

            oConfiguracionLocal.Grabar()

            MessageBox.Show("La configuración ha sido guardada.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Cleared only after Grabar has run, so the caller can rely on it meaning the settings
            ' were stored.
            Me.cancelado = False
            Me.Close()

        End If

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        ' Hides instead of closing, so the form instance and its pending values remain.
        cancelado = True
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Runs the same probes as Aplicar but never writes configuration. If no location is checked,
    ''' it does nothing.
    ''' </summary>
    Private Sub cmdChequear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChequear.Click

        If RadioButtonLOCAL.Checked = True Then

            If mHARDKEY.HARDKEYConectarLOCALOK(27) = True Then
                mHARDKEY.HARDKeyFinConexion(27)
                MessageBox.Show("La conexión se realizó con éxito.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(mHARDKEY.HARDKEY_MENSAJE_ERROR, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        ElseIf RadioButtonLAN.Checked = True Then

            If mHARDKEY.HARDKEYConectarHLANOK(27) = True Then
                mHARDKEY.HARDKeyFinConexion(27)
                MessageBox.Show("La conexión se realizó con éxito.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(mHARDKEY.HARDKEY_MENSAJE_ERROR, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        ElseIf RadioButtonIP.Checked = True Then

            If mHARDKEY.HARDKEYConectarIPOK(27, txtNumero_ip.Text) = True Then
                mHARDKEY.HARDKeyFinConexion(27)
                MessageBox.Show("La conexión se realizó con éxito.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(mHARDKEY.HARDKEY_MENSAJE_ERROR, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End If

    End Sub

    Private Sub RadioButtonIP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonIP.CheckedChanged

        ' The address box is usable only in IP mode. Its text is kept when disabled and is only
        ' read while IP is checked.
        If RadioButtonIP.Checked = True Then
            txtNumero_ip.Enabled = True
            lblNumero_ip.Enabled = True
            txtNumero_ip.Focus()
        Else
            lblNumero_ip.Enabled = False
            txtNumero_ip.Enabled = False
        End If

    End Sub

    Private Sub cmdAvanzado_Click(sender As Object, e As EventArgs) Handles cmdAvanzado.Click

        With frmConfiguracionHARDKey_avanzado

            ' The dialog is seeded from the saved configuration, not from this form's pending
            ' fields. Reopening it after an unapplied edit therefore shows the saved values again.
            .txtAutodesconexion.Text = oConfiguracionLocal.HARDKEY_AUTODESCONEXION.ToString
            .txtReintentosred.Text = oConfiguracionLocal.HARDKEY_REINTENTOSRED.ToString
            .txtTimeout.Text = oConfiguracionLocal.HARDKEY_TIMEOUT.ToString
            .txtWathdogs.Text = oConfiguracionLocal.HARDKEY_WATCHDOGS.ToString

            .ShowDialog()

            If Not .CANCELADO Then

                ' Integer.Parse throws if a field does not hold a whole number, and the pending
                ' values are then left partly updated.
                AUTODESCONEXION = Integer.Parse(.txtAutodesconexion.Text)
                REINTENTOSRED = Integer.Parse(.txtReintentosred.Text)
                TIMEOUT = Integer.Parse(.txtTimeout.Text)
                WATCHDOGS = Integer.Parse(.txtWathdogs.Text)

                MessageBox.Show("No olvide aplicar los cambios antes de salir.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End If

            ' Disposed only after its text boxes have been read, since the values come from its
            ' controls.
            .Dispose()

        End With

    End Sub

End Class
