' Maintains the AREAS table and, for the selected area, its AREAS_PARTICIONES rows and a stored
' signature bitmap. The field codigo carries the key of the area in focus: grid selection sets it,
' Mostrar loads that record with its picture and partitions, and the add, update and delete
' actions act on it. Habilita switches the form between browse mode (grid and partition buttons
' active) and edit mode (text boxes and the save panel active). A codigo of 0 means no area is
' selected, or a new one is being entered, so cmdGrabar inserts instead of updating. Area and
' partition deletions first count linked rows and refuse if any exist.
Imports System.Data.SqlClient
Imports System.IO

Public Class frmArchivosAreas

    ''' <summary>
    ''' Key of the area currently shown; 0 is the "none selected / new record" marker that
    ''' cmdGrabar, cmdCancelar and the partition and signature buttons test.
    ''' </summary>
    Private codigo As Int16 = 0

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDescripcion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescripcion.GotFocus
        txtDescripcion.SelectAll()
    End Sub

    Private Sub txtDescripcion_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' True enters edit mode: fields, GroupBox1 and Panel2 (save/cancel) are enabled and shown,
    ''' while the area grid and partition controls are disabled so the selection, and with it
    ''' codigo, cannot change mid-edit. False reverses every one of these states.
    ''' </summary>
    Public Sub Habilita(ByVal habilitar As Boolean)
        txtCodigo.Enabled = habilitar
        txtDescripcion.Enabled = habilitar
        dg.Enabled = Not habilitar
        GroupBox1.Enabled = habilitar
        Panel1.Visible = Not habilitar
        Panel2.Visible = habilitar

        dgParticiones.Enabled = Not habilitar
        cmdAgregarParticion.Enabled = Not habilitar
        cmdQuitarParticion.Enabled = Not habilitar
        cmdModificarParticion.Enabled = Not habilitar
    End Sub

    Private Sub frmArchivosAreas_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' F12 saves only while Panel2 is visible, which Habilita makes true just in edit mode.
        If e.KeyCode = Keys.F12 AndAlso Panel2.Visible Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub frmArchivosAreas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0
        FillGrid()
    End Sub

    Private Sub FillGrid()
        ' codigo is copied first because rebinding the grid can raise CurrentCellChanged, whose
        ' handler overwrites codigo with whichever row becomes current.
        Dim cod As Integer = codigo
        Using MyCn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
            MyCn.Open()
            Dim dtb As DataTable = New DataTable
            Dim dap As SqlDataAdapter = New SqlDataAdapter("SELECT * FROM AREAS ORDER BY CODIGO", MyCn)
            dap.Fill(dtb)
            ' DataView.Find needs Sort set on the searched column; the grid is bound to this same
            ' view, so a Find position is also the grid row index.
            dtb.DefaultView.Sort = "CODIGO"
            dg.DataSource = dtb.DefaultView
            ' Example: with codes 1, 3, 5 and cod = 5, Find returns 2, row 2 becomes current and
            ' CurrentCellChanged reloads that area. The code must exist in the reloaded table,
            ' otherwise Find returns -1 and the row lookup throws.
            If cod <> 0 Then
                dg.CurrentCell = dg.Rows(dtb.DefaultView.Find(cod)).Cells(0)
            End If
        End Using
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "ARCHIVOS", "AREAS") Then
            Habilita(True)
            ' Zero puts cmdGrabar into insert mode and makes the duplicate-code check run.
            codigo = 0
            Limpiar()
            txtCodigo.Focus()
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' When a new entry is abandoned, fall back to the area that is current in the grid;
        ' otherwise reload the stored record so unsaved edits are discarded.
        If codigo = 0 AndAlso Not IsNothing(dg.CurrentRow) Then codigo = dg.CurrentRow.Cells("dgcCodigo").Value
        If codigo = 0 Then
            Limpiar()
        Else
            Mostrar()
        End If

        Habilita(False)

    End Sub

    Private Sub Limpiar()
        txtCodigo.Text = ""
        txtDescripcion.Text = ""

        ' Partitions are unbound too, but the signature picture is left as it was.
        dgParticiones.DataSource = Nothing
    End Sub


    ''' <summary>
    ''' Reads one AREAS row by codigo into the fields and keeps the signature bytes, decoding them
    ''' only after the reader and connection are closed. If no row matches, the fields are cleared
    ''' and the method returns early, leaving the picture and partition grid untouched beyond what
    ''' Limpiar clears.
    ''' </summary>
    Private Sub Mostrar()
        Dim FIRMA_RECIBOS() As Byte = Nothing
        Using MyCn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
            MyCn.Open()
            Using MyCm As SqlCommand = New SqlCommand("SELECT * FROM AREAS WHERE CODIGO = " & CType(codigo, String), MyCn)
                Dim MyDr As SqlDataReader = MyCm.ExecuteReader
                If Not MyDr.Read() Then
                    Limpiar()
                    Exit Sub
                End If
                txtCodigo.Text = MyDr!codigo.ToString
                txtDescripcion.Text = MyDr!descripcion.ToString

                ' A NULL column means no signature is stored; cmdBorrarFirma writes exactly this
                ' state.
                If Not MyDr!FIRMA_RECIBOS Is DBNull.Value Then
                    FIRMA_RECIBOS = MyDr!FIRMA_RECIBOS
                Else
                    FIRMA_RECIBOS = Nothing
                End If

                MyDr.Close()
            End Using
        End Using

        If Not FIRMA_RECIBOS Is Nothing Then
            ' The stream is not disposed because GDI+ reads from it for as long as the image
            ' lives.
            Dim MyMs As MemoryStream = New MemoryStream(FIRMA_RECIBOS)
            PictureBox1.Image = Bitmap.FromStream(MyMs)
        Else
            PictureBox1.Image = Nothing
        End If

        FillDataGridParticiones()

    End Sub

    Private Sub FillDataGridParticiones()
        Using MyCn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            MyCn.Open()
            ' AutoGenerateColumns is off so only the designer columns, such as
            ' dgcParticion_codigo, are shown and can be read by name in the partition handlers.
            Using MyDa As SqlDataAdapter = New SqlDataAdapter("SELECT * FROM AREAS_PARTICIONES WHERE CODIGO = " & codigo & " ORDER BY CODIGO_PARTICION", MyCn)
                Dim MyDt As DataTable = New DataTable()
                MyDa.Fill(MyDt)
                dgParticiones.AutoGenerateColumns = False
                dgParticiones.DataSource = MyDt.DefaultView
            End Using
        End Using
    End Sub

    Private Sub dg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.CurrentCellChanged
        ' Each selection move in the area grid changes codigo and reloads the record, picture and
        ' partitions.
        If Not IsNothing(dg.CurrentRow) Then
            codigo = dg.CurrentRow.Cells("dgcCodigo").Value
            Mostrar()
        End If
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "AREAS") Then
            If codigo <> 0 Then
                ' Reload first so editing starts from stored data; the code box is then locked
                ' because it is the key the update targets.
                Mostrar()
                Habilita(True)
                txtCodigo.Enabled = False
                txtDescripcion.Focus()
            End If
        End If
    End Sub

    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "ARCHIVOS", "AREAS") Then
            ' Two guards run in order, each on its own connection: linked partitions, then active
            ' LEGAJOS (ACTIVO = 1); inactive legajos do not block deletion.
            If codigo <> 0 Then


                Using c As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    c.Open()
                    Using cmdExiste As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM AREAS_PARTICIONES WHERE CODIGO = " + codigo.ToString(), c)
                        Dim Existe As Long = cmdExiste.ExecuteScalar
                        If Existe > 0 Then
                            MessageBox.Show("No puede eliminar el registro. Existen particiones vinculadas.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        End If
                    End Using
                End Using

                Using c As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    c.Open()
                    Using cmdExiste As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LEGAJOS WHERE ACTIVO = 1 AND CODIGO_AREA = " + codigo.ToString(), c)
                        Dim Existe As Long = cmdExiste.ExecuteScalar
                        If Existe > 0 Then
                            MessageBox.Show("No puede eliminar el registro. Existen Legajos que están relacionados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        End If
                    End Using
                End Using


                ' The default button is No, and any answer other than No proceeds.
                If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then

                    Try
                        oAREAS.DELETE(codigo)
                        ' Reset before FillGrid so no attempt is made to reselect the deleted
                        ' code.
                        codigo = 0
                        FillGrid()
                        MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                End If
            End If
        End If

    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        ' Code must be numeric and description non-empty before anything is written.
        If Not IsNumeric(txtCodigo.Text) Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        If txtDescripcion.Text = "" Then
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
            Exit Sub
        End If

        ' The duplicate check runs only for inserts, since an update keeps its locked key.
        If codigo = 0 Then
            If oAREAS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
                MessageBox.Show("Código duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If

        If codigo = 0 Then
            'agregar
            Try
                oAREAS.INSERT(Integer.Parse(txtCodigo.Text), txtDescripcion.Text)
                Habilita(False)
                ' Setting codigo to the new key makes FillGrid select it; for example, saving code
                ' 12 leads FillGrid to call Find(12).
                codigo = Int16.Parse(txtCodigo.Text)
                FillGrid()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            'modificar
            Try
                oAREAS.UPDATE(Integer.Parse(txtCodigo.Text), txtDescripcion.Text)
                Habilita(False)
                FillGrid()
                MessageBox.Show("El registro ha sido actualizado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub cmdAgregarParticion_Click(sender As Object, e As EventArgs) Handles cmdAgregarParticion.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "ARCHIVOS", "AREAS") Then Return
        ' A partition needs a selected area, because codigo is its parent key.
        If codigo = 0 Then Return
        ' The dialog's default instance is used, and it is disposed afterwards so the next access
        ' gets a fresh form; its cancelado flag decides whether anything is saved.
        Dim f As frmArchivosAreasParticiones = frmArchivosAreasParticiones
        f.ShowDialog()

        If Not f.cancelado Then

            oAREAS_PARTICIONES.INSERT(codigo, Int16.Parse(f.txtCodigo.Text), f.txtDescripcion.Text)
            FillDataGridParticiones()
            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

        f.Dispose()
        f = Nothing

    End Sub

    Private Sub cmdModificarParticion_Click(sender As Object, e As EventArgs) Handles cmdModificarParticion.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "AREAS") Then Return
        If dgParticiones.CurrentRow IsNot Nothing Then


            Dim f As frmArchivosAreasParticiones = frmArchivosAreasParticiones
            ' The dialog is prefilled from the selected partition row and its code is locked,
            ' since area plus partition code identify the row to update.
            f.txtCodigo.Text = dgParticiones.CurrentRow.Cells("dgcParticion_codigo").Value.ToString()
            f.txtDescripcion.Text = dgParticiones.CurrentRow.Cells("dgcParticion_Descripcion").Value.ToString()
            f.txtCodigo.Enabled = False


            f.ShowDialog()

            If Not f.cancelado Then

                oAREAS_PARTICIONES.UPDATE(codigo, Int16.Parse(f.txtCodigo.Text), f.txtDescripcion.Text)
                FillDataGridParticiones()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

            f.Dispose()
            f = Nothing
        End If
    End Sub

    Private Sub cmdQuitarParticion_Click(sender As Object, e As EventArgs) Handles cmdQuitarParticion.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "ARCHIVOS", "AREAS") Then Return
        If dgParticiones.CurrentRow IsNot Nothing Then

            Dim Existe As Long
            Using MyCn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                MyCn.Open()
                ' Only active legajos assigned to this area and partition block removal.
                Using MyCm As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LEGAJOS WHERE ACTIVO = 1 AND CODIGO_AREA = " & codigo & " AND CODIGO_PARTICION = " & CShort(dgParticiones.CurrentRow.Cells("dgcParticion_codigo").Value), MyCn)
                    Existe = MyCm.ExecuteScalar()
                End Using
            End Using

            If Existe > 0 Then
                MessageBox.Show("No puede eliminar esta partición. Hay legajos vinculados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                If MessageBox.Show("Está seguro que desea borrar la partición?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then

                    oAREAS_PARTICIONES.DELETE(codigo, CShort(dgParticiones.CurrentRow.Cells("dgcParticion_codigo").Value))
                    FillDataGridParticiones()
                    MessageBox.Show("La partición ha sido eliminada.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
            End If
        End If
    End Sub

    Private Sub cmdCargarFirma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCargarFirma.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "AREAS") Then
            If codigo <> 0 Then
                Dim OFD As New OpenFileDialog
                ' Only BMP files are offered; the whole file is stored as raw bytes.
                OFD.Filter = "Archivo de mapa de bits .BMP|*.bmp"
                If OFD.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

                    Dim MyFs As FileStream = New FileStream(OFD.FileName, FileMode.Open, FileAccess.Read)

                    Dim MyFi As FileInfo = New FileInfo(OFD.FileName)

                    Dim MyTamaño As Long = MyFi.Length
                    ' A VB array bound is the top index, so a 1,000-byte file gives MyArray(999),
                    ' which is 1,000 elements.
                    Dim MyArray(CType(MyTamaño, Integer) - 1) As Byte

                    MyFs.Read(MyArray, 0, CType(MyTamaño, Integer))
                    MyFs.Close()

                    Using MyCn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                        MyCn.Open()
                        Using MyCm As SqlCommand = New SqlCommand("UPDATE AREAS SET FIRMA_RECIBOS = @FIRMA_RECIBOS WHERE CODIGO = @CODIGO", MyCn)
                            MyCm.Parameters.Add("@FIRMA_RECIBOS", SqlDbType.Image, MyArray.Length).Value = MyArray
                            ' The key comes from txtCodigo, which in browse mode holds the code
                            ' Mostrar loaded for codigo.
                            MyCm.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                            MyCm.ExecuteNonQuery()
                        End Using
                    End Using

                    ' The picture is refreshed from the same bytes just written, with no round
                    ' trip to the database.
                    Dim MyMs As MemoryStream = New MemoryStream(MyArray)
                    PictureBox1.Image = Bitmap.FromStream(MyMs)

                    MessageBox.Show("Se ha guardado la imágen.", "ATENCION", MessageBoxButtons.OK)
                End If
            End If
        End If
    End Sub

    Private Sub cmdBorrarFirma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarFirma.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "AREAS") Then
            If codigo <> 0 Then
                Using MyCn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                    MyCn.Open()
                    ' Clearing to NULL makes Mostrar show an empty picture for this area
                    ' afterwards.
                    Using MyCm As SqlCommand = New SqlCommand("UPDATE AREAS SET FIRMA_RECIBOS = NULL WHERE CODIGO = @CODIGO", MyCn)
                        MyCm.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                        MyCm.ExecuteNonQuery()
                    End Using
                End Using

                PictureBox1.Image = Nothing
                MessageBox.Show("Se ha eliminado la imágen.", "ATENCION", MessageBoxButtons.OK)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Row entry does nothing; loading on selection happens in dg_CurrentCellChanged.
    ''' </summary>
    Private Sub dg_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dg.RowEnter

    End Sub
End Class
