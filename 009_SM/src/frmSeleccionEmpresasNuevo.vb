' A dialog collects a company's SQL Server connection settings and three folder paths, and lets
' the user test the connection before accepting. Prueba builds a connection string from the text
' boxes and only opens and closes a connection to check it. Grabar sets CANCELADO to False and
' hides the form, so the caller can still read its fields. Cancelar closes and disposes the form,
' leaving CANCELADO True.
Imports System.Data.SqlClient
Imports Melrilia.Datos
Imports Melrilia.Codigo

Public Class frmSeleccionEmpresasNuevo
    ''' <summary>
    ''' Starts True, so any exit except Grabar reads as cancelled; the caller must check it after
    ''' the dialog returns.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub cmdProbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProbar.Click
        If Prueba() Then
            MessageBox.Show("La conexión se ha realizado con éxito.", _
                            "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when Open succeeds; on any exception it shows the error itself and returns
    ''' False, so the caller shows success only for a working connection.
    ''' </summary>
    Private Function Prueba() As Boolean
        Dim StrConnec As String
        Dim builder As New SqlConnectionStringBuilder()
        ' For example, server "SRV" and instance "SQLEXPRESS" give "SRV\SQLEXPRESS"; with no instance,
        ' the server alone, as SeleccionaEmpresa builds it ("SRV\" is not a valid data source).
        builder.DataSource = txtServidor.Text & If(txtInstancia.Text <> "", "\" & txtInstancia.Text, "")
        builder.InitialCatalog = txtBaseSueldos.Text
        builder.MultipleActiveResultSets = True
        builder.UserID = txtUsuario.Text
        builder.Password = txtContrasena.Text
        StrConnec = builder.ConnectionString
        Try

            Using cnnSQL As New System.Data.SqlClient.SqlConnection(StrConnec)
                ' Opening is the whole test; Using disposes the connection even when Open throws.
                cnnSQL.Open()

                cnnSQL.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show("Fallo al abrir la Base de Datos SUELDOS" & vbNewLine & vbNewLine & ex.Message, _
                        "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        CANCELADO = False
        ' Hide instead of Close keeps the form and its text boxes alive for the caller to read.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
        Dispose()
    End Sub

    Private Sub txtNombreEmpresa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombreEmpresa.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarDejos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarDejos.Click
        ' The text changes only when the user confirms a non-empty folder; cancelling leaves the
        ' current path.
        If FolderDlg.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso FolderDlg.SelectedPath <> "" Then
            txtPathDejos.Text = FolderDlg.SelectedPath
        End If
    End Sub

    Private Sub frmSeleccionEmpresasNuevo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults only an empty field, so a value set before loading is kept.
        If txtBaseSueldos.Text = "" Then
            txtBaseSueldos.Text = "SUELDOS"
        End If
    End Sub

    Private Sub cmdBuscarRutaGanancias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarRutaGanancias.Click
        If FolderDlg.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso FolderDlg.SelectedPath <> "" Then
            txtPathGanancias.Text = FolderDlg.SelectedPath
        End If
    End Sub

    Private Sub cmdBuscarPathDocumentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarPathDocumentos.Click
        ' The dialog starts at the current path and its result is ignored; if the user cancels,
        ' SelectedPath still holds that seeded text, so the field is rewritten unchanged.
        FolderDlg.SelectedPath = txtPathDocumentos.Text
        FolderDlg.ShowDialog()
        If FolderDlg.SelectedPath <> "" Then
            txtPathDocumentos.Text = FolderDlg.SelectedPath
        End If

    End Sub
End Class
