Option Explicit On
Option Strict On

Imports System.Windows.Forms

Public Class frmAyudaDescargaSetupSM

    ''' <summary>
    ''' WithEvents routes ClassFTP's Progreso event to ftp_Progreso. The field gets a new instance
    ''' for each download.
    ''' </summary>
    Private WithEvents ftp As ClassFTP

    Private Sub cmdIniciarDescarga_Click(sender As System.Object, e As System.EventArgs) Handles cmdIniciarDescarga.Click
        Dim cancelado As Boolean = False

        Dim PATHTInstaladorSM As String = ""
        Dim NAMEInstaladorSM As String = ""
        Dim URLInstaladores As String = ""
        Dim USERInstaladores As String = ""
        Dim PASSWORDInstaladores As String = ""

        ' If reading the service properties fails, the form closes before any folder is asked for.
        Try
            Dim osmVersiones As New wsVERSION.VERSIONES

            ' The endpoint comes from local configuration and must be set before any of the
            ' installer properties are read from the service.
            osmVersiones.Url = GalveTor.oConfiguracionLocal.wsVERSION
            PATHTInstaladorSM = osmVersiones.PATHTInstaladorSM
            NAMEInstaladorSM = osmVersiones.NAMEInstaladorSM
            URLInstaladores = osmVersiones.URLInstaladores
            USERInstaladores = osmVersiones.USERInstaladores
            PASSWORDInstaladores = osmVersiones.PASSWORDInstaladores
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Me.cmdIniciarDescarga.Enabled = True
            Me.Label1.Visible = False

            Me.Close()
            Exit Sub
        End Try

        ' If the folder dialog is not confirmed, nothing changes and the form stays open.
        Dim osfdDialog As New FolderBrowserDialog

        If osfdDialog.ShowDialog = DialogResult.OK Then
            ' The visibility of cmdCancelar doubles as the cancel flag: cmdCancelar_Click hides
            ' it, and ftp_Progreso and the check after the download read it.
            Me.cmdIniciarDescarga.Visible = False
            Me.cmdCancelar.Visible = True
            Me.Cursor = Cursors.WaitCursor
            Me.ProgressBar1.Visible = True
            Me.Label1.Visible = True

            ftp = New ClassFTP(URLInstaladores,
                               USERInstaladores,
                               PASSWORDInstaladores
                               )

            Dim hubo_error As Boolean = False
            Try
                ' The local path is joined with "\" and the remote path with "/", and both use the
                ' same file name from the service.
                ftp.DescargarArchivoFTP(osfdDialog.SelectedPath & "\" & NAMEInstaladorSM,
                                        PATHTInstaladorSM &
                                        "/" & NAMEInstaladorSM
                                        )
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                hubo_error = True
            End Try

            ' The cancel state must be read before the next lines hide the button. Reversing that
            ' order would make every download look cancelled.
            If Me.cmdCancelar.Visible Then
                cancelado = False
            Else
                cancelado = True
            End If

            Me.cmdCancelar.Visible = False
            Me.ProgressBar1.Visible = False
            Me.Cursor = Cursors.Default
            Me.cmdIniciarDescarga.Visible = True

            ' After an error, only the exception message is shown, with no completion or cancel
            ' message.
            If Not hubo_error Then
                If Not cancelado Then
                    MessageBox.Show("Descarga completa. Ahora puede instalar la actualización." & vbNewLine &
                                    "Su archivo es " & osfdDialog.SelectedPath & "\" & NAMEInstaladorSM & vbNewLine & vbNewLine &
                                    "No olvide que si trabaja en red deberá instalar la misma actualización en cada terminal.",
                                    "ATENCION",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information
                                    )

                    If MessageBox.Show("Desea iniciar el instalador en este momento?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ' The End statement stops the whole application right after the installer
                        ' is launched.
                        Process.Start(osfdDialog.SelectedPath & "\" & NAMEInstaladorSM)
                        End
                    End If
                Else
                    MessageBox.Show("Proceso cancelado.",
                                    "ATENCION",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information
                                    )
                End If
            End If


            ' Reached on every path once a folder has been chosen, including after an error.
            Me.Close()
        End If
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) _
    Handles cmdCancelar.Click
        Me.cmdCancelar.Visible = False
    End Sub

    ''' <summary>
    ''' Runs on each Progreso event. It sets the ByRef cancelar to True once the cancel button has
    ''' been hidden.
    ''' </summary>
    Private Sub ftp_Progreso(ByRef cancelar As Boolean) _
    Handles ftp.Progreso
        If Not Me.cmdCancelar.Visible Then
            cancelar = True
        End If
    End Sub

End Class
