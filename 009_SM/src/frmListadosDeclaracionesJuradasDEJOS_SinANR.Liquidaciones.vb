' Lists each liquidación of the period typed in txtPeriodo that has at least one concept with a
' nonzero TIPO_DEJOS. For each one it shows receipt counts and per-category sums from SQL Server,
' plus a check mark when the DEJOS database, reached through OleDb with sConnDEJOS, already holds
' EMPL rows for that period and liquidación. Leaving the period box runs Mostrar, which rebuilds
' the list and the total boxes; selecting a row then offers either generation or deletion,
' depending on that check mark. GenerarDEJOS mirrors payment places and concepts into LUGPA and
' CONCPA, writes a new EMPL header, then hands off to INSERT_TRAB. Every DEJOS lookup rebuilds its
' period key from txtPeriodo, so that box must still hold the period the list was built for.
Imports BrimeLin.Module1
Imports System.Data.SqlClient
Imports Microsoft.ReportingServices
Imports System.Data.OleDb
Imports BrareTor.Module1

Partial Public Class frmListadosDeclaracionesJuradasDEJOS_SinANR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the list from scratch and adds one row per qualifying liquidación, ordered by
    ''' number. Columns are, by SubItems index: 0 empty, 1 two-digit number, 2 description, 3 group,
    ''' 4 DEJOS check mark, 5 receipt count, then the sums in the order they are added. Each row's
    ''' figures are also added to the local totals, which are written to the text boxes only after
    ''' the reader loop finishes.
    ''' </summary>
    Private Sub Mostrar()

        Dim total_recibos As Integer = 0
        Dim total_remunerativo As Decimal = 0
        Dim total_sac As Decimal = 0
        Dim total_no_remunerativo As Decimal = 0
        Dim total_apju As Decimal = 0
        Dim total_apos As Decimal = 0
        Dim total_apsf As Decimal = 0
        Dim total_contju As Decimal = 0
        Dim total_contos As Decimal = 0
        Dim total_apadhos As Decimal = 0
        Dim total_apadhsf As Decimal = 0
        Dim total_otap As Decimal = 0

        lv.Items.Clear()
        ' The outer reader stays open on this connection while the per-row count and sums commands
        ' run on it inside the loop.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' The EXISTS clause keeps only liquidaciones with at least one recibo concept whose
            ' catalogue entry has TIPO_DEJOS other than 0, so every listed one has concept rows to
            ' sum below.
            Using cm As New SqlCommand("SELECT LIQUIDACION, DESCRIPCION, GRUPO FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE CONCEPTOS.TIPO_DEJOS <> 0 AND LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES.LIQUIDACION) ORDER BY LIQUIDACION", cn)
                cm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                cm.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                Dim dr As SqlDataReader = cm.ExecuteReader
                Do While dr.Read
                    Dim dejos As Boolean = False
                    Dim error_ As Boolean = False
                    Try
                        ' Any error reaching the DEJOS database shows a message and ends Mostrar
                        ' at once. Rows added so far stay in the list, and the total boxes keep
                        ' their previous text.
                        dejos = EXISTE_DEJOS(CShort(dr("liquidacion")))
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        error_ = True
                    End Try
                    If error_ Then
                        Return
                    End If
                    Dim lvi As ListViewItem = lv.Items.Add("")
                    ' Formatting with "00" pads single digits, so liquidación 3 shows as "03".
                    ' Short.Parse later turns that text back into 3 for the DEJOS queries.
                    lvi.SubItems.Add(Format(dr("liquidacion"), "00"))
                    lvi.SubItems.Add(dr("descripcion").ToString)
                    lvi.SubItems.Add(dr("grupo").ToString)
                    If dejos Then
                        ' This check mark in SubItems(4) is what lv_SelectedIndexChanged and
                        ' cmdBorrarDejos_Click test and clear.
                        lvi.SubItems.Add("√")
                    Else
                        lvi.SubItems.Add("")
                    End If
                    Using cm_recibos As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                        cm_recibos.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                        cm_recibos.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                        cm_recibos.Parameters.AddWithValue("@LIQUIDACION", dr("liquidacion"))
                        ' Counts every receipt of this liquidación regardless of concept type, and
                        ' adds the count to the running total.
                        Dim total_recibos_actual As Integer = CInt(cm_recibos.ExecuteScalar)
                        lvi.SubItems.Add(total_recibos_actual.ToString)
                        total_recibos += total_recibos_actual
                    End Using
                    ' Groups one liquidación's concept amounts into buckets. The remunerative
                    ' figure is TIPO 1 amounts minus TIPO 2 amounts, so 1000 of type 1 and 150 of
                    ' type 2 give 850. The non-remunerative bucket tests the TIPO stored on the
                    ' recibo concept row, not the catalogue TIPO. TIPO_DEJOS values 4 to 11 each
                    ' feed one contribution column.
                    Using cm_sumas As New SqlCommand("
               SELECT 
               SUM(CASE WHEN CONCEPTOS.TIPO = 1 THEN MONTO WHEN CONCEPTOS.TIPO = 2 THEN MONTO * -1 ELSE 0 END) AS SUMA_REMUNERATIVO, 
               SUM(CASE WHEN CONCEPTOS.TIPO = 3 THEN MONTO ELSE 0 END) AS SUMA_SAC, 
               SUM(CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 4 OR LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 5 THEN MONTO ELSE 0 END) AS SUMA_NO_REMUNERATIVO, 
               SUM(CASE WHEN TIPO_DEJOS = 4 THEN MONTO ELSE 0 END) AS SUMA_APADHOS, 
               SUM(CASE WHEN TIPO_DEJOS = 5 THEN MONTO ELSE 0 END) AS SUMA_APADHSF, 
               SUM(CASE WHEN TIPO_DEJOS = 6 THEN MONTO ELSE 0 END) AS SUMA_APJU, 
               SUM(CASE WHEN TIPO_DEJOS = 7 THEN MONTO ELSE 0 END) AS SUMA_APOS, 
               SUM(CASE WHEN TIPO_DEJOS = 8 THEN MONTO ELSE 0 END) AS SUMA_APSF, 
               SUM(CASE WHEN TIPO_DEJOS = 9 THEN MONTO ELSE 0 END) AS SUMA_OTAP, 
               SUM(CASE WHEN TIPO_DEJOS = 10 THEN MONTO ELSE 0 END) AS SUMA_CONTJU, 
               SUM(CASE WHEN TIPO_DEJOS = 11 THEN MONTO ELSE 0 END) AS SUMA_CONTOS FROM LIQUIDACIONES_RECIBOS_CONCEPTOS 
               INNER JOIN CONCEPTOS ON LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = CONCEPTOS.CODIGO 
               WHERE 
               ANIO = @ANIO AND 
               MES = @MES AND 
               LIQUIDACION = @LIQUIDACION", cn)
                        cm_sumas.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                        cm_sumas.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                        cm_sumas.Parameters.AddWithValue("@LIQUIDACION", dr("liquidacion"))
                        Dim dr_sumas As SqlDataReader = cm_sumas.ExecuteReader
                        If dr_sumas.Read Then
                            ' Only the remunerative sum is converted with CDec before formatting;
                            ' the other columns pass the raw reader value to Format.
                            lvi.SubItems.Add(Format(CDec(dr_sumas("suma_remunerativo")), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(dr_sumas("suma_sac"), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(dr_sumas("suma_no_remunerativo"), "#,###,##0.00"))
                            ' Adds the eight TIPO_DEJOS 4 to 11 buckets. For example, apju 100,
                            ' contju 200 and zero elsewhere give 300.00, shown before the
                            ' individual contribution columns.
                            lvi.SubItems.Add(Format(CDec(dr_sumas("suma_apju")) + CDec(dr_sumas("suma_apos")) + CDec(dr_sumas("suma_apsf")) + CDec(dr_sumas("suma_contju")) + CDec(dr_sumas("suma_contos")) + CDec(dr_sumas("suma_apadhos")) + CDec(dr_sumas("suma_apadhsf")) + CDec(dr_sumas("suma_otap")), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(dr_sumas("suma_apju"), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(dr_sumas("suma_apos"), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(dr_sumas("suma_apsf"), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(dr_sumas("suma_contju"), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(dr_sumas("suma_contos"), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(dr_sumas("suma_apadhos"), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(dr_sumas("suma_apadhsf"), "#,###,##0.00"))
                            lvi.SubItems.Add(Format(dr_sumas("suma_otap"), "#,###,##0.00"))

                            total_remunerativo += CDec(dr_sumas("suma_remunerativo"))
                            total_sac += CDec(dr_sumas("suma_sac"))
                            total_no_remunerativo += CDec(dr_sumas("suma_no_remunerativo"))
                            total_apju += CDec(dr_sumas("suma_apju"))
                            total_apos += CDec(dr_sumas("suma_apos"))
                            total_apsf += CDec(dr_sumas("suma_apsf"))
                            total_contju += CDec(dr_sumas("suma_contju"))
                            total_contos += CDec(dr_sumas("suma_contos"))
                            total_apadhos += CDec(dr_sumas("suma_apadhos"))
                            total_apadhsf += CDec(dr_sumas("suma_apadhsf"))
                            total_otap += CDec(dr_sumas("suma_otap"))
                        End If
                        ' Marks with the "arrow" image the row whose year, month and number all
                        ' match ANIO_ACTIVADO, MES_ACTIVADO and LIQUIDACION_ACTIVADO.
                        If GetAnioPeriodo(txtPeriodo.Text) = ANIO_ACTIVADO And GetMesPeriodo(txtPeriodo.Text) = MES_ACTIVADO And CShort(dr("liquidacion")) = LIQUIDACION_ACTIVADO Then
                            lvi.ImageKey = "arrow"
                        Else
                            lvi.ImageKey = ""
                        End If
                        dr_sumas.Close()
                    End Using
                Loop
                dr.Close()
            End Using
        End Using
        ' These boxes are written only after the whole list has loaded.
        txtTotal_recibos.Text = total_recibos.ToString
        txtTotal_remunerativo.Text = Format(total_remunerativo, "#,###,##0.00")
        txtTotal_sac.Text = Format(total_sac, "#,###,##0.00")
        txtTotal_noremunerativo.Text = Format(total_no_remunerativo, "#,###,##0.00")
        txtTotal_apju.Text = Format(total_apju, "#,###,##0.00")
        txtTotal_apos.Text = Format(total_apos, "#,###,##0.00")
        txtTotal_apsf.Text = Format(total_apsf, "#,###,##0.00")
        txtTotal_contju.Text = Format(total_contju, "#,###,##0.00")
        txtTotal_contos.Text = Format(total_contos, "#,###,##0.00")
        txtTotal_apadhsf.Text = Format(total_apadhsf, "#,###,##0.00")
        txtTotal_apadhos.Text = Format(total_apadhos, "#,###,##0.00")
        txtTotal_otap.Text = Format(total_otap, "#,###,##0.00")

        ' Grand total of the same eight contributions that the TOTAL IPS column adds up per row.
        txtTotal_ddjj.Text = Format(total_apju + total_apos + total_apsf + total_contju + total_contos + total_apadhsf + total_apadhos + total_otap, "###,###,##0.00")

    End Sub

    ''' <summary>
    ''' Selecting the whole period on focus lets a new period be typed straight over the old one.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Each keystroke in the period box is passed to Comunes.KeyPressed in its Entero mode.
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        ' The list reloads only when the period text differs from the one last shown. An invalid
        ' period leaves the list and periodo_mostrado empty.
        If txtPeriodo.Text <> periodo_mostrado Then
            ' Clearing periodo_mostrado before validating means that, if this period fails, typing
            ' the same text again will retry instead of being treated as already shown.
            lv.Items.Clear()
            periodo_mostrado = ""
            txtLiquidacion.Text = ""
            If PeriodoOk(txtPeriodo.Text) Then
                Mostrar()
                periodo_mostrado = txtPeriodo.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' While pnlCancelar is visible, closing is refused with a message, so the form cannot close in
    ''' the middle of an operation that shows that panel.
    ''' </summary>
    Private Sub frmListadosDeclaracionesJuradasDEJOS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If pnlCancelar.Visible Then
            MessageBox.Show("Operación en proceso... no puede cerrar ahora.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            e.Cancel = True
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Shows "number - description" of the selected row. Generation is allowed only when
    ''' SubItems(4) has no check mark; deletion only when it has one. Any change of selection clears
    ''' txtLiquidacion first, so an empty selection leaves it blank.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged

        txtLiquidacion.Text = ""
        If lv.SelectedItems.Count = 0 Then
            Return
        End If
        txtLiquidacion.Text = lv.SelectedItems(0).SubItems(1).Text & " - " & lv.SelectedItems(0).SubItems(2).Text
        If lv.SelectedItems(0).SubItems.Item(4).Text = "" Then
            cmdBorrarDejos.Visible = False
            cmdGenerar.Enabled = True
        Else
            cmdBorrarDejos.Visible = True
            cmdGenerar.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Deletes every EMPL row for the shown period and the selected liquidación, after a
    ''' confirmation whose default button is No. It then calls PackNTX on the DEJOS side. Errors
    ''' from the delete or PackNTX are shown, and the existence check below still runs.
    ''' </summary>
    Private Sub cmdBorrarDejos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarDejos.Click

        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione una liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        If MessageBox.Show("Este proceso elimina los registros de la liquidación en la base de datos del DEJOS." & vbCrLf & vbCrLf & "Está seguro que desea eliminar el DEJOS?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Return
        End If

        Try
            Using cn_dejos As New OleDbConnection(sConnDEJOS)
                cn_dejos.Open()
                Using cm_empl As New OleDbCommand("DELETE FROM EMPL WHERE PERLIQ = @PERLIQ AND NROLIQ = @NROLIQ", cn_dejos)
                    ' PERLIQ is the year text followed by the month padded to two digits, then
                    ' read as a Long. Month 5 adds "05", so the key always ends in two month
                    ' digits.
                    cm_empl.Parameters.AddWithValue("@PERLIQ", CLng(GetAnioPeriodo(txtPeriodo.Text) & Format(GetMesPeriodo(txtPeriodo.Text), "00")))
                    cm_empl.Parameters.AddWithValue("@NROLIQ", Short.Parse(lv.SelectedItems(0).SubItems(1).Text))
                    cm_empl.ExecuteNonQuery()
                End Using
            End Using
            PackNTX()
            MessageBox.Show("Se ha borrado el DEJOS.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' The check mark is cleared only if EXISTE_DEJOS confirms that no EMPL rows remain. If
        ' this check throws, the row and buttons are left as they were.
        Try
            If Not EXISTE_DEJOS(Short.Parse(lv.SelectedItems(0).SubItems(1).Text)) Then
                lv.SelectedItems(0).SubItems(4).Text = ""
                cmdBorrarDejos.Visible = False
                cmdGenerar.Enabled = True
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens its own OleDb connection per call and reports whether EMPL has any row with this
    ''' liquidación and the period currently typed in txtPeriodo. Mostrar calls it once for each
    ''' listed row.
    ''' </summary>
    Private Function EXISTE_DEJOS(ByVal liquidacion As Short) As Boolean
        Using cn As New OleDbConnection(sConnDEJOS)
            cn.Open()
            Using cmexiste As New OleDbCommand("SELECT COUNT(*) FROM EMPL WHERE PERLIQ=@PERLIQ AND NROLIQ=@NROLIQ", cn)
                cmexiste.Parameters.AddWithValue("@PERLIQ", CLng(GetAnioPeriodo(txtPeriodo.Text) & Format(GetMesPeriodo(txtPeriodo.Text), "00")))
                cmexiste.Parameters.AddWithValue("@NROLIQ", liquidacion)
                If CLng(cmexiste.ExecuteScalar) > 0 Then
                    Return True
                End If
            End Using
        End Using
        Return False
    End Function

    ''' <summary>
    ''' The order matters: payment places and concepts are synchronized into LUGPA and CONCPA before
    ''' the EMPL header is inserted and INSERT_TRAB runs. INSERT_TRAB is handed dtTrab, the period
    ''' box, the list and the progress bar.
    ''' </summary>
    Private Sub GenerarDEJOS()

        ACTUALIZA_LUGPA()
        ACTUALIZA_CONCPA()
        INSERT_EMPL()
        INSERT_TRAB(dtTrab, txtPeriodo, lv, ProgressToolStripProgressBar)

    End Sub

    ''' <summary>
    ''' Makes LUGPA match DEJOS_LUGARES_PAGO with a merge over two lists sorted by number. Equal
    ''' keys are updated, keys only in the source are inserted, and keys only in LUGPA are deleted.
    ''' Source 1,3,4 against LUGPA 1,2,4,5 gives: update 1, delete 2, insert 3, update 4, then the
    ''' tail loop deletes 5. The merge depends on both ORDER BY clauses sorting the same way as the
    ''' CInt comparison.
    ''' </summary>
    Private Sub ACTUALIZA_LUGPA()
        Dim dlugdeclaraciones, dlugpa As New DataTable
        Using cn_sm As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn_sm.Open()
            Using da_sm As New SqlDataAdapter("SELECT * FROM DEJOS_LUGARES_PAGO ORDER BY NUMERO", cn_sm)
                da_sm.Fill(dlugdeclaraciones)
            End Using
        End Using
        Using cn_dejos As New OleDbConnection(sConnDEJOS)
            cn_dejos.Open()
            Using da_dejos As New OleDbDataAdapter("SELECT * FROM LUGPA ORDER BY CODLUG", cn_dejos)
                da_dejos.Fill(dlugpa)
            End Using
        End Using
        Dim idlugdeclaraciones As Integer = 0
        Dim idlugpa As Integer = 0
        Do While idlugdeclaraciones < dlugdeclaraciones.Rows.Count And idlugpa < dlugpa.Rows.Count
            If CInt(dlugdeclaraciones.Rows(idlugdeclaraciones).Item("numero")) = CInt(dlugpa(idlugpa).Item("codlug")) Then
                UPDATE_LUGPA(dlugdeclaraciones.Rows(idlugdeclaraciones).Item("numero"), dlugdeclaraciones.Rows(idlugdeclaraciones).Item("descripcion").ToString)
                idlugdeclaraciones += 1
                idlugpa += 1
            Else
                If CInt(dlugdeclaraciones.Rows(idlugdeclaraciones)("numero")) < CInt(dlugpa(idlugpa).Item("codlug")) Then
                    INSERT_LUGPA(dlugdeclaraciones.Rows(idlugdeclaraciones).Item("numero"), dlugdeclaraciones.Rows(idlugdeclaraciones).Item("descripcion").ToString)
                    idlugdeclaraciones += 1
                Else
                    DELETE_LUGPA(dlugpa(idlugpa).Item("codlug"))
                    idlugpa += 1
                End If
            End If
        Loop
        ' Whichever side still has rows when the main loop stops is handled by these tail loops.
        ' Remaining source places are inserted, and remaining LUGPA places are deleted.
        Do While idlugdeclaraciones < dlugdeclaraciones.Rows.Count
            INSERT_LUGPA(dlugdeclaraciones.Rows(idlugdeclaraciones).Item("numero"), dlugdeclaraciones.Rows(idlugdeclaraciones).Item("descripcion").ToString)
            idlugdeclaraciones += 1
        Loop
        Do While idlugpa < dlugpa.Rows.Count
            DELETE_LUGPA(dlugpa(idlugpa).Item("codlug"))
            idlugpa += 1
        Loop
    End Sub

    ''' <summary>
    ''' Uses the same sorted merge as ACTUALIZA_LUGPA, comparing CODIGO with CODCONC as Long. Only
    ''' concepts with TIPO_DEJOS 1, 2 or 3 and code up to 999 are copied, so any other CONCPA code
    ''' ends up deleted. TIPO receives TIPO_DEJOS, and the name is cut to its first 30 characters.
    ''' </summary>
    Private Sub ACTUALIZA_CONCPA()
        Dim dconcdeclaraciones As New DataTable
        Dim dconcpa As New DataTable
        Using cn_sm As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn_sm.Open()
            Using da_sm As New SqlDataAdapter("SELECT * FROM CONCEPTOS WHERE (TIPO_DEJOS = 1 OR TIPO_DEJOS = 2 OR TIPO_DEJOS = 3) AND CODIGO <= 999 ORDER BY CODIGO", cn_sm)
                da_sm.Fill(dconcdeclaraciones)
            End Using
        End Using
        Using cn_dejos As New OleDbConnection(sConnDEJOS)
            cn_dejos.Open()
            ' Rows with a NULL CODCONC are left out, so the CLng comparisons never see them and
            ' the merge never deletes them.
            Using da_dejos As New OleDbDataAdapter("SELECT CODCONC, TIPO, NOMCONC FROM CONCPA WHERE NOT CODCONC IS NULL ORDER BY CODCONC", cn_dejos)
                da_dejos.Fill(dconcpa)
            End Using
        End Using
        Dim idconcdeclaraciones As Integer = 0
        Dim idconcpa As Integer = 0
        Do While idconcdeclaraciones < dconcdeclaraciones.Rows.Count And idconcpa < dconcpa.Rows.Count
            If CLng(dconcdeclaraciones.Rows(idconcdeclaraciones).Item("CODIGO")) = CLng(dconcpa.Rows(idconcpa).Item("CODCONC")) Then
                UPDATE_CONCPA(dconcdeclaraciones.Rows(idconcdeclaraciones).Item("codigo"), dconcdeclaraciones.Rows(idconcdeclaraciones).Item("tipo_dejos"), Strings.Left(dconcdeclaraciones.Rows(idconcdeclaraciones).Item("descripcion").ToString, 30))
                idconcdeclaraciones += 1
                idconcpa += 1
            Else
                If CLng(dconcdeclaraciones.Rows(idconcdeclaraciones)("codigo")) < CLng(dconcpa(idconcpa).Item("codconc")) Then
                    INSERT_CONCPA(dconcdeclaraciones.Rows(idconcdeclaraciones).Item("codigo"), dconcdeclaraciones.Rows(idconcdeclaraciones).Item("tipo_dejos"), Strings.Left(dconcdeclaraciones.Rows(idconcdeclaraciones).Item("descripcion").ToString, 30))
                    idconcdeclaraciones += 1
                Else
                    DELETE_CONCPA(dconcpa.Rows(idconcpa).Item("codconc"))
                    idconcpa += 1
                End If
            End If
        Loop
        Do While idconcdeclaraciones < dconcdeclaraciones.Rows.Count
            INSERT_CONCPA(dconcdeclaraciones.Rows(idconcdeclaraciones).Item("codigo"), dconcdeclaraciones.Rows(idconcdeclaraciones).Item("tipo_dejos"), Strings.Left(dconcdeclaraciones.Rows(idconcdeclaraciones).Item("descripcion").ToString, 30))
            idconcdeclaraciones += 1
        Loop
        Do While idconcpa < dconcpa.Rows.Count
            DELETE_CONCPA(dconcpa.Rows(idconcpa).Item("codconc"))
            idconcpa += 1
        Loop
    End Sub

    ''' <summary>
    ''' Clears ACTUAL on every EMPL row and then inserts the new header with ACTUAL True, so
    ''' afterwards only this insert is flagged as current. The header takes its period from
    ''' txtPeriodo and its number and description from the selected list row, so a row must be
    ''' selected. All amounts and counts start at zero.
    ''' </summary>
    Private Sub INSERT_EMPL()
        Using cn_dejos As New OleDbConnection(sConnDEJOS)
            cn_dejos.Open()
            Using cm_empl As New OleDbCommand("UPDATE EMPL SET ACTUAL = 0", cn_dejos)
                cm_empl.ExecuteNonQuery()
            End Using
            Using cm_empl As New OleDbCommand("INSERT INTO EMPL (PERLIQ, NROLIQ, SACLIQ, CONCLIQ, TIPLIQ, CANREG, APOJUB, CONJUB, APOOBS, CONOBS, APOSFU, APOFAV, APOSADH, APOSADF, CREDEM, CONCRED, MONING, OTRETN, ACTUAL, MODI, PJUB, POBSOC, POSADH, PSERFUN, PSEFUNADH, POTROS, DESOTROS) VALUES (@PERLIQ, @NROLIQ, @SACLIQ, @CONCLIQ, @TIPLIQ, @CANREG, @APOJUB, @CONJUB, @APOOBS, @CONOBS, @APOSFU, @APOFAV, @APOSADH, @APOSADF, @CREDEM, @CONCRED, @MONING, @OTRETN, @ACTUAL, @MODI, @PJUB, @POBSOC, @POSADH, @PSERFUN, @PSEFUNADH, @POTROS, @DESOTROS)", cn_dejos)
                cm_empl.Parameters.AddWithValue("@PERLIQ", CLng(GetAnioPeriodo(txtPeriodo.Text).ToString & Format(GetMesPeriodo(txtPeriodo.Text), "00")))
                cm_empl.Parameters.AddWithValue("@NROLIQ", Short.Parse(lv.SelectedItems(0).SubItems(1).Text))
                cm_empl.Parameters.AddWithValue("@SACLIQ", "")
                cm_empl.Parameters.AddWithValue("@CONCLIQ", lv.SelectedItems(0).SubItems(2).Text)
                cm_empl.Parameters.AddWithValue("@TIPOLIQ", 0)
                cm_empl.Parameters.AddWithValue("@CANREG", 0)
                cm_empl.Parameters.AddWithValue("@APOJUB", 0)
                cm_empl.Parameters.AddWithValue("@CONJUB", 0)
                cm_empl.Parameters.AddWithValue("@APOOBS", 0)
                cm_empl.Parameters.AddWithValue("@CONOBS", 0)
                cm_empl.Parameters.AddWithValue("@APOSFU", 0)
                cm_empl.Parameters.AddWithValue("@APOFAV", 0)
                cm_empl.Parameters.AddWithValue("@APOSADH", 0)
                cm_empl.Parameters.AddWithValue("@APOSADF", 0)
                cm_empl.Parameters.AddWithValue("@CREDEM", 0)
                cm_empl.Parameters.AddWithValue("@CONCRED", "")
                cm_empl.Parameters.AddWithValue("@MONING", 0)
                cm_empl.Parameters.AddWithValue("@OTRETN", 0)
                cm_empl.Parameters.AddWithValue("@ACTUAL", True)
                cm_empl.Parameters.AddWithValue("@MODI", True)
                cm_empl.Parameters.AddWithValue("@PJUB", 0)
                cm_empl.Parameters.AddWithValue("@POBSOC", 0)
                cm_empl.Parameters.AddWithValue("@POSADH", 0)
                cm_empl.Parameters.AddWithValue("@PSERFUN", 0)
                cm_empl.Parameters.AddWithValue("@PSEFUNADH", 0)
                cm_empl.Parameters.AddWithValue("@POTROS", 0)
                cm_empl.Parameters.AddWithValue("@DESOTROS", "")
                cm_empl.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Class
