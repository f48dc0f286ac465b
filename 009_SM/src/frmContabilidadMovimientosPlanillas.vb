' Lists the payroll sheet numbers assigned in one year and lets the user renumber one of them.
' cmdCargar_Click reads the year's receipt groups into lv, one row per year, month, settlement,
' area and sheet number. cmdModificar_Click reads the selected row's sub-items back as the key
' that identifies which receipts to update. The update therefore depends on the column layout
' written by the load. It also depends on txtAnio still holding the year the list was loaded for.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Public Class frmContabilidadMovimientosPlanillas

    Private Sub frmMovimientosPlanillas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = 0 : Me.Left = 0
        ' The year box is filled only when ANIO_ACTIVADO differs from its type's default value;
        ' otherwise the user types it.
        If ANIO_ACTIVADO <> Nothing Then txtAnio.Text = ANIO_ACTIVADO.ToString
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        ' Without the modify permission for this screen the click does nothing and shows no
        ' message.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "CONTABILIDAD", "NUMEROS DE PLANILLA") Then Exit Sub

        If lv.SelectedItems.Count = 0 Then Exit Sub


        With frmContabilidadMovimientosPlanillasModificar
            Dim anio As Short = Short.Parse(txtAnio.Text)
            ' Sub-item 1 holds "yyyy/MM" as written by the load, so the last two characters give
            ' the month, e.g. "2024/03" gives 3.
            Dim mes As Short = Short.Parse(Microsoft.VisualBasic.Right(lv.SelectedItems.Item(0).SubItems(1).Text, 2))
            Dim liquidacion As Short = Short.Parse(lv.SelectedItems.Item(0).SubItems(2).Text)
            Dim area As Short = Short.Parse(lv.SelectedItems.Item(0).SubItems(4).Text)
            ' The dialog opens with the current number, still zero-padded as the list shows it.
            .txtNumero.Text = lv.SelectedItems.Item(0).SubItems(6).Text
            .ShowDialog()
            ' On cancel, the jump to salir still disposes the dialog.
            If .cancelado Then GoTo salir

            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                Try
                    cn.Open()
                    'verificar que no exista esa planilla
                    Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & anio & " AND NUMERO_PLANILLA = @NUMERO AND NOT (ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO_AREA = " & area & " AND NUMERO_PLANILLA = " & lv.SelectedItems.Item(0).SubItems(6).Text & ")", cn)
                        cmd.Parameters.AddWithValue("@NUMERO", .txtNumero.Text)
                        If CLng(cmd.ExecuteScalar) > 0 Then
                            ' A clash is only a warning; "No" is the default button and aborts,
                            ' "Yes" proceeds with a duplicate number.
                            If MessageBox.Show("El número de planilla ingresado ya está asignado." & vbCrLf & vbCrLf & "Ingorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                                GoTo salir
                            End If
                        End If
                    End Using


                    Dim tr As SqlTransaction = cn.BeginTransaction
                    ' The WHERE clause uses the group's full key including its old sheet number,
                    ' so only receipts of this exact row change. Short.Parse turns the padded text
                    ' back into a number, e.g. "000042" into 42.
                    Using cmd As New SqlClient.SqlCommand("UPDATE LIQUIDACIONES_RECIBOS SET NUMERO_PLANILLA = @NUMERO WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO_AREA = " & area & " AND NUMERO_PLANILLA = " & Short.Parse(lv.SelectedItems.Item(0).SubItems(6).Text), cn, tr)
                        cmd.Parameters.AddWithValue("@NUMERO", .txtNumero.Text)
                        cmd.ExecuteNonQuery()
                    End Using
                    tr.Commit()
                    ' The list is updated in place instead of reloading; e.g. an entry of 42 is
                    ' shown as "000042" to match the load's format.
                    lv.SelectedItems.Item(0).SubItems(6).Text = Format(Integer.Parse(.txtNumero.Text), "000000")
                    MessageBox.Show("Se actualizó el Nº de Planilla.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    ' Any failure while checking or updating only shows the message; the list row
                    ' keeps its old number.
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End Using
salir:
            ' Reached on cancel, on declining the duplicate warning, and after success or error,
            ' so the dialog is always disposed.
            .Dispose()
        End With
    End Sub

    Private Sub txtAnio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnio.GotFocus
        txtAnio.SelectAll()
    End Sub

    Private Sub txtAnio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnio.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtAnio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnio.LostFocus
        ' Clearing the list whenever the year box loses focus keeps its rows tied to the year now
        ' shown. cmdModificar_Click takes the year from the box, not from the row.
        lv.Items.Clear()
    End Sub

    Private Sub cmdCargar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCargar.Click
        If Not IsNumeric(txtAnio.Text) Then
            MessageBox.Show("Año incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAnio.Focus()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Try

        lv.Items.Clear()

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Dim strSQL As String

            ' Both queries return the same grouped rows; the radio button only switches the sort
            ' between ascending and fully descending.
            If rbNormal.Checked Then
                strSQL = "SELECT LIQUIDACIONES_RECIBOS.ANIO, LIQUIDACIONES_RECIBOS.MES, LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES.DESCRIPCION, LIQUIDACIONES.COMENTARIOS, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA " & _
                    "FROM LIQUIDACIONES_RECIBOS INNER JOIN LIQUIDACIONES ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
                    "WHERE LIQUIDACIONES_RECIBOS.ANIO = @ANIO " & _
                    "GROUP BY LIQUIDACIONES_RECIBOS.ANIO, LIQUIDACIONES_RECIBOS.MES, LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES.DESCRIPCION, LIQUIDACIONES.COMENTARIOS, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA " & _
                    "ORDER BY LIQUIDACIONES_RECIBOS.ANIO, LIQUIDACIONES_RECIBOS.MES, LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA"
            Else 'invertido
                strSQL = "SELECT LIQUIDACIONES_RECIBOS.ANIO, LIQUIDACIONES_RECIBOS.MES, LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES.DESCRIPCION, LIQUIDACIONES.COMENTARIOS, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA " & _
                    "FROM LIQUIDACIONES_RECIBOS INNER JOIN LIQUIDACIONES ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
                    "WHERE LIQUIDACIONES_RECIBOS.ANIO = @ANIO " & _
                    "GROUP BY LIQUIDACIONES_RECIBOS.ANIO, LIQUIDACIONES_RECIBOS.MES, LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES.DESCRIPCION, LIQUIDACIONES.COMENTARIOS, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA " & _
                    "ORDER BY LIQUIDACIONES_RECIBOS.ANIO DESC, LIQUIDACIONES_RECIBOS.MES DESC, LIQUIDACIONES_RECIBOS.LIQUIDACION DESC, LIQUIDACIONES_RECIBOS.CODIGO_AREA DESC"
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, cn)
                ' The year is passed as text; cmdCargar_Click only checked it with IsNumeric
                ' above.
                cmd.Parameters.AddWithValue("@ANIO", txtAnio.Text)
                With cmd.ExecuteReader
                    While .Read
                        Dim item As ListViewItem

                        ' Rows of the currently active year, month and settlement get image 0; all
                        ' others get -1, which shows no image.
                        If CShort(.Item("anio")) = ANIO_ACTIVADO And CShort(.Item("mes")) = MES_ACTIVADO And CShort(.Item("liquidacion")) = LIQUIDACION_ACTIVADO Then
                            item = lv.Items.Add("", 0)
                        Else
                            item = lv.Items.Add("", -1)
                        End If

                        ' Column order matters: cmdModificar_Click reads sub-items 1, 2, 4 and 6
                        ' by position.
                        item.SubItems.Add(Format(.Item("anio"), "0000") & "/" & Format(.Item("mes"), "00"))
                        item.SubItems.Add(.Item("liquidacion").ToString)
                        ' Comments are appended after " - " only when present, e.g. "Mensual -
                        ' Ajuste" or just "Mensual".
                        item.SubItems.Add(.Item("descripcion").ToString & IIf(.Item("comentarios").ToString <> "", " - " & .Item("comentarios").ToString, "").ToString)
                        item.SubItems.Add(.Item("codigo_area").ToString)
                        ' The area description is looked up once per row through oAREAS.
                        item.SubItems.Add(oAREAS.SELECT_DESCRIPCION(CShort(.Item("codigo_area"))))
                        item.SubItems.Add(Format(.Item("numero_planilla"), "000000"))
                    End While
                End With
            End Using
        End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Reached after success or after the error message, so the wait cursor never stays on.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
