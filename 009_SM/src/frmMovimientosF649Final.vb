' Windows form that finds employees whose exit month matches the period typed in txtPeriodo and
' who have no F.649 final record yet, runs the final income-tax settlement (LiquidacionGanancias
' with type FINAL) for the checked ones, and shows, deletes and prints the saved F649 rows with
' TIPO = 2. Leaving txtPeriodo reloads the saved list, and choosing an option in txtNomina fills
' the pending list. cmdComenzar processes the checked pending rows and moves them to the saved
' list. Columns 3 and 4 of the pending list carry each row's result message and its processed
' flag. cmdParar stops the run only by making cmdComenzar visible again, which the processing loop
' checks after each employee.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports BrimeLin
Imports QuaneVan

Public Class frmMovimientosF649Final

    ''' <summary>
    ''' Validates the period first, then fills lvPendientes by the selected index. Index 1 lists
    ''' every active employee leaving in the period. Index 2 also requires concept lines of
    ''' TIPO_GANANCIAS 90 or 92 in the period's year. Index 3 checks one employee chosen with
    ''' BuscarLegajo. Index 0 only runs the period check.
    ''' </summary>
    Private Sub txtNomina_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNomina.SelectedIndexChanged
        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If
        Select Case txtNomina.SelectedIndex
            Case 1
                lvPendientes.Items.Clear()
                Using SqlConn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    Dim Efecto As DateTime
                    SqlConn.Open()
                    Using SqlCmd As SqlCommand = New SqlCommand("SELECT * FROM LEGAJOS WHERE ACTIVO = 1 ORDER BY NOMBRE", SqlConn)
                        Dim dr As SqlDataReader = SqlCmd.ExecuteReader
                        Cursor = Cursors.WaitCursor
                        While dr.Read
                            ' A null exit date becomes Date.MaxValue, which formats to year 9999,
                            ' so an employee with no exit date never matches an ordinary period.
                            If IsDBNull(dr.Item("egreso")) Then
                                Efecto = Date.MaxValue
                            Else
                                Efecto = dr.Item("egreso")
                            End If
                            ' Plain string comparison, so txtPeriodo must hold exactly the year,
                            ' separator and two-digit month that Format produces. An exit in month
                            ' 7 only matches a period ending in "07".
                            If Format(Efecto, "yyyy/MM") = txtPeriodo.Text Then
                                ' The fiscal year passed is the first four characters of the
                                ' period. Employees who already have an F.649 for that year and
                                ' period are left out.
                                If EXISTE_F649_PERIODO(Strings.Left(txtPeriodo.Text, 4), txtPeriodo.Text, dr.Item("legajo")) = False Then
                                    With lvPendientes.Items.Add("")
                                        .SubItems.Add(dr.Item("legajo").ToString)
                                        .SubItems.Add(dr.Item("nombre").ToString)
                                        .SubItems.Add("")
                                        .SubItems.Add("NO")
                                        ' Rows start checked, so a run covers every listed
                                        ' employee by default. Subitem 3 is filled with an error
                                        ' text and subitem 4 becomes "SI" once cmdComenzar
                                        ' processes the row.
                                        .Checked = True
                                    End With
                                End If
                            End If
                        End While
                        Cursor = Cursors.Default
                    End Using
                End Using
                ' An empty result only shows a message; the list stays empty.
                If lvPendientes.Items.Count = 0 Then
                    MessageBox.Show("No se encontraron legajos con Liquidaciones F.649 finales pendientes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case 2
                lvPendientes.Items.Clear()
                Using SqlConn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    Dim Efecto As DateTime
                    SqlConn.Open()
                    Using SqlCmd As SqlCommand = New SqlCommand("SELECT * FROM LEGAJOS WHERE ACTIVO = 1 ORDER BY NOMBRE", SqlConn)
                        Dim dr As SqlDataReader = SqlCmd.ExecuteReader
                        Cursor = Cursors.WaitCursor
                        While dr.Read
                            If IsDBNull(dr.Item("egreso")) Then
                                Efecto = Date.MaxValue
                            Else
                                Efecto = dr.Item("egreso")
                            End If
                            ' GROUP BY LEGAJO yields at most one row for the filtered employee.
                            ' When there are no matching concepts no row comes back, ExecuteScalar
                            ' returns Nothing, and CLng turns that into 0, so the employee is
                            ' skipped.
                            Using SqlCmdTemp As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO AND LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @legajo AND LIQUIDACIONES_RECIBOS.ANIO = @anio AND (CONCEPTOS.TIPO_GANANCIAS = 90 OR CONCEPTOS.TIPO_GANANCIAS = 92) GROUP BY LIQUIDACIONES_RECIBOS.LEGAJO", SqlConn)
                                SqlCmdTemp.Parameters.AddWithValue("@legajo", dr.Item("legajo").ToString)
                                SqlCmdTemp.Parameters.AddWithValue("@anio", Strings.Left(txtPeriodo.Text, 4))
                                If CLng(SqlCmdTemp.ExecuteScalar) > 0 Then
                                    ' Same duplicate and exit-month checks as index 1, only run
                                    ' after the concept count. As a result, a second query runs
                                    ' for every active employee.
                                    If EXISTE_F649_PERIODO(Strings.Left(txtPeriodo.Text, 4), txtPeriodo.Text, dr.Item("legajo")) = False Then
                                        If Format(Efecto, "yyyy/MM") = txtPeriodo.Text Then
                                            With lvPendientes.Items.Add("")
                                                .SubItems.Add(dr.Item("legajo").ToString)
                                                .SubItems.Add(dr.Item("nombre").ToString)
                                                .SubItems.Add("")
                                                .SubItems.Add("NO")
                                                .Checked = True
                                            End With
                                        End If
                                    End If
                                End If
                            End Using
                        End While
                        Cursor = Cursors.Default
                    End Using
                End Using
                If lvPendientes.Items.Count = 0 Then
                    MessageBox.Show("No se encontraron legajos con Liquidaciones F.649 finales pendientes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case 3
                ' A result of 0 is taken as no selection, and the handler ends without touching
                ' the list.
                Dim Legajo As Long = BuscarLegajo(True, False)
                If Legajo = 0 Then Exit Sub
                Using SqlConn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    Dim Efecto As DateTime
                    SqlConn.Open()
                    Using SqlCmd As SqlCommand = New SqlCommand("SELECT * FROM LEGAJOS WHERE LEGAJO = @legajo", SqlConn)
                        SqlCmd.Parameters.AddWithValue("@legajo", Legajo)
                        Dim dr As SqlDataReader = SqlCmd.ExecuteReader
                        dr.Read()
                        ' Each failed check leaves the Select, and with it the handler. The
                        ' pending list is cleared only after every check passes, so a rejected
                        ' employee leaves the earlier rows in place.
                        If CBool(dr.Item("activo")) = False Then
                            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Select
                        End If
                        If IsDBNull(dr.Item("egreso")) Then
                            Efecto = Date.MaxValue
                        Else
                            Efecto = dr.Item("egreso")
                        End If
                        If Format(Efecto, "yyyy/MM") <> txtPeriodo.Text Then
                            MessageBox.Show("Legajo con fecha de egreso distinta al período indicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Select
                        End If
                        If EXISTE_F649_PERIODO(Strings.Left(txtPeriodo.Text, 4), txtPeriodo.Text, dr.Item("legajo")) Then
                            MessageBox.Show("Ya existe una liquidación F.649.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Select
                        End If
                        lvPendientes.Items.Clear()
                        ' Unlike indexes 1 and 2, this item gets the employee number as its key.
                        ' The name is read through oLEGAJOS rather than from the reader.
                        With lvPendientes.Items.Add(Legajo.ToString, "", 0)
                            .SubItems.Add(Legajo.ToString)
                            .SubItems.Add(oLEGAJOS.SELECT_NOMBRE(Legajo))
                            .SubItems.Add("")
                            .SubItems.Add("NO")
                            .Checked = True
                        End With
                    End Using
                End Using
        End Select
    End Sub

    ''' <summary>
    ''' Reloads lvGrabados with the F649 rows of type 2 for the current year and period. It is
    ''' called after every change to those rows.
    ''' </summary>
    Private Sub MostrarGrabados()
        lvGrabados.Items.Clear()
        Using SqlConn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SqlConn.Open()
            Using SqlCmd As SqlCommand = New SqlCommand("SELECT * FROM F649 WHERE EJERCICIO = @ejercicio AND PERIODO = @periodo AND TIPO = 2 ORDER BY NOMBRE", SqlConn)
                SqlCmd.Parameters.AddWithValue("@ejercicio", Strings.Left(txtPeriodo.Text, 4))
                SqlCmd.Parameters.AddWithValue("@periodo", txtPeriodo.Text)
                Dim dr As SqlDataReader = SqlCmd.ExecuteReader
                While dr.Read
                    With lvGrabados.Items.Add("")
                        .SubItems.Add(dr.Item("legajo").ToString)
                        .SubItems.Add(dr.Item("nombre").ToString)
                        ' The amounts are converted with CDec and shown with two decimals. A null
                        ' in any of these columns makes CDec throw.
                        .SubItems.Add(Format(CDec(dr.Item("impuesto_determinado")), "0.00"))
                        .SubItems.Add(Format(CDec(dr.Item("retencion_ganancias")), "0.00"))
                        .SubItems.Add(Format(CDec(dr.Item("otros_computables")), "0.00"))
                        ' Balance column: determined tax minus withholdings minus other computable
                        ' amounts. For example, 1000.00 - 600.00 - 150.00 shows "250.00".
                        .SubItems.Add(Format(CDec(dr.Item("impuesto_determinado")) - CDec(dr.Item("retencion_ganancias")) - CDec(dr.Item("otros_computables")), "0.00"))
                        .SubItems.Add("")
                    End With
                End While
            End Using
        End Using
    End Sub

    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Passes each keystroke to the shared KeyPressed helper in its Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        ' Pending rows belong to the period that was just edited, so they are dropped. The saved
        ' list is reloaded for the new text even when it is not a valid period.
        lvPendientes.Items.Clear()
        MostrarGrabados()
    End Sub

    Private Sub cmdPendientes_marcartodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPendientes_marcartodos.Click
        For Each lvi As ListViewItem In lvPendientes.Items
            lvi.Checked = True
        Next
    End Sub

    Private Sub cmdPendientes_desmarcar_todos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPendientes_desmarcar_todos.Click
        For Each lvi As ListViewItem In lvPendientes.Items
            lvi.Checked = False
        Next
    End Sub

    Private Sub cmdPendientes_invertirmarcas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPendientes_invertirmarcas.Click
        For Each lvi As ListViewItem In lvPendientes.Items
            lvi.Checked = Not lvi.Checked
        Next
    End Sub

    Private Sub cmdGrabados_marcartodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabados_marcartodos.Click
        For Each lvi As ListViewItem In lvGrabados.Items
            lvi.Checked = True
        Next
    End Sub

    Private Sub cmdGrabados_desmarcartodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabados_desmarcartodos.Click
        For Each lvi As ListViewItem In lvGrabados.Items
            lvi.Checked = False
        Next
    End Sub

    Private Sub cmdGrabados_invertirmarcas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabados_invertirmarcas.Click
        For Each lvi As ListViewItem In lvGrabados.Items
            lvi.Checked = Not lvi.Checked
        Next
    End Sub

    Private Sub cmdGrabados_borrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabados_borrar.Click
        ' Only users with delete permission on this menu entry can continue.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION FINAL") = False Then Exit Sub
        If lvGrabados.CheckedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar los items que desea eliminar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If MessageBox.Show("Ha seleccionado eliminar los items." & vbCrLf & vbCrLf & "Está seguro que desea eliminarlos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Using SqlConn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SqlConn.Open()
            ' Each employee is deleted and committed in its own transaction. A failure on a later
            ' row therefore leaves the earlier deletions committed.
            For Each lvi As ListViewItem In lvGrabados.CheckedItems
                Dim tr As SqlTransaction = SqlConn.BeginTransaction
                ' The employee number comes from subitem 1, and the year from the first four
                ' characters of the period.
                DELETE_F649_FINAL(tr, Strings.Left(txtPeriodo.Text, 4), txtPeriodo.Text, Long.Parse(lvi.SubItems(1).Text))
                tr.Commit()
            Next
        End Using
        ' Reloads the list so that deleted rows disappear.
        MostrarGrabados()
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub cmdImprimirTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirTodo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION FINAL") = False Then Exit Sub
        Dim rdocAux As New LiquidacionEX649
        rdocAux.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rdocAux.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rdocAux.Refresh()
        rdocAux.VerifyDatabase()
        rdocAux.SetParameterValue("NOMBRE_EMPLEADOR", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        rdocAux.SetParameterValue("CUIT_EMPLEADOR", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        ' Selects every type 2 F649 row of the fiscal year, not only those of the typed period.
        ' Substring throws if the period has fewer than four characters.
        rdocAux.RecordSelectionFormula = "{F649.EJERCICIO} = '" & txtPeriodo.Text.Substring(0, 4) & "' AND {F649.TIPO} = 2"
        frmReportesViewer.crv.ReportSource = rdocAux
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()
    End Sub

    Private Sub cmdComenzar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComenzar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION FINAL") = False Then Exit Sub
        Dim Resultado As String = ""
        If lvPendientes.CheckedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar el o los legajos que desea incluir en la liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Disables the inputs and swaps Comenzar for Parar, so the selection and the period cannot
        ' change during the run.
        Habilitado(False)
        cmdParar.Visible = True
        cmdComenzar.Visible = False
        Cursor = Cursors.WaitCursor
        ToolStripProgressBar1.Minimum = 0
        ToolStripProgressBar1.Maximum = lvPendientes.CheckedItems.Count
        ' Rows are addressed by their position in CheckedItems. Nothing is removed or unchecked
        ' inside this loop, so the positions stay stable.
        For i As Integer = 0 To lvPendientes.CheckedItems.Count - 1

            Try
                ' The employee number is read from subitem 1. The literal 0 is passed unchanged on
                ' every call, and Resultado is read back after the call.
                LiquidacionGanancias(Long.Parse(lvPendientes.CheckedItems(i).SubItems.Item(1).Text), Strings.Left(txtPeriodo.Text, 4), Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.FINAL, 0, txtPeriodo.Text, Resultado)
                ToolStripProgressBar1.Value = i + 1
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Any exception stops the whole run. Rows already processed keep their "SI" and
                ' are still removed below.
                Exit For
            End Try

            ' A non-empty Resultado is shown in column 3 and the row stays pending. Otherwise the
            ' row is flagged "SI" for removal.
            If Resultado <> "" Then
                lvPendientes.CheckedItems(i).SubItems.Item(3).Text = Resultado
            Else
                lvPendientes.CheckedItems(i).SubItems.Item(4).Text = "SI"
            End If
            ' DoEvents lets a click on cmdParar be handled here. That click makes cmdComenzar
            ' visible, which is the stop signal tested just below.
            Application.DoEvents()
            If cmdComenzar.Visible = True Then
                MessageBox.Show("El proceso fue interrumpido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit For
            End If
        Next
        ToolStripProgressBar1.Value = 0

        ' Removes only the rows that were processed successfully. Failed or unprocessed rows stay
        ' listed so they can be retried.
        For Each lvi As ListViewItem In lvPendientes.CheckedItems
            If lvi.SubItems.Item(4).Text = "SI" Then
                lvPendientes.Items.Remove(lvi)
            End If
        Next
        ' Refreshes the saved list so that the new F649 records appear before the controls are
        ' enabled again.
        MostrarGrabados()
        Cursor = Cursors.Default
        Habilitado(True)
        cmdComenzar.Visible = True
        cmdComenzar.Focus()
        cmdParar.Visible = False
        MessageBox.Show("Proceso concluido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        cmdComenzar.Visible = True
    End Sub

    ''' <summary>
    ''' cmdParar is not in this list, so it stays usable while everything else is locked during a
    ''' run.
    ''' </summary>
    Private Sub Habilitado(ByVal flag As Boolean)
        txtPeriodo.Enabled = flag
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

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints the report for the first selected row of lvGrabados. The row has to be selected, not
    ''' checked.
    ''' </summary>
    Private Sub cmdGrabadosImprimirLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirLegajo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION FINAL") = False Then Exit Sub
        Dim rdocAux As New LiquidacionEX649
        If lvGrabados.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione un legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        rdocAux.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rdocAux.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rdocAux.Refresh()
        rdocAux.VerifyDatabase()
        rdocAux.SetParameterValue("NOMBRE_EMPLEADOR", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        rdocAux.SetParameterValue("CUIT_EMPLEADOR", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        ' Builds the filter by concatenation: the employee number goes in unquoted as a number,
        ' and the fiscal year in quotes as text. This matches the full-year print.
        rdocAux.RecordSelectionFormula = "{F649.LEGAJO} = " & lvGrabados.SelectedItems(0).SubItems(1).Text & " AND {F649.EJERCICIO} = '" & txtPeriodo.Text.Substring(0, 4) & "' AND {F649.TIPO} = 2"
        frmReportesViewer.crv.ReportSource = rdocAux
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Show()
    End Sub

End Class
