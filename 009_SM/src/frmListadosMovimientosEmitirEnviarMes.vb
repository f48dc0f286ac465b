' Shows the accounting movements of one payroll period as a three-level drill-down and can email
' the files of a period folder. A "YYYY/MM" period in txtPeriodo fills lv1 with the settlements
' that have concepts booked to an account other than 0. Selecting one of them fills lv2 with its
' area and sheet groups and a signed total for each. Selecting an lv2 row fills lv3 with the
' per-account sums for that area. periodo_mostrado holds the period last loaded into lv1, and the
' lists are cleared when the box no longer matches it. The mail button reloads lv1, asks for the
' message data and a folder, then attaches every file found in a "Sueldos" subfolder.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.IO
Imports BrimeLin
Imports VelreNex.oMail

Public Class frmListadosMovimientosEmitirEnviarMes

    ''' <summary>
    ''' Text of the period whose settlements are currently in lv1. It stays empty until a load finds
    ''' rows, and it is not updated when the period is invalid or has no movements.
    ''' </summary>
    Dim periodo_mostrado As String = ""

#Region "Basico"

    ''' <summary>
    ''' Hides the status strip when the form is built, so no progress area shows before any work
    ''' starts.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ProgresoStatusStrip1.Visible = False

    End Sub

    ''' <summary>
    ''' Docks the form at the top-left corner and starts on the active period. Year is padded to
    ''' four digits and month to two, for example year 5 and month 3 give "0005/03".
    ''' </summary>
    Private Sub frmContabilidadExportar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        txtPeriodo.Text = Format(ANIO_ACTIVADO, "0000") & "/" & Format(MES_ACTIVADO, "00")
    End Sub

    ''' <summary>
    ''' Hands each keystroke to the shared KeyPressed helper in its integer mode before the box
    ''' accepts it.
    ''' </summary>
    Private Sub txtPeriodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodo.KeyPress

        KeyPressed(e, Comunes.KeyPressedEnum.Entero)

    End Sub

    ''' <summary>
    ''' All three queries read txtPeriodo.Text when they run. Clearing the lists once the text
    ''' differs from the loaded period stops rows of one period from being drilled into with another
    ''' period's filter.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        If txtPeriodo.Text <> periodo_mostrado Then
            lv1.Items.Clear()
            lv2.Items.Clear()
            lv3.Items.Clear()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Fills lv3 with one row for each account that has a non-zero total, for the selected
    ''' settlement and area.
    ''' </summary>
    Private Sub lv2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv2.SelectedIndexChanged
        Dim item As ListViewItem
        Dim liquidacion As Short
        Dim area As Short
        Dim planilla As Short

        ' lv3 is cleared first so that a deselection, where SelectedItems is empty, leaves it
        ' blank.
        lv3.Items.Clear()

        If lv2.SelectedItems.Count <> 0 Then

            ' The settlement number is taken from lv1 because lv2 shows it only on its first row.
            ' Area is column 3 and sheet is column 5 of the lv2 layout built in
            ' lv1_SelectedIndexChanged. Text "03" parses to 3.
            liquidacion = Short.Parse(lv1.SelectedItems(0).SubItems(1).Text)
            area = Short.Parse(lv2.SelectedItems(0).SubItems(3).Text)
            planilla = Short.Parse(lv2.SelectedItems(0).SubItems(5).Text)

            Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()

                ' Groups by settlement, area, sheet and account, skipping account 0 and totals
                ' that sum to zero. When an area has more than one sheet, one account can
                ' therefore appear once per sheet.
                Using cmd As New SqlCommand("SELECT " & _
                                            "LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA, " & _
                                            "CONCEPTOS.CODIGO_CUENTA, " & _
                                            "SUM(MONTO) AS SUMA_MONTO " & _
                                            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                            "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                            "INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                                            "INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA " & _
                                            "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " & _
                                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " & _
                                            "LIQUIDACIONES_RECIBOS.LIQUIDACION = " & CStr(liquidacion) & " AND " & _
                                            "LIQUIDACIONES_RECIBOS.CODIGO_AREA = " & CStr(area) & " AND " & _
                                            "CONCEPTOS.CODIGO_CUENTA <> 0 " & _
                                            "GROUP BY LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA, CONCEPTOS.CODIGO_CUENTA " & _
                                            "HAVING SUM(MONTO) <>0 " & _
                                            "ORDER BY LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, CONCEPTOS.CODIGO_CUENTA", cnn)

                    Dim dr As SqlDataReader = cmd.ExecuteReader

                    While dr.Read

                        item = lv3.Items.Add("")

                        ' Area, area description and sheet are written only on the first row, and
                        ' later rows get blanks so the group reads as one block. The column count
                        ' stays the same: three blanks keep the account and amount in columns 4 to
                        ' 6.
                        If lv3.Items.Count = 1 Then
                            item.SubItems.Add(dr.Item("codigo_area").ToString)
                            item.SubItems.Add(oAREAS.SELECT_DESCRIPCION(CShort(dr.Item("codigo_area"))))
                            ' Sheet numbers are zero-padded to six digits, so 42 is shown as
                            ' "000042".
                            item.SubItems.Add(Format(dr.Item("numero_planilla"), "000000"))
                        Else
                            item.SubItems.Add("")
                            item.SubItems.Add("")
                            item.SubItems.Add("")
                        End If

                        item.SubItems.Add(dr.Item("codigo_cuenta").ToString)

                        item.SubItems.Add(oCUENTAS.SELECT_DESCRIPCION(CInt(dr.Item("codigo_cuenta"))))

                        ' A zero amount is shown as an empty cell, and any other amount uses
                        ' thousands separators with two decimals, so 1234.5 becomes "1,234.50".
                        If CDec(dr.Item("suma_monto")) <> 0 Then
                            item.SubItems.Add(Format(dr.Item("suma_monto"), "#,###,##0.00"))
                        Else
                            item.SubItems.Add("")
                        End If

                    End While

                End Using

            End Using

        End If

    End Sub

    ''' <summary>
    ''' Fills lv2 with one row per area and sheet of the selected settlement and clears lv3, because
    ''' any earlier lv3 content belonged to a row that no longer exists.
    ''' </summary>
    Private Sub lv1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv1.SelectedIndexChanged
        Dim item As ListViewItem
        Dim liquidacion As Short

        lv2.Items.Clear()
        lv3.Items.Clear()

        If lv1.SelectedItems.Count <> 0 Then

            ' Column 1 of lv1 holds the settlement as the two-digit text written by the load. It
            ' is parsed back to a Short for the queries below.
            liquidacion = Short.Parse(lv1.SelectedItems(0).SubItems(1).Text)

            Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()

                ' Returns the distinct area and sheet pairs that have at least one concept mapped
                ' to an account other than 0. They are ordered so the drill-down follows area,
                ' then sheet.
                Using cmd As New SqlCommand("SELECT " & _
                                            "LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA " & _
                                            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                            "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                            "INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                                            "INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA " & _
                                            "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " & _
                                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " & _
                                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & CStr(liquidacion) & " AND " & _
                                            "CONCEPTOS.CODIGO_CUENTA <> 0 " & _
                                            "GROUP BY LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA " & _
                                            "ORDER BY LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA", cnn)

                    Dim dr As SqlDataReader = cmd.ExecuteReader

                    While dr.Read

                        item = lv2.Items.Add("")

                        ' The settlement number and its description appear only on the first row.
                        ' That is why lv2_SelectedIndexChanged reads the settlement from lv1 and
                        ' not from this list.
                        If lv2.Items.Count = 1 Then
                            item.SubItems.Add(Format(dr.Item("liquidacion"), "00"))
                            item.SubItems.Add(oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), liquidacion))
                        Else
                            item.SubItems.Add("")
                            item.SubItems.Add("")
                        End If

                        item.SubItems.Add(dr.Item("codigo_area").ToString)
                        item.SubItems.Add(oAREAS.SELECT_DESCRIPCION(CShort(dr.Item("codigo_area"))))
                        item.SubItems.Add(Format(dr.Item("numero_planilla"), "000000"))

                        ' Totals the whole area in this settlement, across all its sheets and
                        ' without the account filter. Types 1, 3, 4, 5, 6, 8 and 9 add, type 2
                        ' subtracts and other types count as 0. For example, 1000 of type 1 and
                        ' 200 of type 2 give 800.
                        Using cmd2 As New SqlCommand("SELECT " & _
                                                     "SUM(CASE WHEN TIPO = 1 OR TIPO = 3 OR TIPO = 4 OR TIPO = 5 OR TIPO = 6 OR TIPO = 8 OR TIPO = 9 THEN MONTO WHEN TIPO = 2 THEN MONTO * -1 ELSE 0 END) AS SUMA_COMPROMISO " & _
                                                     "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                                     "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                                     "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " & _
                                                     "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " & _
                                                     "LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & dr.Item("liquidacion").ToString & " AND " & _
                                                     "LIQUIDACIONES_RECIBOS.CODIGO_AREA = " & dr.Item("codigo_area").ToString, cnn)

                            Dim dr2 As SqlDataReader = cmd2.ExecuteReader

                            ' SUM over no matching rows returns NULL. Both the NULL case and the
                            ' no-row case show "0.00", so column 6 always has a value.
                            If dr2.Read Then
                                If Not IsDBNull(dr2.Item("suma_compromiso")) Then
                                    item.SubItems.Add(Format(dr2.Item("suma_compromiso"), "#,###,##0.00"))
                                Else
                                    item.SubItems.Add(Format(0, "0.00"))
                                End If
                            Else
                                item.SubItems.Add(Format(0, "0.00"))
                            End If

                        End Using

                    End While

                End Using

            End Using

        End If

    End Sub

    ''' <summary>
    ''' Reloads lv1 for the typed period after clearing all three lists. The mail handler calls this
    ''' first so its lists match the current text.
    ''' </summary>
    Private Sub MostrarToolStripButton_Click(sender As Object, e As EventArgs) Handles MostrarToolStripButton.Click
        Dim dt As New DataTable

        lv1.Items.Clear()
        lv2.Items.Clear()
        lv3.Items.Clear()

        ' An invalid period leaves the lists empty with no message, and periodo_mostrado keeps its
        ' old value.
        If PeriodoOk(txtPeriodo.Text) Then
            Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()

                ' A settlement is listed only when at least one of its concept lines maps to an
                ' existing account other than 0, matching the filters used by the two drill-down
                ' queries.
                Using da As New SqlClient.SqlDataAdapter("SELECT LIQUIDACION FROM LIQUIDACIONES WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND EXISTS " & _
                    "(SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                    "INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA " & _
                    "WHERE ANIO = LIQUIDACIONES.ANIO AND MES = LIQUIDACIONES.MES AND LIQUIDACION = LIQUIDACIONES.LIQUIDACION AND CONCEPTOS.CODIGO_CUENTA <> 0) ORDER BY LIQUIDACION", cnn)

                    da.Fill(dt)

                End Using
            End Using

            ' An empty result exits before periodo_mostrado is set, so a later focus change still
            ' clears the lists.
            If dt.Rows.Count = 0 Then
                MessageBox.Show("No se encontraron movimientos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            For Each row As DataRow In dt.Rows
                Dim item As ListViewItem

                item = lv1.Items.Add("")

                ' Each lv1 row gets the two-digit settlement number, its description and its
                ' comments, all read for the period taken from the text box.
                item.SubItems.Add(Format(row.Item("liquidacion"), "00"))
                item.SubItems.Add(oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), CShort(row.Item("liquidacion"))))
                item.SubItems.Add(oLIQUIDACIONES.SELECT_COMENTARIOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), CShort(row.Item("liquidacion"))))
            Next

            ' Recorded only after a successful load, so txtPeriodo_LostFocus can tell when the
            ' text no longer matches what is shown.
            periodo_mostrado = txtPeriodo.Text
        End If

    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Sends by email every file found in a period folder. The steps are: check the SMTP setup,
    ''' reload the data, ask for the message, then the folder, then read the files and send.
    ''' </summary>
    Private Sub MailToolStripButton1_Click(sender As Object, e As EventArgs) Handles MailToolStripButton1.Click
        Dim destinos_programados As String = ""
        Dim subject As String = ""
        Dim body As String = ""
        Dim directorio As String
        Dim files As IEnumerable(Of String)
        Dim adjuntos() As String
        Dim cancelado As Boolean

        ' A port of Integer.MinValue is taken to mean that no SMTP setup exists, and the handler
        ' stops before touching the lists.
        If oPARAMETROS.SELECT_SMTP_PORT = Integer.MinValue Then
            MessageBox.Show("No se puede enviar por mail porque aún no se realizaó la configuración SMTP. Para completarla diríjase a Archivos y luego Parámetros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Reloading here can itself show "No se encontraron movimientos." In that case lv1 stays
        ' empty and the check below shows a second message.
        MostrarToolStripButton_Click(sender, e)

        If lv1.Items.Count = 0 Then
            MessageBox.Show("No hay datos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The dialog is shown modally with a suggested subject and body. Its fields are copied out
        ' before Dispose because the form is disposed right after.
        With frmDialogoSendMail
            .txtDestinos.Text = "destinatario@correo.example"
            .txtSubject.Text = "Adjunto archivos de " & oORGANIZACION.SELECT_PARAMETROS_NOMBRE() & " correspondientes al período " & txtPeriodo.Text

            .txtBody.Text = .txtSubject.Text & vbCrLf & vbCrLf & "Enviado desde SM (Sistema de Sueldos y Jornales municipal)"
            .ShowDialog()

            If Not .cancelado Then
                destinos_programados = .txtDestinos.Text
                subject = .txtSubject.Text
                body = .txtBody.Text
                cancelado = False
            Else
                cancelado = True
            End If

            .Dispose()
        End With

        If cancelado Then
            Exit Sub
        End If

        '===========================================================
        If FolderBrowserDlg.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If
        '===========================================================

        directorio = IO.Directory.CreateDirectory(FolderBrowserDlg.SelectedPath & "\Sueldos" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & Format(GetAnioPeriodo(txtPeriodo.Text), "0000")).FullName

        Me.Cursor = Cursors.WaitCursor

        Me.ProgresoToolStripProgressBar.Visible = True
        Me.ProcesoToolStripStatusLabel2.Text = "Generando los archivos..."

        Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        '===========================================================
        files = IO.Directory.EnumerateFiles(directorio)

        ' EnumerateFiles is lazy, so Count and each files(i) enumerate the folder again. With no
        ' files, the progress bar, label and cursor are reset before leaving.
        If files.Count = 0 Then
            Me.ProgresoToolStripProgressBar.Visible = False
            Me.ProcesoToolStripStatusLabel2.Text = ""
            Me.Cursor = Cursors.Default
            MessageBox.Show("No hay archivos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The array grows by one slot on each pass and ends with exactly one entry per file, in
        ' enumeration order.
        ReDim adjuntos(0)

        For i As Integer = 0 To files.Count - 1
            ReDim Preserve adjuntos(i)

            adjuntos(i) = files(i)
        Next
        '===========================================================

        Me.Cursor = Cursors.WaitCursor

        ' A failure while sending is reported with its message. The progress bar, label and cursor
        ' are restored afterwards in both outcomes.
        Try
            Send(destinos_programados, "", subject, body, adjuntos)
            MessageBox.Show(CStr(files.Count) & " archivos han sido enviados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar enviar el e-mail." & vbCrLf & vbCrLf & "Detalles:" & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Me.ProgresoToolStripProgressBar.Visible = False
        Me.ProcesoToolStripStatusLabel2.Text = ""

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Does the same load as MostrarToolStripButton_Click. After a successful load it also returns
    ''' focus to the period box and sends a TAB key, moving focus to the next control in tab order.
    ''' </summary>
    Private Sub Mostrar()
        Dim dt As New DataTable

        lv1.Items.Clear()
        lv2.Items.Clear()
        lv3.Items.Clear()

        If PeriodoOk(txtPeriodo.Text) Then
            Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()

                Using da As New SqlClient.SqlDataAdapter("SELECT LIQUIDACION FROM LIQUIDACIONES WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND EXISTS " & _
                    "(SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                    "INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA " & _
                    "WHERE ANIO = LIQUIDACIONES.ANIO AND MES = LIQUIDACIONES.MES AND LIQUIDACION = LIQUIDACIONES.LIQUIDACION AND CONCEPTOS.CODIGO_CUENTA <> 0) ORDER BY LIQUIDACION", cnn)

                    da.Fill(dt)

                End Using
            End Using

            If dt.Rows.Count = 0 Then
                MessageBox.Show("No se encontraron movimientos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            For Each row As DataRow In dt.Rows
                Dim item As ListViewItem

                item = lv1.Items.Add("")

                item.SubItems.Add(Format(row.Item("liquidacion"), "00"))
                item.SubItems.Add(oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), CShort(row.Item("liquidacion"))))
                item.SubItems.Add(oLIQUIDACIONES.SELECT_COMENTARIOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), CShort(row.Item("liquidacion"))))
            Next

            periodo_mostrado = txtPeriodo.Text

            txtPeriodo.Focus()
            SendKeys.Send("{TAB}")

        End If

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs)

    End Sub

 End Class
