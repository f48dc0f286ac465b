' Lists every liquidation in the period typed in txtPeriodo that has at least one concept with a
' nonzero TIPO_DEJOS. For each one it shows the receipt count, the summed amounts, and whether
' rows for it already exist in the DEJOS database reached through sConnDEJOS. Leaving the period
' box triggers Mostrar, and selecting a row offers either generation or deletion, depending on
' that existence mark. Generation first syncs payment places and concepts from SQL Server into
' LUGPA and CONCPA, then writes an EMPL header row for the selected liquidation before INSERT_TRAB
' runs. On the DEJOS side, rows are addressed by the period read from txtPeriodo.Text at call time
' and by the liquidation number in the selected row's second column.
Imports BrimeLin.Module1
Imports System.Data.SqlClient
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data.OleDb
Imports System.Math

Imports Fenix_Mensajes

Partial Public Class frmListadosDeclaracionesJuradasDEJOS_Mejorado
    Inherits System.Windows.Forms.Form

#Region "MOSTRAR"

    ''' <summary>
    ''' Rebuilds lv and the footer totals from scratch. For each liquidation it runs three lookups:
    ''' existence in DEJOS, receipt count, and one aggregate over its concepts. The per-row amounts
    ''' are added into the local totals, which are written to the text boxes only after the loop
    ''' finishes.
    ''' </summary>
    Private Sub Mostrar()
        Dim recibos As Integer = 0
        Dim total_remunerativo As Decimal = 0
        Dim total_sac As Decimal = 0
        Dim total_noremunerativo As Decimal = 0
        Dim total_apju As Decimal = 0
        Dim total_apos As Decimal = 0
        Dim total_apsf As Decimal = 0
        Dim total_contju As Decimal = 0
        Dim total_contos As Decimal = 0
        Dim total_apadhsf As Decimal = 0
        Dim total_apadhos As Decimal = 0
        Dim total_otap As Decimal = 0

        lv.Items.Clear()

        ' drLiq stays open while cmdRecibos and cmdConceptos run on the same ConnSQL, so the
        ' connection must allow multiple active result sets.
        Using ConnSQL As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
            ConnSQL.Open()

            ' The EXISTS clause keeps only liquidations with at least one concept whose TIPO_DEJOS
            ' is not 0. It uses the same join as the aggregate query below, so that query always
            ' has rows to sum for each listed liquidation.
            Using cmdLiq As SqlCommand = New SqlCommand("" &
                    "SELECT " &
                    "LIQUIDACION, " &
                    "DESCRIPCION, " &
                    "GRUPO " &
                    "FROM LIQUIDACIONES " &
                    "WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " &
                    "MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " &
                    "EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                    "INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                    "WHERE CONCEPTOS.TIPO_DEJOS <> 0 AND " &
                    "LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES.ANIO AND " &
                    "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES.MES AND " &
                    "LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES.LIQUIDACION) " &
                    "ORDER BY LIQUIDACION", ConnSQL)
                Dim drLiq As SqlDataReader = cmdLiq.ExecuteReader

                Do While drLiq.Read()
                    Dim existe As Boolean = False
                    Dim lvi As ListViewItem

                    Dim error_consulta As Boolean = False
                    ' A failure reaching the DEJOS database stops the whole listing. Rows already
                    ' added stay in lv, but the footer totals are left unchanged.
                    Try
                        existe = EXISTE_DEJOS(CShort(drLiq("liquidacion")))
                    Catch ex As Exception
                        MessageBox.Show(ex.Message(), "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        error_consulta = True
                    End Try
                    If error_consulta Then
                        Exit Sub
                    End If

                    ' Other handlers depend on this column layout. SubItems(1) is the liquidation
                    ' number padded to two digits (3 becomes "03") and SubItems(2) is the
                    ' description. SubItems(4) is the check mark read by lv_SelectedIndexChanged
                    ' and cmdBorrarDejos_Click.
                    lvi = lv.Items.Add("")
                    lvi.SubItems.Add(Format(drLiq("liquidacion"), "00"))
                    lvi.SubItems.Add(drLiq("descripcion").ToString)
                    lvi.SubItems.Add(drLiq("grupo").ToString)
                    If existe Then
                        lvi.SubItems.Add("√")
                    Else
                        lvi.SubItems.Add("")
                    End If

                    Using cmdRecibos As SqlCommand = New SqlCommand("SELECT COUNT(*) " &
                                                                      "FROM LIQUIDACIONES_RECIBOS " &
                                                                      "WHERE " &
                                                                          "ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " &
                                                                          "MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " &
                                                                          "LIQUIDACION = " & drLiq("liquidacion").ToString, ConnSQL)
                        ' COUNT(*) never returns NULL, so cantidad is 0 for a liquidation with no
                        ' receipts. Each count is also added to recibos, which fills
                        ' txtTotal_recibos.
                        Dim cantidad As Integer = cmdRecibos.ExecuteScalar
                        lvi.SubItems.Add(cantidad.ToString)
                        recibos += cantidad
                    End Using

                    ' TIPO 1 concepts add to the remunerative sum and TIPO 2 concepts subtract
                    ' from it, so 1000 of TIPO 1 and 150 of TIPO 2 give 850. The non-remunerative
                    ' sum tests the TIPO stored on the receipt line, while the other sums test the
                    ' concept's TIPO or TIPO_DEJOS. Each TIPO_DEJOS value from 4 to 11 gets its
                    ' own column.
                    Using cmdConceptos As SqlCommand = New SqlCommand("" &
                               "Select " &
                               "SUM(CASE WHEN CONCEPTOS.TIPO = 1 THEN MONTO WHEN CONCEPTOS.TIPO = 2 THEN MONTO * -1 ELSE 0 END) As SUMA_REMUNERATIVO, " &
                               "SUM(CASE WHEN CONCEPTOS.TIPO = 3 THEN MONTO ELSE 0 END) As SUMA_SAC, " &
                               "SUM(CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 4 Or LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 5 THEN MONTO ELSE 0 END) As SUMA_NO_REMUNERATIVO, " &
                               "SUM(CASE WHEN TIPO_DEJOS = 4 THEN MONTO ELSE 0 END) As SUMA_APADHOS, " &
                               "SUM(CASE WHEN TIPO_DEJOS = 5 THEN MONTO ELSE 0 END) As SUMA_APADHSF, " &
                               "SUM(CASE WHEN TIPO_DEJOS = 6 THEN MONTO ELSE 0 END) As SUMA_APJU, " &
                               "SUM(CASE WHEN TIPO_DEJOS = 7 THEN MONTO ELSE 0 END) As SUMA_APOS, " &
                               "SUM(CASE WHEN TIPO_DEJOS = 8 THEN MONTO ELSE 0 END) As SUMA_APSF, " &
                               "SUM(CASE WHEN TIPO_DEJOS = 9 THEN MONTO ELSE 0 END) As SUMA_OTAP, " &
                               "SUM(CASE WHEN TIPO_DEJOS = 10 THEN MONTO ELSE 0 END) As SUMA_CONTJU, " &
                               "SUM(CASE WHEN TIPO_DEJOS = 11 THEN MONTO ELSE 0 END) As SUMA_CONTOS FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                               "INNER Join CONCEPTOS ON LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = CONCEPTOS.CODIGO " &
                               "WHERE " &
                               "ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " And " &
                               "MES = " & GetMesPeriodo(txtPeriodo.Text) & " And " &
                               "LIQUIDACION = " & drLiq("liquidacion").ToString, ConnSQL)

                        Dim drConceptos As SqlDataReader = cmdConceptos.ExecuteReader
                        If drConceptos.Read Then
                            lvi.SubItems.Add(Format(CDec(drConceptos("suma_remunerativo")), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(drConceptos("suma_sac"), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(drConceptos("suma_no_remunerativo"), "#,###,##0.00"))
                            ' This column is the sum of the eight TIPO_DEJOS amounts 4 through 11,
                            ' the same set txtTotal_ddjj adds at the end. The individual columns
                            ' follow in the order apju, apos, apsf, contju, contos, apadhos,
                            ' apadhsf, otap.
                            lvi.SubItems.Add(Format(CDec(drConceptos("suma_apju")) +
                                                    CDec(drConceptos("suma_apos")) +
                                                    CDec(drConceptos("suma_apsf")) +
                                                    CDec(drConceptos("suma_contju")) +
                                                    CDec(drConceptos("suma_contos")) +
                                                    CDec(drConceptos("suma_apadhos")) +
                                                    CDec(drConceptos("suma_apadhsf")) +
                                                    CDec(drConceptos("suma_otap")), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(drConceptos("suma_apju"), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(drConceptos("suma_apos"), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(drConceptos("suma_apsf"), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(drConceptos("suma_contju"), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(drConceptos("suma_contos"), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(drConceptos("suma_apadhos"), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(drConceptos("suma_apadhsf"), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(drConceptos("suma_otap"), "#,###,##0.00"))

                            total_remunerativo += CDec(drConceptos("suma_remunerativo"))
                            total_sac += CDec(drConceptos("suma_sac"))
                            total_noremunerativo += CDec(drConceptos("suma_no_remunerativo"))
                            total_apju += CDec(drConceptos("suma_apju"))
                            total_apos += CDec(drConceptos("suma_apos"))
                            total_apsf += CDec(drConceptos("suma_apsf"))
                            total_contju += CDec(drConceptos("suma_contju"))
                            total_contos += CDec(drConceptos("suma_contos"))
                            total_apadhos += CDec(drConceptos("suma_apadhos"))
                            total_apadhsf += CDec(drConceptos("suma_apadhsf"))
                            total_otap += CDec(drConceptos("suma_otap"))
                        End If

                        ' The arrow marks the row whose period and liquidation equal
                        ' ANIO_ACTIVADO, MES_ACTIVADO and LIQUIDACION_ACTIVADO. This check runs
                        ' even when the aggregate read returned no row.
                        If GetAnioPeriodo(txtPeriodo.Text) = ANIO_ACTIVADO And GetMesPeriodo(txtPeriodo.Text) = MES_ACTIVADO And CShort(drLiq("liquidacion")) = LIQUIDACION_ACTIVADO Then
                            lvi.ImageKey = "arrow"
                        Else
                            lvi.ImageKey = ""
                        End If
                        drConceptos.Close()
                    End Using
                Loop
                drLiq.Close()
            End Using
        End Using

        txtTotal_recibos.Text = recibos.ToString

        txtTotal_remunerativo.Text = Format(total_remunerativo, "#,###,##0.00")
        txtTotal_sac.Text = Format(total_sac, "#,###,##0.00")
        txtTotal_noremunerativo.Text = Format(total_noremunerativo, "#,###,##0.00")
        txtTotal_apju.Text = Format(total_apju, "#,###,##0.00")
        txtTotal_apos.Text = Format(total_apos, "#,###,##0.00")
        txtTotal_apsf.Text = Format(total_apsf, "#,###,##0.00")
        txtTotal_contju.Text = Format(total_contju, "#,###,##0.00")
        txtTotal_contos.Text = Format(total_contos, "#,###,##0.00")
        txtTotal_apadhsf.Text = Format(total_apadhsf, "#,###,##0.00")
        txtTotal_apadhos.Text = Format(total_apadhos, "#,###,##0.00")
        txtTotal_otap.Text = Format(total_otap, "#,###,##0.00")

        ' Adds the same eight amounts as each row's combined column, here summed over all listed
        ' liquidations.
        txtTotal_ddjj.Text = Format(total_apju +
                                    total_apos +
                                    total_apsf +
                                    total_contju +
                                    total_contos +
                                    total_apadhsf +
                                    total_apadhos +
                                    total_otap, "###,###,##0.00")
    End Sub

#End Region

#Region "EVENTOS PERIODO"
    ''' <summary>
    ''' Selecting all lets a new period be typed straight over the old one.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Reloads only when the text differs from the period already shown. A change clears the list
    ''' and periodo_mostrado, which is set again only after a valid period is listed, so the same
    ''' text is checked again on the next exit.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        If txtPeriodo.Text <> periodo_mostrado Then
            lv.Items.Clear()
            periodo_mostrado = ""
            txtLiquidacion.Text = ""

            If PeriodoOk(txtPeriodo.Text) Then
                Mostrar()
                periodo_mostrado = txtPeriodo.Text
            End If
        End If
    End Sub

#End Region

#Region "EVENTOS FORMULARIO"
    ''' <summary>
    ''' While pnlCancelar is visible, an operation is taken to be in progress, and closing is
    ''' refused until the panel is hidden.
    ''' </summary>
    Private Sub frmListadosDeclaracionesJuradasDEJOS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If pnlCancelar.Visible Then
            MessageBox.Show("Operación en proceso... no puede cerrar ahora.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            e.Cancel = True
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub
#End Region

#Region "EVENTOS LISTVIEW"
    ''' <summary>
    ''' Clearing the label first means an empty selection leaves it blank. In that case both buttons
    ''' keep their previous state.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        txtLiquidacion.Text = ""

        If lv.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        txtLiquidacion.Text = lv.SelectedItems.Item(0).SubItems(1).Text & " - " & lv.SelectedItems.Item(0).SubItems(2).Text

        ' An empty check column means no EMPL rows exist for this liquidation, so only generation
        ' is offered; otherwise only deletion is.
        If lv.SelectedItems.Item(0).SubItems(4).Text = "" Then
            cmdBorrarDejos.Visible = False
            cmdGenerar.Enabled = True
        Else
            cmdBorrarDejos.Visible = True
            cmdGenerar.Enabled = False
        End If
    End Sub

#End Region

#Region "EVENTOS BOTONES"
    ''' <summary>
    ''' Deletes every EMPL row for the period and the selected liquidation number, then calls
    ''' PackNTX. Both steps share one Try, so a failure in either shows the error and skips the
    ''' success message.
    ''' </summary>
    Private Sub cmdBorrarDejos_Click(sender As Object, e As EventArgs) Handles cmdBorrarDejos.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione una liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Este proceso elimina los registros de la liquidación en la base de datos del DEJOS." & vbCrLf & vbCrLf & "Está seguro que desea eliminar el DEJOS?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        Try
            Using connDEJOS As OleDbConnection = New OleDbConnection(sConnDEJOS)
                connDEJOS.Open()
                ' PERLIQ is the year followed by the two-digit month, so year YYYY and month 7
                ' give YYYY07. NROLIQ is compared with the padded text, such as 03, which SQL
                ' reads as the number 3.
                Using cmdDEJOS As OleDbCommand = New OleDbCommand("DELETE FROM EMPL WHERE PERLIQ = " & GetAnioPeriodo(txtPeriodo.Text) & Format(GetMesPeriodo(txtPeriodo.Text), "00") & " And NROLIQ = " & lv.SelectedItems.Item(0).SubItems(1).Text, connDEJOS)
                    cmdDEJOS.ExecuteNonQuery()
                End Using
            End Using

            PackNTX()

            MessageBox.Show("Se ha borrado el DEJOS.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' The row is updated only after re-checking the DEJOS database. If the delete failed, the
        ' row keeps its mark and the buttons stay as they were. Errors during this re-check are
        ' ignored.
        Try
            If Not EXISTE_DEJOS(Short.Parse(lv.SelectedItems.Item(0).SubItems(1).Text)) Then
                lv.SelectedItems.Item(0).SubItems(4).Text = ""
                cmdBorrarDejos.Visible = False
                cmdGenerar.Enabled = True
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "EL DEJOS"

    ''' <summary>
    ''' Counts EMPL rows for the period currently in txtPeriodo and the given liquidation; any count
    ''' above zero means a DEJOS exists. The period is read at call time, so it must still match the
    ''' period that was listed.
    ''' </summary>
    Private Function EXISTE_DEJOS(liquidacion As Short) As Boolean
        Using connDEJOS As OleDbConnection = New OleDbConnection(sConnDEJOS)
            connDEJOS.Open()
            Using cmdDEJOS As OleDbCommand = New OleDbCommand("Select COUNT(*) FROM EMPL WHERE PERLIQ = " & GetAnioPeriodo(txtPeriodo.Text) & Format(GetMesPeriodo(txtPeriodo.Text), "00") & " And NROLIQ = " & liquidacion.ToString, connDEJOS)
                If CLng(cmdDEJOS.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The order matters: places and concepts in the DEJOS database are brought in line with SQL
    ''' Server before the EMPL header row is written and INSERT_TRAB runs.
    ''' </summary>
    Private Sub GenerarDEJOS()
        ACTUALIZA_LUGPA()
        ACTUALIZA_CONCPA()
        INSERT_EMPL()
        INSERT_TRAB(dtTrab, txtPeriodo, lv, ProgressToolStripProgressBar)
    End Sub

    ''' <summary>
    ''' Syncs LUGPA with DEJOS_LUGARES_PAGO by walking both tables in key order at once, like a
    ''' merge. Equal keys update the description, a key found only in SQL Server is inserted, and a
    ''' key found only in LUGPA is deleted. Both queries must sort by the numeric key for rows to
    ''' pair correctly. Example: SQL numbers 1, 2, 4 against LUGPA codes 2, 3 give insert 1, update
    ''' 2, delete 3, and then the tail loop inserts 4.
    ''' </summary>
    Private Sub ACTUALIZA_LUGPA()
        Dim i As Integer
        Dim j As Integer
        Dim tLUGPA_SQL As DataTable = New DataTable
        Dim tLUGPA_DEJOS As DataTable = New DataTable

        Using ConnSQL As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            ConnSQL.Open()
            Using cmd As SqlDataAdapter = New SqlDataAdapter("Select * FROM DEJOS_LUGARES_PAGO ORDER BY NUMERO", ConnSQL)
                cmd.Fill(tLUGPA_SQL)
            End Using
        End Using

        Using ConnDEJOS As OleDbConnection = New OleDbConnection(sConnDEJOS)
            ConnDEJOS.Open()
            Using cmd As OleDbDataAdapter = New OleDbDataAdapter("Select * FROM LUGPA ORDER BY CODLUG", ConnDEJOS)
                cmd.Fill(tLUGPA_DEJOS)
            End Using
        End Using

        i = 0
        j = 0
        Do While i < tLUGPA_SQL.Rows.Count And j < tLUGPA_DEJOS.Rows.Count
            If CInt(tLUGPA_SQL.Rows(i).Item("numero")) = CInt(tLUGPA_DEJOS.Rows(j).Item("codlug")) Then
                UPDATE_LUGPA(CInt(tLUGPA_SQL.Rows(i).Item("numero")), tLUGPA_SQL.Rows(i).Item("descripcion").ToString)
                i += 1
                j += 1
            Else
                If CInt(tLUGPA_SQL.Rows(i).Item("numero")) < CInt(tLUGPA_DEJOS.Rows(j).Item("codlug")) Then
                    INSERT_LUGPA(CInt(tLUGPA_SQL.Rows(i).Item("numero")), tLUGPA_SQL.Rows(i).Item("descripcion").ToString)
                    i += 1
                Else
                    'lo que está en el dejos y no está en SQL SERVER debe ser borrado!
                    DELETE_LUGPA(CInt(tLUGPA_DEJOS.Rows(j).Item("codlug")))
                    j += 1
                End If
            End If
        Loop
        ' Once one side runs out, the remaining SQL rows are all new and the remaining LUGPA rows
        ' have no match. At most one of these two tail loops does any work.
        Do While i < tLUGPA_SQL.Rows.Count
            INSERT_LUGPA(CInt(tLUGPA_SQL.Rows(i).Item("numero")), tLUGPA_SQL.Rows(i).Item("descripcion").ToString)
            i += 1
        Loop
        Do While j < tLUGPA_DEJOS.Rows.Count
            DELETE_LUGPA(CInt(tLUGPA_DEJOS.Rows(j).Item("codlug")))
            j += 1
        Loop
    End Sub

    ''' <summary>
    ''' Runs the same merge sync as ACTUALIZA_LUGPA, this time for CONCPA against concepts with
    ''' TIPO_DEJOS 1, 2 or 3 and CODIGO up to 999. Codes above 999, or concepts of other types, are
    ''' absent from the SQL side, so any matching CONCPA row is deleted.
    ''' </summary>
    Private Sub ACTUALIZA_CONCPA()
        Dim i As Integer
        Dim j As Integer
        Dim tCONCPA_SQL As DataTable = New DataTable
        Dim tCONCPA_DEJOS As DataTable = New DataTable

        Using ConnSQL As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            ConnSQL.Open()
            Using cmd As SqlDataAdapter = New SqlDataAdapter("Select * FROM CONCEPTOS WHERE (TIPO_DEJOS = 1 Or TIPO_DEJOS = 2 Or TIPO_DEJOS = 3) And CODIGO <= 999 ORDER BY CODIGO", ConnSQL)
                cmd.Fill(tCONCPA_SQL)
            End Using
        End Using

        Using ConnDEJOS As OleDbConnection = New OleDbConnection(sConnDEJOS)
            ConnDEJOS.Open()
            ' Rows with a NULL CODCONC are left out, so they are never compared, updated or
            ' deleted.
            Using cmd As OleDbDataAdapter = New OleDbDataAdapter("Select CODCONC, TIPO, NOMCONC FROM CONCPA WHERE Not CODCONC Is NULL ORDER BY CODCONC", ConnDEJOS)
                cmd.Fill(tCONCPA_DEJOS)
            End Using
        End Using

        i = 0
        j = 0
        Do While i < tCONCPA_SQL.Rows.Count And j < tCONCPA_DEJOS.Rows.Count
            If CLng(tCONCPA_SQL.Rows(i).Item("CODIGO")) = CLng(tCONCPA_DEJOS.Rows(j).Item("CODCONC")) Then
                ' The description is cut to its first 30 characters, and shorter descriptions pass
                ' unchanged. The code is passed as the raw column value, while the comparisons
                ' convert it with CLng.
                UPDATE_CONCPA(tCONCPA_SQL.Rows(i).Item("codigo"), CInt(tCONCPA_SQL.Rows(i).Item("tipo_dejos")), Strings.Left(tCONCPA_SQL.Rows(i).Item("descripcion").ToString, 30))
                i += 1
                j += 1
            Else
                If CLng(tCONCPA_SQL.Rows(i).Item("codigo")) < CLng(tCONCPA_DEJOS.Rows(j).Item("codconc")) Then
                    INSERT_CONCPA(tCONCPA_SQL.Rows(i).Item("codigo"), CInt(tCONCPA_SQL.Rows(i).Item("tipo_dejos")), Strings.Left(tCONCPA_SQL.Rows(i).Item("descripcion").ToString, 30))
                    i += 1
                Else
                    'lo que está en el dejos y no está en SQL SERVER debe ser borrado!
                    DELETE_CONCPA(tCONCPA_DEJOS.Rows(j).Item("codconc"))
                    j += 1
                End If
            End If
        Loop
        Do While i < tCONCPA_SQL.Rows.Count
            INSERT_CONCPA(tCONCPA_SQL.Rows(i).Item("codigo"), CInt(tCONCPA_SQL.Rows(i).Item("tipo_dejos")), Strings.Left(tCONCPA_SQL.Rows(i).Item("descripcion").ToString, 30))
            i += 1
        Loop

        Do While j < tCONCPA_DEJOS.Rows.Count
            DELETE_CONCPA(tCONCPA_DEJOS.Rows(j).Item("codconc"))
            j += 1
        Loop
    End Sub

    ''' <summary>
    ''' Writes one EMPL header row for the selected liquidation with every amount at zero. The
    ''' number comes from SubItems(1) and the description from SubItems(2), so a row must be
    ''' selected or reading them throws.
    ''' </summary>
    Private Sub INSERT_EMPL()
        Using ConnDEJOS As OleDbConnection = New OleDbConnection(sConnDEJOS)
            ConnDEJOS.Open()

            ' Clearing ACTUAL on every existing row first leaves the newly inserted row as the
            ' only one with ACTUAL set.
            Using cmdDEJOS As OleDbCommand = New OleDbCommand("UPDATE EMPL Set ACTUAL = 0", ConnDEJOS)
                cmdDEJOS.ExecuteNonQuery()
            End Using

            Using cmdDEJOS As OleDbCommand = New OleDbCommand("INSERT INTO EMPL (PERLIQ, NROLIQ, SACLIQ, CONCLIQ, TIPLIQ, CANREG, APOJUB, CONJUB, APOOBS, CONOBS, APOSFU, APOFAV, APOSADH, APOSADF, CREDEM, CONCRED, MONING, OTRETN, ACTUAL, MODI, PJUB, POBSOC, POSADH, PSERFUN, PSEFUNADH, POTROS, DESOTROS) " &
                                                              "VALUES " &
                                                              "(@PERLIQ, @NROLIQ, @SACLIQ, @CONCLIQ, @TIPLIQ, @CANREG, @APOJUB, @CONJUB, @APOOBS, @CONOBS, @APOSFU, @APOFAV, @APOSADH, @APOSADF, @CREDEM, @CONCRED, @MONING, @OTRETN, @ACTUAL, @MODI, @PJUB, @POBSOC, @POSADH, @PSERFUN, @PSEFUNADH, @POTROS, @DESOTROS)", ConnDEJOS)
                ' OleDb binds parameters by position, so they are added in the same order as the
                ' VALUES list. PERLIQ is the year and two-digit month read as one number, such as
                ' YYYY07.
                cmdDEJOS.Parameters.AddWithValue("@PERLIQ", CLng(GetAnioPeriodo(txtPeriodo.Text).ToString & Format(GetMesPeriodo(txtPeriodo.Text), "00")))
                cmdDEJOS.Parameters.AddWithValue("@NROLIQ", Short.Parse(lv.SelectedItems.Item(0).SubItems(1).Text))
                cmdDEJOS.Parameters.AddWithValue("@SACLIQ", "")
                cmdDEJOS.Parameters.AddWithValue("@CONCLIQ", lv.SelectedItems.Item(0).SubItems(2).Text)
                cmdDEJOS.Parameters.AddWithValue("@TIPOLIQ", 0)
                cmdDEJOS.Parameters.AddWithValue("@CANREG", 0)

                cmdDEJOS.Parameters.AddWithValue("@APOJUB", 0)
                cmdDEJOS.Parameters.AddWithValue("@CONJUB", 0)
                cmdDEJOS.Parameters.AddWithValue("@APOOBS", 0)
                cmdDEJOS.Parameters.AddWithValue("@CONOBS", 0)
                cmdDEJOS.Parameters.AddWithValue("@APOSFU", 0)
                cmdDEJOS.Parameters.AddWithValue("@APOFAV", 0)
                cmdDEJOS.Parameters.AddWithValue("@APOSADH", 0)
                cmdDEJOS.Parameters.AddWithValue("@APOSADF", 0)
                cmdDEJOS.Parameters.AddWithValue("@CREDEM", 0)
                cmdDEJOS.Parameters.AddWithValue("@CONCRED", "")
                cmdDEJOS.Parameters.AddWithValue("@MONING", 0)
                cmdDEJOS.Parameters.AddWithValue("@OTRETN", 0)

                cmdDEJOS.Parameters.AddWithValue("@ACTUAL", True)
                cmdDEJOS.Parameters.AddWithValue("@MODI", True)

                cmdDEJOS.Parameters.AddWithValue("@PJUB", 0)
                cmdDEJOS.Parameters.AddWithValue("@POBSOC", 0)
                cmdDEJOS.Parameters.AddWithValue("@POSADH", 0)
                cmdDEJOS.Parameters.AddWithValue("@PSERFUN", 0)
                cmdDEJOS.Parameters.AddWithValue("@PSEFUNADH", 0)
                cmdDEJOS.Parameters.AddWithValue("@POTROS", 0)
                cmdDEJOS.Parameters.AddWithValue("@DESOTROS", "")

                cmdDEJOS.ExecuteNonQuery()
            End Using
        End Using
    End Sub

#End Region

End Class
