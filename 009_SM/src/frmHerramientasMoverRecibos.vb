Imports BrimeLin.Module1
Imports BrimeLin
Imports Melrilia_Codigo_Estatico_SM.Module1
Imports SM.Module3
Imports Sylania_Mensajes_Pantalla
Public Class frmHerramientasMoverRecibos

    ''' <summary>
    ''' Holds the receipts returned by the last search. Each search clears it and fills it again,
    ''' and it drives the rows shown in lv.
    ''' </summary>
    Private dtRecibos As New DataTable
    ''' <summary>
    ''' While False, lv_ItemCheck does not check for payments. The search sets it False while it
    ''' fills the list, so setting Checked on each new row raises no prompts. It sets it back to
    ''' True afterwards.
    ''' </summary>
    Private ItemCheckFlag As Boolean

#Region "Buscar Recibos"
    ''' <summary>
    ''' Opens the receipt search with the liquidation fixed to the active period. It then runs the
    ''' query and fills lv with one row per receipt. Rows with a payment start unchecked and carry a
    ''' message; all other rows start checked.
    ''' </summary>
    Private Sub BuscarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarToolStripButton1.Click
        ItemCheckFlag = False
        With frmSJ_Buscar_recibo1                                    ' ABRE FORMULARIO
            ' Builds the period as year/MM-LL. For example, month 3 and liquidation 2 become "03"
            ' and "02" after the year and slash.
            .txtLiquidacion.Text = ANIO_ACTIVADO.ToString() + "/" + Format(MES_ACTIVADO, "00") + "-" + Format(LIQUIDACION_ACTIVADO, "00")
            .txtLiquidacion.Enabled = False
            .ShowDialog()

            ' Only a confirmed search replaces the results. If the search is cancelled, the
            ' current list and table stay as they are.
            If .CANCELADO = False Then
                dtRecibos.Rows.Clear()
                lv.Items.Clear()

                ' Each receipt's totals are sums over its concept rows with the same ANIO, MES,
                ' LIQUIDACION and LEGAJO, split by TIPO. Example: concepts of type 1 = 100, type 2
                ' = 30 and type 3 = 20 give TOTAL_REMUNERATIVO 70, TOTAL_SAC 20 and TOTAL_BRUTO
                ' 90, because type 2 is subtracted. The filter text comes from the search form.
                ' TOP caps the result at 10000 rows, sorted by name.
                Dim sql As String = "SELECT TOP 10000 LIQUIDACIONES_RECIBOS.*, " _
                                  & "LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) AS YYYYMM, " _
                                  & "RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) + '/' + LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) AS PERIODO, " _
                                  & "LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION, " _
                                  & "(SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) " _
                                  & " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                                  & " WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, " _
                                  & "(SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) " _
                                  & " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                                  & " WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, " _
                                  & "(SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) " _
                                  & " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                                  & " WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, " _
                                  & "(SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) " _
                                  & " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                                  & " WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, " _
                                  & "(SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) " _
                                  & " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                                  & " WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION, " _
                                  & "(SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) " _
                                  & " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                                  & " WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION, " _
                                  & "(SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) " _
                                  & " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                                  & " WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC, " _
                                  & "(SELECT SUM(CASE WHEN TIPO <> 2 THEN MONTO ELSE -1 * MONTO END) " _
                                  & " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                                  & " WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND (TIPO = 1 OR TIPO = 2 OR TIPO = 3 OR TIPO = 4 OR TIPO = 5)) AS TOTAL_BRUTO " _
                                  & "FROM LIQUIDACIONES_RECIBOS " _
                                  & "LEFT JOIN TIPOS_CONDICION ON TIPOS_CONDICION.TIPO = LIQUIDACIONES_RECIBOS.CONDICION " _
                                  & "LEFT JOIN LIQUIDACIONES ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION " _
                                  & "LEFT JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA " _
                                  & "LEFT JOIN AREAS_PARTICIONES ON AREAS_PARTICIONES.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA AND AREAS_PARTICIONES.CODIGO_PARTICION = LIQUIDACIONES_RECIBOS.CODIGO_PARTICION " _
                                  & "WHERE " & .SQL_WHERE & " " _
                                  & "ORDER BY NOMBRE"

                ' The adapter opens and closes the connection itself during Fill.
                Using da As New SqlClient.SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    da.Fill(dtRecibos)

                    For Each row As DataRow In dtRecibos.Rows
                        ' The first column has empty text and only shows the checkbox. The legajo
                        ' is added next, so it sits in sub-item 1, which lv_ItemCheck reads.
                        Dim lvi As ListViewItem = lv.Items.Add("")
                        lvi.SubItems.Add(row("LEGAJO").ToString())
                        lvi.SubItems.Add(row("NOMBRE").ToString())
                        lvi.SubItems.Add(Format(row("NETO"), CONST_FORMATO_DOS_DECIMALES))
                        ' A payment record in either table for the active period means the receipt
                        ' should not be moved. Its row is shown unchecked with a message in the
                        ' error column. lv_ItemCheck later shows that same message.
                        If oLIQUIDACIONES_CR_MACRO2.EXISTE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, CLng(row("LEGAJO"))) Or oLIQUIDACIONES_PAGOS2.EXISTE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, CLng(row("LEGAJO"))) Then
                            lvi.SubItems.Add("Se encontró un pago.")
                            lvi.Checked = False
                        Else
                            lvi.SubItems.Add("")
                            lvi.Checked = True
                        End If
                    Next

                    ' A count equal to the TOP limit means the result may be cut short, so the
                    ' user is asked to narrow the filters.
                    If dtRecibos.Rows.Count = 10000 Then
                        MessageBox.Show("Se ha superado los 10.000 registros. " & vbCrLf & "Establezca filtros para reducir la cantidad de registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ElseIf dtRecibos.Rows.Count = 0 Then
                        oMessageBox.MostrarInformacion("No se encontraron recibos.", "HERRAMIENTAS > MOVER RECIBOS")
                    ElseIf dtRecibos.Rows.Count = 10000 Then
                        MessageBox.Show("Se ha superado los 10.000 registros. " & vbCrLf & "Establezca filtros para reducir la cantidad de registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                End Using

                ' The status label shows the number of list rows after loading.
                TOTALIZA()
            End If
            .Dispose()
        End With

        ' From here on, any check the user makes goes through the payment test in lv_ItemCheck.
        ItemCheckFlag = True
    End Sub
    ''' <summary>
    ''' Shows how many rows the list holds, not how many rows the table holds.
    ''' </summary>
    Private Sub TOTALIZA()
        RegistrosToolStripStatusLabel1.Text = lv.Items.Count.ToString
    End Sub
#End Region


#Region "Mover"
    ''' <summary>
    ''' Asks for a destination period and a confirmation. It then moves each checked receipt from
    ''' the active period to the destination, unless that legajo already has a receipt there. Moved
    ''' rows are removed from the list. Skipped rows stay checked and get an error text.
    ''' </summary>
    Private Sub MoverRecibosToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoverRecibosToolStripButton.Click
        With SM.frmHerramientasMoverRecibosDonde
            .ShowDialog()

            If .CANCELADO = False Then
                If MessageBox.Show("Ejecute esta tarea únicamente si comprendiendo los alcances técnicos de lo qaue está a punto de producir." + vbCrLf + vbCrLf + "Está seguro que desea mover la liquidación?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                    Cursor = Cursors.WaitCursor

                    ' n indexes CheckedItems, which shrinks each time a moved row is removed. So n
                    ' only advances past rows that stay checked. The loop count is fixed at the
                    ' start, so each originally checked row is visited once. Example: with 3
                    ' checked rows, if the first is moved, n stays 0 and now points to the former
                    ' second row.
                    Dim n As Integer = 0
                    For j As Integer = 0 To lv.CheckedItems.Count() - 1


                        Dim legajo As Int64 = Int64.Parse(lv.CheckedItems(n).SubItems(dgcLegajo.Index).Text)

                        ' The destination text is split into year, month and liquidation by the
                        ' helpers. The move only goes ahead when no receipt for this legajo exists
                        ' there yet.
                        If Not oLIQUIDACIONES_RECIBOS.EXISTE(GetAnioPeriodo(.txtPeriodo.Text), GetMesPeriodo(.txtPeriodo.Text), GetLiquidacionPeriodo(.txtPeriodo.Text), legajo) Then
                            Try
                                ' The source is the active period and the destination is the text
                                ' typed in the dialog.
                                oHerramientasMoverRecibos.Mover(PERIODO_LIQUIDACION_ACTIVO(), .txtPeriodo.Text, legajo)
                                lv.Items.Remove(lv.CheckedItems(n))
                            Catch ex As Exception
                                ' The first failure stops the loop. That row and every row not yet
                                ' visited stay checked.
                                oMessageBox.MostrarExepcion("No se pudo realizar.", "HERRAMIENTAS > MOVER LIQUIDACION > Iniciar", ex, "")
                                Exit For
                            End Try
                        Else
                            ' The row stays checked and n moves on, so the next pass reaches the
                            ' following checked row.
                            lv.CheckedItems(n).SubItems(dgcError.Index).Text = "El recibo fue encontrado en la liquidación de destino."
                            n += 1
                        End If

                    Next

                    Cursor = Cursors.Default

                    ' Success is reported only when no checked rows remain. Any skipped or
                    ' unvisited row leads to the error message.
                    If lv.CheckedItems.Count = 0 Then
                        oMessageBox.MostrarInformacion("Proceso concluído.", "HERRAMIENTAS > Mover recibos")
                    Else
                        oMessageBox.MostrarError("No se pudieron mover todos los recibos.", "HERRAMIENTAS > Mover recibos", "", Nothing)
                    End If
                End If
            End If
            ' The destination dialog is disposed whether it was confirmed or cancelled.
            .Dispose()
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Stops the user from checking a receipt that already has a payment. Unchecking is always
    ''' allowed, and no test runs while the search is loading rows.
    ''' </summary>
    Private Sub lv_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lv.ItemCheck
        If ItemCheckFlag = False Then
            Exit Sub
        End If

        If e.NewValue = CheckState.Unchecked Then
            Exit Sub
        End If

        ' Column 1 holds the legajo, in the same position the search gives it.
        Dim legajo As Int64 = Int64.Parse(lv.Items(e.Index).SubItems(1).Text)

        If oLIQUIDACIONES_CR_MACRO2.EXISTE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, legajo) Or oLIQUIDACIONES_PAGOS2.EXISTE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, legajo) Then
            ' Shows the row's error-column text, which the search set to the payment message.
            oMessageBox.MostrarError(lv.Items(e.Index).SubItems(dgcError.Index).Text, "", "", Nothing)
            ' Setting NewValue undoes the check before the list applies it.
            e.NewValue = CheckState.Unchecked
        End If

    End Sub
    Private Sub frmHerramientasMoverRecibos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form through the same handler as the exit button.
            SalirToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

End Class
