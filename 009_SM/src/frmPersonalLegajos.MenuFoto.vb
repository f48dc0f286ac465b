' Menu and button handlers for the personnel-record form, all keyed by the form's LEGAJO value.
' The promotion and contracts handlers first check modify permission, then refuse to run while
' Panel2 is visible or no record is selected, open a modal dialog, and finally refresh the form
' through Mostrar. The photo buttons write or clear the FOTO column directly with a parameterized
' UPDATE. The remaining handlers pass keystrokes to the shared KeyPressed routine with a per-field
' mode.
Imports System.Data.SqlClient
Imports BrimeLin.Module1
Imports GarvoTia
Imports QuaneVan.oSeguridad
Imports BrimeLin

Partial Public Class frmPersonalLegajos
    Inherits System.Windows.Forms.Form


    Private Sub PromicionCategoriaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PromicionCategoriaToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(BrimeLin.USUARIO, "SUELDOS", "PERSONAL", "LEGAJOS") = False Then Exit Sub

        If Panel2.Visible = True Then
            MessageBox.Show("No puede realizar esta operación mientras está editando un Legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If LEGAJO = 0 Then
            MessageBox.Show("Debe seleccionar un legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The dialog is shown with registro 0, and its text boxes are read after ShowDialog
        ' returns, so Dispose must wait until the save has finished.
        With frmPersonalLegajos_promocion_categoria
            .legajo = LEGAJO
            .registro = 0
            .ShowDialog()

            If .cancelado = False Then
                Try
                    ' The next record number is the current maximum plus one; for example, a
                    ' maximum of 3 gives 4. It is read before the connection and transaction are
                    ' opened.
                    Dim nuevo_registro As Integer = oLEGAJOS_CATEGORIAS.MAX_REGISTRO(LEGAJO) + 1

                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                        cn.Open()
                        ' The category insert and the record update share this transaction and are
                        ' committed together, so a failure in either one leaves nothing committed.
                        Dim tn As SqlTransaction = cn.BeginTransaction

                        ' Integer.Parse and Date.Parse throw on non-numeric or invalid dialog text
                        ' before Commit, and the Catch below shows that message.
                        oLEGAJOS_CATEGORIAS.INSERT(tn, LEGAJO, nuevo_registro, Integer.Parse(.txtCategoria1.Text), .txtCategoria2.Text, .txtResolucion_categoria.Text, Date.Parse(.txtFecha_categoria.Text), True)
                        ' Unlike the insert, this call receives the date as the raw dialog text
                        ' rather than a parsed Date.
                        oLEGAJOS.UPDATE_UPDATE_CATEGORIA(tn, LEGAJO, Integer.Parse(.txtCategoria1.Text), .txtResolucion_categoria.Text, .txtFecha_categoria.Text)
                        tn.Commit()

                        ' The form is reloaded only after Commit, so it shows the stored category.
                        Mostrar()
                    End Using

                    MessageBox.Show("El registro has sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            ' This runs for both a cancelled and a saved dialog.
            .Dispose()
        End With
    End Sub

    Private Sub txtProvincia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtProvincia.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTipo_cuil_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_cuil.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdCambiarImagen_Click(sender As Object, e As EventArgs) Handles cmdCambiarImagen.Click
        OpenDlg.Filter = "Archivos de imágen|*.jpg;*.png;*.bmp"
        OpenDlg.DefaultExt = "JPG"

        If OpenDlg.ShowDialog() <> DialogResult.Cancel AndAlso OpenDlg.FileName <> "" Then
            Try
                ' The image is loaded into the picture box first, so a file that cannot be read as
                ' an image throws here and the database is never updated.
                picFoto.Load(OpenDlg.FileName)
                ' abre el archivo que se va a insertar
                Dim stream As New System.IO.FileStream(OpenDlg.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)

                'considera la extension y tamanio del archivo seleccionado
                Dim FileInf As New System.IO.FileInfo(OpenDlg.FileName)

                'la instruccion Reader lee el archivo en el objeto Stream
                Dim DatosBinarios(CInt(FileInf.Length) - 1) As Byte
                ' The buffer is sized from FileInfo.Length, so the whole file is stored as raw
                ' bytes in whatever format was chosen.
                stream.Read(DatosBinarios, 0, CInt(FileInf.Length))
                stream.Close()

                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                    cn.Open()
                    ' The column receives the file bytes unchanged; no conversion or resizing
                    ' happens.
                    Using cm As New SqlCommand("UPDATE LEGAJOS SET FOTO = @FOTO WHERE LEGAJO = @LEGAJO", cn)
                        cm.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                        cm.Parameters.AddWithValue("@FOTO", DatosBinarios)
                        cm.ExecuteNonQuery()
                    End Using
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    Private Sub cmdEliminarImagen_Click(sender As Object, e As EventArgs) Handles cmdEliminarImagen.Click

        Try
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                ' Setting FOTO to NULL removes the stored image for the current LEGAJO.
                Using cm As New SqlCommand("UPDATE LEGAJOS SET FOTO = NULL WHERE LEGAJO = @LEGAJO", cn)
                    cm.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                    cm.ExecuteNonQuery()

                    ' The picture box is cleared only after the UPDATE succeeds, so after a
                    ' failure it still matches the database.
                    picFoto.Image = Nothing
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    Private Sub ContratosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContratosToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(BrimeLin.USUARIO, "SUELDOS", "PERSONAL", "LEGAJOS") = False Then Exit Sub

        If Panel2.Visible = True Then
            MessageBox.Show("No puede realizar esta operación mientras está editando un Legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If LEGAJO = 0 Then
            MessageBox.Show("Debe seleccionar un legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The contracts dialog receives only the record number, and Mostrar runs after Dispose so
        ' the form reloads once the dialog closes.
        With frmPersonalLegajosContratos1
            .legajo = LEGAJO
            .ShowDialog()
            .Dispose()
            Mostrar()
        End With
    End Sub

    ''' <summary>
    ''' Observation and receipt-legend fields use the Mayusculas mode, while the address, CUIL type,
    ''' email and payment-form fields use Otros.
    ''' </summary>
    Private Sub txtSICOSS_Omitir_931_observaciones_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Omitir_931_observaciones.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtLeyenda_recibos_GotFocus(sender As Object, e As EventArgs) Handles txtLeyenda_recibos.GotFocus
        ' Selecting all text on focus lets the user overwrite the legend by typing.
        txtLeyenda_recibos.SelectAll()
    End Sub

    Private Sub txtLeyenda_recibos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLeyenda_recibos.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtEmail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEmail.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtSICOSS_Forma_pago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSICOSS_Forma_pago.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
