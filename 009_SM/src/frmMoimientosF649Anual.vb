' Runs the yearly F.649 income-tax liquidation for a chosen fiscal year (ejercicio) from a single
' form. Changing the selection in txtNomina fills lvPendientes with employee files (legajos) that
' still lack an annual F.649 record. Legajos whose exit date is too early go to lvFinales instead.
' cmdComenzar sends each checked pending row to mMovimientosLiquidacionF649.LiquidacionGanancias,
' and MostrarGrabados then lists the saved F.649 rows of TIPO 1 in lvGrabados, where they can be
' deleted or printed through a Crystal report. Every action reads the year from txtEjercicio, so
' the three lists only agree while that text stays the same.
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

Public Class frmMoimientosF649Anual

    ''' <summary>
    ''' Rebuilds the pending list for the year in txtEjercicio, using a selection mode chosen by the
    ''' txtNomina index: 1 is a gross-pay threshold, 2 is all active legajos, 3 is active legajos
    ''' with certain ganancias concepts, and 4 is one legajo picked by the user.
    ''' </summary>
    Private Sub txtNomina_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNomina.SelectedIndexChanged

        ' The list is cleared before any validation, so an invalid year still leaves lvPendientes
        ' empty.
        lvPendientes.Items.Clear()

        ' Index 0 means no mode is selected. The Load handler sets this index, so opening the form
        ' only clears the list.
        If txtNomina.SelectedIndex = 0 Then
            Exit Sub
        End If

        If txtEjercicio.Text = "" Then
            MessageBox.Show("Indique el ejercicio.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtEjercicio.Focus()
            Exit Sub
        End If

        Dim ejercicio As Short

        ' Short.TryParse rejects non-numeric text and anything above 32767, so the CInt, CShort
        ' and Integer.Parse calls further down run on a value that has already been checked.
        If Not Short.TryParse(txtEjercicio.Text, ejercicio) Then
            MessageBox.Show("Ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtEjercicio.Focus()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Select Case txtNomina.SelectedIndex
            Case 1

                ' Mode 1 reads every legajo, active or not, into a DataTable first, so the adapter
                ' has closed its reader before the per-legajo commands reuse cn.
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cn.Open()

                    Dim dt As New DataTable

                    Using da As New SqlDataAdapter("SELECT LEGAJO FROM LEGAJOS ORDER BY NOMBRE", cn)
                        da.Fill(dt)
                    End Using

                    ' Se calcula el sueldo bruto para ver si supera el $ 1.000.000,00
                    For Each row As DataRow In dt.Rows

                        Dim legajo As Long = CLng(row(0))
                        ' RemuneracionBruta opens its own connection, so calling it here does not
                        ' touch cn.
                        Dim total As Decimal = RemuneracionBruta(legajo)

                        ' The threshold is inclusive. For example, a net sum of exactly
                        ' 1,000,000.00 is listed, but 999,999.99 is not.
                        If total >= 1000000 Then

                            ' Se verifica si ya existe la liquidación anual.
                            If Not EXISTE_F649_ANUAL(txtEjercicio.Text, legajo) Then
                                ' A second query fetches the name for the listed row. The total
                                ' computed above is reused for the display column, so the sum is
                                ' not recalculated.
                                Dim sqlLegajos As String = "SELECT LEGAJO, NOMBRE FROM LEGAJOS WHERE LEGAJO = " & legajo

                                Using cm As New SqlCommand(sqlLegajos, cn)
                                    Dim dr As SqlDataReader = cm.ExecuteReader()
                                    dr.Read()

                                    ' Pending rows use six columns: an empty text column, legajo,
                                    ' name, formatted gross pay, a status column (index 4) that
                                    ' cmdComenzar fills in, and "NO". Each row starts checked.
                                    With lvPendientes.Items.Add("")
                                        .SubItems.Add(dr("legajo").ToString)
                                        .SubItems.Add(dr("nombre").ToString)
                                        .SubItems.Add(Format(total, "###,###,##0.00"))
                                        .SubItems.Add("")
                                        .SubItems.Add("NO")
                                        .Checked = True
                                    End With

                                    dr.Close()
                                End Using
                            End If
                        End If
                    Next
                End Using

            Case 2
                ' Modes 2 and 3 also clear lvFinales, because these modes are the ones that sort
                ' legajos between the two lists.
                lvPendientes.Items.Clear()
                lvFinales.Items.Clear()

                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cn.Open()

                    Using cm As New SqlCommand("SELECT * FROM LEGAJOS WHERE ACTIVO = 1 ORDER BY NOMBRE", cn)

                        Dim dr As SqlDataReader = cm.ExecuteReader()

                        Me.Cursor = Cursors.WaitCursor

                        While dr.Read()

                            Dim fechaEgreso As Date

                            ' A null exit date, or one on or after 12 December of the year,
                            ' becomes Date.MaxValue. That value always passes the later
                            ' comparison, so the legajo counts as still employed. For example,
                            ' with year 2020, an egreso of 2020-12-20 becomes MaxValue, while
                            ' 2020-06-30 keeps its own date.
                            If IsDBNull(dr("egreso")) Then
                                fechaEgreso = Date.MaxValue
                            Else
                                If CDate(dr("egreso")) >= DateSerial(CInt(txtEjercicio.Text), 12, 12) Then
                                    fechaEgreso = Date.MaxValue
                                Else
                                    fechaEgreso = CDate(dr("egreso"))
                                End If
                            End If

                            ' Legajos that already have an annual F.649 for this year are skipped
                            ' in both lists.
                            If Not EXISTE_F649_ANUAL(txtEjercicio.Text, CLng(dr("legajo"))) Then

                                ' If the effective exit date is on or after the cutoff, the legajo
                                ' goes to lvPendientes. An earlier date puts it in lvFinales,
                                ' marked for a final liquidation, with no checkbox state set.
                                If fechaEgreso >= DateSerial(Integer.Parse(txtEjercicio.Text), 12, 12) Then
                                    With lvPendientes.Items.Add("")
                                        .SubItems.Add(dr("legajo").ToString)
                                        .SubItems.Add(dr("nombre").ToString)
                                        .SubItems.Add(Format(RemuneracionBruta(CLng(dr("legajo"))), "###,###,##0.00"))
                                        .SubItems.Add("")
                                        .SubItems.Add("NO")
                                        .Checked = True
                                    End With
                                Else
                                    With lvFinales.Items.Add("")
                                        .SubItems.Add(dr("legajo").ToString)
                                        .SubItems.Add(dr("nombre").ToString)
                                        .SubItems.Add(Format(RemuneracionBruta(CLng(dr("legajo"))), "###,###,##0.00"))
                                        .SubItems.Add("CORRESPONDE LIQUIDACION FINAL")
                                    End With
                                End If
                            End If
                        End While

                        Me.Cursor = Cursors.Default

                    End Using
                End Using

                ' The message and Exit Sub come after the cursor has already been reset inside the
                ' Using block, so the wait cursor does not remain.
                If lvPendientes.Items.Count = 0 Then
                    MessageBox.Show("No se encontraron legajos con Liquidaciones F.649 pendientes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
            Case 3
                lvPendientes.Items.Clear()
                lvFinales.Items.Clear()

                ' Mode 3 repeats the exit-date sorting of mode 2, but first requires concept rows
                ' that match the query below.
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cn.Open()

                    Using cm As New SqlCommand("SELECT * FROM LEGAJOS WHERE ACTIVO = 1 ORDER BY NOMBRE", cn)

                        Dim dr As SqlDataReader = cm.ExecuteReader()

                        Me.Cursor = Cursors.WaitCursor

                        While dr.Read()

                            Dim fechaEgreso As Date

                            If IsDBNull(dr("egreso")) Then
                                fechaEgreso = Date.MaxValue
                            Else
                                If CDate(dr("egreso")) >= DateSerial(CInt(txtEjercicio.Text), 12, 12) Then
                                    fechaEgreso = Date.MaxValue
                                Else
                                    fechaEgreso = CDate(dr("egreso"))
                                End If
                            End If

                            ' The query counts the legajo's receipt concepts with TIPO_GANANCIAS
                            ' 90 in the selected year, or 91 in the following year. For example,
                            ' year 2022 checks for type 90 in 2022 and type 91 in 2023. GROUP BY
                            ' returns no row when nothing matches.
                            Using cm1 As New SqlCommand("SELECT COUNT(*) " & _
                                    "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                    "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO AND LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " & _
                                    "INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                                    "WHERE LIQUIDACIONES_RECIBOS.LEGAJO = @legajo" & _
                                    " AND ((LIQUIDACIONES_RECIBOS.ANIO = @anio AND CONCEPTOS.TIPO_GANANCIAS = 90)" & _
                                    " OR (LIQUIDACIONES_RECIBOS.ANIO = @anioSiguiente AND CONCEPTOS.TIPO_GANANCIAS = 91)) " & _
                                    "GROUP BY LIQUIDACIONES_RECIBOS.LEGAJO", cn)

                                cm1.Parameters.AddWithValue("@legajo", CLng(dr("legajo")))
                                cm1.Parameters.AddWithValue("@anio", CInt(txtEjercicio.Text))
                                cm1.Parameters.AddWithValue("@anioSiguiente", CShort(txtEjercicio.Text) + 1)

                                ' When the grouped query returns no row, ExecuteScalar gives
                                ' Nothing, and CLng turns that into 0, so the legajo is skipped.
                                If CLng(cm1.ExecuteScalar) > 0 Then

                                    If Not EXISTE_F649_ANUAL(txtEjercicio.Text, CLng(dr("legajo"))) Then

                                        If fechaEgreso >= DateSerial(Integer.Parse(txtEjercicio.Text), 12, 12) Then
                                            With lvPendientes.Items.Add("")
                                                .SubItems.Add(dr("legajo").ToString)
                                                .SubItems.Add(dr("nombre").ToString)
                                                .SubItems.Add(Format(RemuneracionBruta(CLng(dr("legajo"))), "###,###,##0.00"))
                                                .SubItems.Add("")
                                                .SubItems.Add("NO")
                                                .Checked = True
                                            End With
                                        Else
                                            With lvFinales.Items.Add("")
                                                .SubItems.Add(dr("legajo").ToString)
                                                .SubItems.Add(dr("nombre").ToString)
                                                .SubItems.Add(Format(RemuneracionBruta(CLng(dr("legajo"))), "###,###,##0.00"))
                                                .SubItems.Add("CORRESPONDE LIQUIDACION FINAL")
                                            End With
                                        End If
                                    End If

                                End If
                            End Using

                        End While

                        Me.Cursor = Cursors.Default

                    End Using
                End Using

                If lvPendientes.Items.Count = 0 Then
                    MessageBox.Show("No se encontraron legajos con Liquidaciones F.649 pendientes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
            Case 4
                Dim legajo As Long

                ' A result of 0 from BuscarLegajo is treated as nothing selected, and the list is
                ' left as it was.
                legajo = BuscarLegajo(True, False)

                If legajo <> 0 Then

                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()

                        Using cm As New SqlCommand("SELECT * FROM LEGAJOS WHERE LEGAJO = " & legajo, cn)

                            Dim dr As SqlDataReader = cm.ExecuteReader()
                            dr.Read()

                            Dim fechaEgreso As Date

                            If IsDBNull(dr("egreso")) Then
                                fechaEgreso = Date.MaxValue
                            Else
                                If CDate(dr("egreso")) >= DateSerial(CInt(txtEjercicio.Text), 12, 12) Then
                                    fechaEgreso = Date.MaxValue
                                Else
                                    fechaEgreso = CDate(dr("egreso"))
                                End If
                            End If

                            ' Mode 4 rejects a single legajo instead of routing it to lvFinales.
                            ' It uses the same cutoff as modes 2 and 3 and resets the cursor
                            ' before leaving.
                            If fechaEgreso < DateSerial(Integer.Parse(txtEjercicio.Text), 12, 12) Then
                                MessageBox.Show("Legajo con fecha de egreso anterior al 31/12.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If

                            If EXISTE_F649_ANUAL(txtEjercicio.Text, CLng(dr("legajo"))) Then
                                MessageBox.Show("Liquidación anua existente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If

                            ' The list is cleared only after both checks pass, so a rejected pick
                            ' leaves lvPendientes empty, as it was cleared on entry.
                            lvPendientes.Items.Clear()

                            Dim lvSD As ListViewItem

                            ' The item text here is the name, where the other modes use an empty
                            ' string. Columns 1 to 5 keep the same layout, so cmdComenzar reads
                            ' them the same way.
                            lvSD = lvPendientes.Items.Add(oLEGAJOS.SELECT_NOMBRE(legajo), "", 0)
                            lvSD.SubItems.Add(legajo.ToString)
                            lvSD.SubItems.Add(oLEGAJOS.SELECT_NOMBRE(legajo))
                            lvSD.SubItems.Add(Format(RemuneracionBruta(CLng(dr("legajo"))), "###,###,##0.00"))
                            lvSD.SubItems.Add("")
                            lvSD.SubItems.Add("NO")
                            lvSD.Checked = True

                        End Using
                    End Using
                End If
        End Select

        ' The cursor is reset for the normal path out of every mode.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Returns the net yearly gross pay of one legajo for the year in txtEjercicio. It adds MONTO
    ''' for concept rows that are not of the discount type and subtracts it for discount rows. Only
    ''' rows whose TIPO_GANANCIAS is regular or non-habitual gross pay are counted. For example,
    ''' 800,000 regular plus 300,000 non-habitual minus a 50,000 discount gives 1,050,000.
    ''' </summary>
    Private Function RemuneracionBruta(ByVal legajo As Long) As Decimal

        Dim sql As String = "SELECT SUM(CASE WHEN TIPO <> " & CStr(oCONCEPTOS.TIPO_DESCUENTO) & " THEN MONTO ELSE -MONTO END) " & _
    "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
    "WHERE LEGAJO = @legajo" & _
    " AND ANIO = @anio" & _
    " AND (TIPO_GANANCIAS = " & CStr(Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_BRUTA) & _
    " OR TIPO_GANANCIAS = " & CStr(Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_NO_HABITUAL) & ")"

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using cm As New SqlCommand(sql, cn)
                cm.Parameters.AddWithValue("@legajo", legajo)
                cm.Parameters.AddWithValue("@anio", CInt(txtEjercicio.Text))
                Dim dr As SqlDataReader = cm.ExecuteReader()
                If dr.Read Then
                    ' SUM yields NULL when no rows match, and that case returns 0 rather than
                    ' failing in CDec.
                    If dr(0) IsNot DBNull.Value Then
                        RemuneracionBruta = CDec(dr(0))
                    Else
                        RemuneracionBruta = 0
                    End If
                Else
                    RemuneracionBruta = 0
                End If
            End Using
        End Using

    End Function

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Selecting the whole year on focus means typing replaces the previous year.
    ''' </summary>
    Private Sub txtEjercicio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEjercicio.GotFocus
        txtEjercicio.SelectAll()
    End Sub

    Private Sub txtEjercicio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEjercicio.KeyPress
        ' Key filtering is handed to the shared KeyPressed helper in its Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub frmMoimientosF649_Anual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' Setting index 0 raises SelectedIndexChanged, which only clears lvPendientes.
        txtNomina.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Runs the annual liquidation for every checked pending row, in list order. It updates the
    ''' progress bar and the status column as it goes, and can be interrupted through cmdParar.
    ''' </summary>
    Private Sub cmdComenzar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComenzar.Click

        ' The add permission for this menu entry is checked before any validation. Without it the
        ' click does nothing.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION ANUAL") Then
            Exit Sub
        End If

        ' LOG_OBSERVACION is declared once and passed to every LiquidacionGanancias call. Its
        ' value after each call decides the status text of that row.
        Dim LOG_OBSERVACION As String = ""

        If txtEjercicio.Text = "" Then
            MessageBox.Show("Indique el ejercicio.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtEjercicio.Focus()
            Exit Sub
        End If

        Dim ejercicio As Short

        If Not Short.TryParse(txtEjercicio.Text, ejercicio) Then
            MessageBox.Show("Ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtEjercicio.Focus()
            Exit Sub
        End If

        ' This is a string comparison of zero-padded "YYYY/MM" values, so the active period must
        ' be December of the year or later. For example, active 2021/01 against "2020/12"
        ' proceeds, while active 2020/11 is stopped.
        If Format(ANIO_ACTIVADO, "0000") & "/" & Format(MES_ACTIVADO, "00") < txtEjercicio.Text & "/12" Then
            MessageBox.Show("No está en el período activo correcto." & vbNewLine, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        If lvPendientes.CheckedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar el o los legajos que desea incluir en la liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ' Disabling the inputs keeps the year and the lists fixed while the loop reads them. The
        ' button swap makes cmdParar the only way to interrupt.
        Habilitado(False)
        cmdParar.Visible = True
        cmdComenzar.Visible = False

        Me.Cursor = Cursors.WaitCursor

        Dim REFERENCIA As String

        ToolStripProgressBar1.Minimum = 0
        ' The maximum equals the number of checked rows, and each finished row sets the value to x
        ' + 1, so the bar is full after the last row.
        ToolStripProgressBar1.Maximum = lvPendientes.CheckedItems.Count

        For x As Integer = 0 To lvPendientes.CheckedItems.Count - 1

            ' Column 1 holds the legajo number in every mode, including mode 4, whose item text is
            ' the name.
            Dim legajo As Long = Long.Parse(lvPendientes.CheckedItems(x).SubItems(1).Text)

            ' The reference is the active payroll period, not the ejercicio, so every row in one
            ' run gets the same reference.
            REFERENCIA = Format(ANIO_ACTIVADO, "0000") & "/" & Format(MES_ACTIVADO, "00")

            ' Se agrega el legajo liquidación F.649 Anual.

            Dim mes As Byte = 1
            ' The month 1 and liquidation 0 passed here are fixed for every legajo.
            Dim liquidacion As Byte = 0

            Try

                ' The liquidation routine is only called for years from 2017 on. For earlier years
                ' no call is made, and the row's status is set from whatever LOG_OBSERVACION
                ' holds.
                If Integer.Parse(txtEjercicio.Text) >= 2017 Then
                    mMovimientosLiquidacionF649.LiquidacionGanancias(legajo, txtEjercicio.Text, mes, liquidacion, REFERENCIA, LOG_OBSERVACION)
                End If

                ToolStripProgressBar1.Value = x + 1

            Catch ex As Exception
                ' The first exception stops the whole run. Exit For skips the status update, so
                ' the failing row keeps an empty column 4 and stays in the list.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit For
            End Try

            ' Column 4 gets the observation text when the routine reported one, and "SI"
            ' otherwise. Only "SI" rows are removed after the loop.
            If LOG_OBSERVACION <> "" Then
                lvPendientes.CheckedItems(x).SubItems(4).Text = LOG_OBSERVACION
            Else
                lvPendientes.CheckedItems(x).SubItems(4).Text = "SI"
            End If

            ' DoEvents lets a cmdParar click run during the loop. That handler makes cmdComenzar
            ' visible again, and this check reads that as the stop signal.
            Application.DoEvents()
            If cmdComenzar.Visible = True Then
                MessageBox.Show("El proceso fue interrumpido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit For
            End If

        Next

        ' After the loop, rows marked "SI" leave the pending list, while rows with an observation
        ' stay, showing their message.
        ToolStripProgressBar1.Value = 0

        For Each lvSD As ListViewItem In lvPendientes.CheckedItems
            If lvSD.SubItems(4).Text = "SI" Then
                lvPendientes.Items.Remove(lvSD)
            End If
        Next

        ' The saved list is reloaded so that newly created F.649 records appear.
        MostrarGrabados()

        Me.Cursor = Cursors.Default

        Habilitado(True)
        cmdComenzar.Visible = True
        cmdComenzar.Focus()
        cmdParar.Visible = False

        MessageBox.Show("Proceso concluido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Fills lvGrabados with the F.649 rows of TIPO 1 for the year in txtEjercicio, ordered by
    ''' name. It is called after processing, after deletions, and when the year box loses focus.
    ''' </summary>
    Private Sub MostrarGrabados()

        lvGrabados.Items.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using cm As New SqlCommand("SELECT * FROM F649 WHERE EJERCICIO = @ejercicio AND TIPO = 1 ORDER BY NOMBRE", cn)
                cm.Parameters.AddWithValue("@ejercicio", txtEjercicio.Text)

                Dim dr As SqlDataReader = cm.ExecuteReader()

                While dr.Read()
                    With lvGrabados.Items.Add("")
                        .SubItems.Add(dr("legajo").ToString)
                        .SubItems.Add(dr("nombre").ToString)
                        .SubItems.Add(Format(CDec(dr("impuesto_determinado")), "0.00"))
                        .SubItems.Add(Format(CDec(dr("retencion_ganancias")), "0.00"))
                        .SubItems.Add(Format(CDec(dr("otros_computables")), "0.00"))
                        ' The balance column is the determined tax minus withheld tax minus other
                        ' creditable amounts. For example, 100,000 - 70,000 - 10,000 shows
                        ' 20000.00.
                        .SubItems.Add(Format(CDec(dr("impuesto_determinado")) - CDec(dr("retencion_ganancias")) - CDec(dr("otros_computables")), "0.00"))
                        .SubItems.Add(dr("periodo").ToString)
                        .SubItems.Add("")
                    End With
                End While

            End Using
        End Using

    End Sub

    Private Sub cmdPendientes_marcartodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPendientes_marcartodos.Click
        For Each lvSD As ListViewItem In lvPendientes.Items
            lvSD.Checked = True
        Next
    End Sub

    Private Sub cmdPendientes_desmarcar_todos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPendientes_desmarcar_todos.Click
        For Each lvSD As ListViewItem In lvPendientes.Items
            lvSD.Checked = False
        Next
    End Sub

    Private Sub cmdPendientes_invertirmarcas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPendientes_invertirmarcas.Click
        For Each lvSD As ListViewItem In lvPendientes.Items
            lvSD.Checked = Not lvSD.Checked
        Next
    End Sub

    Private Sub cmdGrabados_marcartodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabados_marcartodos.Click
        For Each lvSD As ListViewItem In lvGrabados.Items
            lvSD.Checked = True
        Next
    End Sub

    Private Sub cmdGrabados_desmarcartodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabados_desmarcartodos.Click
        For Each lvSD As ListViewItem In lvGrabados.Items
            lvSD.Checked = False
        Next
    End Sub

    Private Sub cmdGrabados_invertirmarcas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabados_invertirmarcas.Click
        For Each lvSD As ListViewItem In lvGrabados.Items
            lvSD.Checked = Not lvSD.Checked
        Next
    End Sub

    Private Sub txtEjercicio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEjercicio.LostFocus
        ' Leaving the year box drops pending rows built for the previous year and shows the saved
        ' rows of the new one.
        lvPendientes.Items.Clear()
        MostrarGrabados()
    End Sub

    Private Sub cmdGrabados_borrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabados_borrar.Click

        ' The delete permission for this menu entry is checked before anything else.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION ANUAL") Then
            Exit Sub
        End If

        If lvGrabados.CheckedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar los items que desea eliminar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ' No is the default button, so pressing Enter cancels the deletion.
        If MessageBox.Show("Ha seleccionado eliminar los items." & vbNewLine & vbNewLine & "Está seguro que desea eliminarlos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Each checked legajo is deleted and committed in its own transaction. If a later one
            ' fails, the earlier deletions stay committed.
            For Each lvSD As ListViewItem In lvGrabados.CheckedItems
                Dim tr As SqlTransaction = cn.BeginTransaction
                DELETE_F649_ANUAL(tr, txtEjercicio.Text, Long.Parse(lvSD.SubItems(1).Text))
                tr.Commit()
            Next
        End Using

        ' The list is reloaded from the database, so it shows what remains after the deletions.
        MostrarGrabados()
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)

    End Sub

    ''' <summary>
    ''' Prints the F.649 report for the single selected legajo in lvGrabados and the year in
    ''' txtEjercicio.
    ''' </summary>
    Private Sub cmdGrabadosImprimirLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabadosImprimirLegajo.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION ANUAL") Then
            Exit Sub
        End If

        Dim rpt As New LiquidacionEX649

        If lvGrabados.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione un legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ' Cambia los datos de conexión y luego se toma la configuración del Crystal
        rpt.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        ' The report's first data source is pointed at the configured server, database and login
        ' before Refresh and VerifyDatabase, so the report reads the same database as the form.
        rpt.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rpt.Refresh()
        rpt.VerifyDatabase()
        ' FIN DE Y LUEGO TOMO LA CONFIGURACION DE CRYSTAL

        ' Parámetro de empleador
        rpt.SetParameterValue("NOMBRE_EMPLEADOR", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)

        ' Parámetro de CUIT empleador
        rpt.SetParameterValue("CUIT_EMPLEADOR", oORGANIZACION.SELECT_PARAMETROS_CUIT)

        ' The legajo is parsed to Long and written back as a string, so only digits reach the
        ' formula. Single quotes in the year are doubled inside the quoted literal, and TIPO = 1
        ' matches the rows shown in lvGrabados.
        rpt.RecordSelectionFormula = "{F649.LEGAJO} = " & Long.Parse(lvGrabados.SelectedItems(0).SubItems(1).Text).ToString() & " AND {F649.EJERCICIO} = '" & txtEjercicio.Text.Replace("'", "''") & "' AND {F649.TIPO} = 1"

        ' se carga la propiedad del formulario con el informe (parámetro frmReportesViewer.crv.ReportSource) 
        ' y se lo muestra en pantalla par su visualización
        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.Text = Me.Text
        ' The viewer opens maximized for a single legajo. The print-all path leaves the window
        ' state unchanged.
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Show()

    End Sub

    ''' <summary>
    ''' Besides restoring the form, showing cmdComenzar again is the signal that the processing loop
    ''' checks after each row.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        Habilitado(True)
        cmdComenzar.Visible = True
        cmdComenzar.Focus()
        cmdParar.Visible = False
    End Sub

    ''' <summary>
    ''' Turns the year box, the mark and delete buttons, the exit button and both list views on or
    ''' off together. The visibility of cmdComenzar and cmdParar is left to the callers.
    ''' </summary>
    Private Sub Habilitado(ByVal flag As Boolean)

        ' BEGIN PARAMETRIZAR PARA LIQUIDACION MENSUAL Y ANUAL
        txtEjercicio.Enabled = flag
        ' FIN DE BEGIN PARAMETRIZAR
        txtEjercicio.Enabled = flag

        cmdPendientes_marcartodos.Enabled = flag
        cmdPendientes_desmarcar_todos.Enabled = flag
        cmdPendientes_invertirmarcas.Enabled = flag

        cmdGrabados_marcartodos.Enabled = flag
        cmdGrabados_desmarcartodos.Enabled = flag
        cmdGrabados_invertirmarcas.Enabled = flag
        cmdGrabados_borrar.Enabled = flag

        cmdSalir.Enabled = flag
        lvPendientes.Enabled = flag
        lvGrabados.Enabled = flag

    End Sub

    ''' <summary>
    ''' Prints every saved F.649 row of TIPO 1 for the year in one report, using the same connection
    ''' setup and parameters as the single-legajo print.
    ''' </summary>
    Private Sub cmdImprimirTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirTodo.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION ANUAL") Then
            Exit Sub
        End If

        Dim rpt As New LiquidacionEX649

        ' Cambia los datos de conexión y luego se toma la configuración del Crystal
        rpt.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rpt.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rpt.Refresh()
        rpt.VerifyDatabase()
        ' FIN DE Y LUEGO TOMO LA CONFIGURACION DE CRYSTAL

        ' Parámetro de empleador
        rpt.SetParameterValue("NOMBRE_EMPLEADOR", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)

        ' Parámetro de CUIT empleador
        rpt.SetParameterValue("CUIT_EMPLEADOR", oORGANIZACION.SELECT_PARAMETROS_CUIT)

        ' This is the same filter as the single-legajo report without the legajo condition, so it
        ' covers all legajos of the year in txtEjercicio.
        rpt.RecordSelectionFormula = "{F649.EJERCICIO} = '" & txtEjercicio.Text.Replace("'", "''") & "' AND {F649.TIPO} = 1"

        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()

    End Sub

End Class
