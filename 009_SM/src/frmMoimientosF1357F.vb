Imports System.IO
''' <summary>
''' F1357 final liquidations: for the legajos that left in the month of txtPeriodo, computes and
''' stores the income-tax liquidation of that month, lists, deletes, prints and exports them as the
''' annual screen (frmMoimientosF1357A) does for the year.
''' </summary>
Public Class frmMoimientosF1357F

    ''' <summary>
    ''' Selecting the whole text on focus lets the user type a new period over the old one without
    ''' clearing the mask first.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    ''' <summary>
    ''' Passes each keystroke to the shared KeyPressed filter in its Entero mode.
    ''' </summary>
    Private Sub txtPeriodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Pins the form to the top-left corner and maximizes it when it loads.
    ''' </summary>
    Private Sub frmMoimientosF1357F_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' A period counts as valid only when the mask is complete, PeriodoOk accepts the text and the
    ''' month part lies in 1..12. AndAlso short-circuits, so GetMesPeriodo only runs on text that
    ''' PeriodoOk has already accepted. Nuevo, Borrar, the SIRADIG export and the LostFocus refresh
    ''' all gate on this function.
    ''' </summary>
    Private Function PeriodoValido() As Boolean
        Return txtPeriodo.MaskCompleted AndAlso PeriodoOk(txtPeriodo.Text) AndAlso GetMesPeriodo(txtPeriodo.Text) >= 1 AndAlso GetMesPeriodo(txtPeriodo.Text) <= 12
    End Function

    ''' <summary>
    ''' Rebuilds the list of final liquidations stored for the month of txtPeriodo.
    ''' </summary>
    Private Sub MostrarGrabados()

        ' Clearing first means a failed query leaves an empty list rather than the rows of the
        ' previously shown month.
        Me.lvGrabados.Items.Clear()

        Using SQLConexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SQLConexion.Open()

            ' Only rows of type liquidacion_final for the exact year and month are listed, ordered
            ' by name. The TIPO filter keeps the annual liquidations of the same year out of this
            ' list.
            Using SQLCommad As New System.Data.SqlClient.SqlCommand("SELECT * FROM F1357 WHERE ANIO = @ANIO AND MES = @MES AND TIPO = @TIPO ORDER BY NOMBRE", SQLConexion)
                SQLCommad.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                SQLCommad.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                SQLCommad.Parameters.AddWithValue("@TIPO", CInt(Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.liquidacion_final))
                Using DRLECTOR As SqlClient.SqlDataReader = SQLCommad.ExecuteReader()
                    While DRLECTOR.Read()
                        ' The first column is left blank and sub-item 1 holds the legajo. Borrar
                        ' and Imprimir read the legajo back from SubItems(1), so this column order
                        ' must be kept.
                        Dim ITEM = Me.lvGrabados.Items.Add("")
                        ITEM.SubItems.Add(DRLECTOR("legajo").ToString())
                        ITEM.SubItems.Add(DRLECTOR("nombre").ToString())
                        ITEM.SubItems.Add(Format(CDec(DRLECTOR("IMPUESTO_DETERMINADO")), "0.00"))
                        ' RETENIDO is withheld plus payments on account; SALDO is what remains.
                        ITEM.SubItems.Add(Format(CDec(DRLECTOR("IMPUESTO_RETENIDO")) + CDec(DRLECTOR("IMPUESTO_PAGOS_CUENTA")), "0.00"))
                        ' The balance is computed here from the three stored amounts, not read
                        ' from a saved balance column. For example, 1000.00 determined minus
                        ' 600.00 withheld minus 150.00 on account gives 250.00; a negative result
                        ' means more was withheld than determined.
                        ITEM.SubItems.Add(Format(CDec(DRLECTOR("IMPUESTO_DETERMINADO")) - CDec(DRLECTOR("IMPUESTO_RETENIDO")) - CDec(DRLECTOR("IMPUESTO_PAGOS_CUENTA")), "0.00"))
                        ' Shown as year/month with a two-digit month, e.g. 2024/03.
                        ITEM.SubItems.Add(DRLECTOR("ANIO").ToString() & "/" & Format(CInt(DRLECTOR("MES")), "00"))
                        ITEM.SubItems.Add("")
                    End While
                End Using
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Leaving the period box always clears the list first, so an invalid period shows nothing
    ''' instead of stale rows.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        Me.lvGrabados.Items.Clear()
        If PeriodoValido() Then
            Call Me.MostrarGrabados()
        End If
    End Sub

    Private Sub SalirToolStripButton1_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub NuevoToolStripButton1_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton1.Click

        ' When the add-permission check returns False the handler exits without a message of its
        ' own.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION ANUAL") = False Then
            Exit Sub
        End If
        If Not PeriodoValido() Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        ' Year and month are read once here and reused for the candidate query, the existence
        ' filter, the dialog and every Calcular call.
        Dim oAnio As Short = GetAnioPeriodo(txtPeriodo.Text)
        Dim oMes As Short = GetMesPeriodo(txtPeriodo.Text)

        ' Candidates: legajos whose leaving date falls in the month and have no liquidation stored
        ' for it yet.
        Dim LEGAJOS As New List(Of Long)
        Me.Cursor = Cursors.WaitCursor
        Using SQLConexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SQLConexion.Open()
            ' The window runs from the first day of the month to DateSerial(oAnio, oMes + 1, 0).
            ' Day 0 of the next month resolves to the last day of this month: 2024 and 2 give
            ' 2024-02-01 to 2024-02-29. For month 12, month 13 rolls into January of the next
            ' year, so day 0 gives 31 December.
            Using SQLCommad As New SqlClient.SqlCommand("SELECT LEGAJO FROM LEGAJOS WHERE EGRESO >= @DESDE AND EGRESO <= @HASTA ORDER BY NOMBRE", SQLConexion)
                SQLCommad.Parameters.AddWithValue("@DESDE", DateSerial(oAnio, oMes, 1))
                SQLCommad.Parameters.AddWithValue("@HASTA", DateSerial(oAnio, oMes + 1, 0))
                Using DRLEGAJO As SqlClient.SqlDataReader = SQLCommad.ExecuteReader()
                    While DRLEGAJO.Read()
                        LEGAJOS.Add(CType(DRLEGAJO("LEGAJO"), Long))
                    End While
                End Using
            End Using
        End Using
        ' This filter runs after the reader and connection are closed, with one EXISTE_MENSUAL
        ' lookup per candidate. Legajos already liquidated for the month drop out, so running
        ' Nuevo again only offers the rest.
        LEGAJOS.RemoveAll(Function(l As Long) oF1357.EXISTE_MENSUAL(oAnio, oMes, l))
        Me.Cursor = Cursors.Default

        If LEGAJOS.Count = 0 Then
            MessageBox.Show("No se hallaron legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim LEGAJOS_SUJETOS As New List(Of Long)

        ' The candidate dialog receives the filtered legajos and only the year. The legajos the
        ' user checks are read back from sub-item 1 of its lv. The dialog is the My.Forms default
        ' instance, and disposing it afterwards makes My.Forms build a fresh one on the next run.
        Dim DSUJETO As frmMovimientosF1357A_Pendientes2
        DSUJETO = My.Forms.frmMovimientosF1357A_Pendientes2
        DSUJETO.PARAMETRO_LEGAJOS = LEGAJOS
        DSUJETO.PARAMETRO_EJERCICIO = oAnio
        DSUJETO.ShowDialog()
        ' On cancel LEGAJOS_SUJETOS stays empty, and the handler exits just below.
        If DSUJETO.CANCELADO = False Then
            For Each FILA As ListViewItem In DSUJETO.lv.CheckedItems
                LEGAJOS_SUJETOS.Add(Long.Parse(FILA.SubItems(1).Text))
            Next
        End If

        DSUJETO.Dispose()
        DSUJETO = Nothing

        If LEGAJOS_SUJETOS.Count = 0 Then
            Exit Sub
        End If

        ' While the batch runs, Nuevo's Enabled state doubles as the stop flag. It is False here
        ' and becomes True again only when Cancelar is clicked.
        Me.CancelarToolStripButton2.Visible = True
        Me.NuevoToolStripButton1.Enabled = False

        Me.Cursor = Cursors.WaitCursor

        ' Maximum equals the number of legajos, so setting Value to I + 1 reaches the end exactly
        ' on the last legajo.
        Me.ToolStripProgressBar1.Minimum = 0
        Me.ToolStripProgressBar1.Maximum = LEGAJOS_SUJETOS.Count
        For I = 0 To LEGAJOS_SUJETOS.Count - 1
            Dim oLEGAJO = LEGAJOS_SUJETOS.Item(I)

            ' Each legajo commits on its own; an error stops the batch, earlier ones stay stored.
            Try
                ' Calcular runs synchronously on the UI thread. The form only responds to clicks
                ' at the DoEvents call below.
                Call Calcular(oLEGAJO, oAnio, oMes)

            Catch ex As Exception
                ' After an error Cancelar is still visible, so the code after the loop still shows
                ' the completion message once this error message is closed.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit For

            End Try

            Me.ToolStripProgressBar1.Value = I + 1

            ' Lets the Cancelar click through; it re-enables Nuevo, which is the stop signal.
            Application.DoEvents()

            ' Nuevo can only be enabled again by the Cancelar click handled during DoEvents. That
            ' click also hides Cancelar, which suppresses the completion message after the loop.
            If Me.NuevoToolStripButton1.Enabled = True Then
                MessageBox.Show("El proceso fue interrumpido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit For
            End If
        Next

        Me.Cursor = Cursors.Default

        ' The progress bar is reset whether the loop finished, stopped on an error or was
        ' cancelled.
        Me.ToolStripProgressBar1.Value = 0

        ' The list is refreshed in every case, so it shows whatever the run managed to store
        ' before it stopped.
        Call Me.MostrarGrabados()

        Me.NuevoToolStripButton1.Enabled = True

        ' Cancelar is still visible here only when the run was not cancelled, that is, when it
        ' finished or stopped on an error.
        If Me.CancelarToolStripButton2.Visible = True Then
            Me.CancelarToolStripButton2.Visible = False
            MessageBox.Show("Proceso concluido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' This only flips the two flags. The batch loop notices at its next check, after the current
    ''' legajo's Calcular has finished, so that legajo is still stored.
    ''' </summary>
    Private Sub CancelarToolStripButton2_Click(sender As Object, e As EventArgs) Handles CancelarToolStripButton2.Click

        Me.NuevoToolStripButton1.Enabled = True
        Me.CancelarToolStripButton2.Visible = False

    End Sub

    Private Sub BorrarToolStripButton1_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton1.Click

        ' Deleting requires the delete permission; when the check fails the handler exits
        ' silently.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION ANUAL") = False Then
            Exit Sub
        End If

        ' An invalid period also exits silently. The delete key is the year and month in
        ' txtPeriodo at click time plus the legajo from sub-item 1.
        If Not PeriodoValido() Then
            Exit Sub
        End If

        If Me.lvGrabados.CheckedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar los items que desea eliminar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Ha seleccionado eliminar los items." & vbCrLf & vbCrLf & "Está seguro que desea eliminarlos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Using SQLConexion = New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SQLConexion.Open()

            ' Each checked row gets its own transaction and commit. There is no Try, so if DELETE
            ' throws, the exception leaves the handler. Disposing the connection rolls back that
            ' row's open transaction, while rows committed before it stay deleted.
            For Each ELEMENTO As ListViewItem In Me.lvGrabados.CheckedItems
                Dim SQLTransaction As SqlClient.SqlTransaction = SQLConexion.BeginTransaction()
                Call oF1357.DELETE(SQLTransaction, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Long.Parse(ELEMENTO.SubItems(1).Text))
                SQLTransaction.Commit()
            Next

        End Using

        ' The list is rebuilt from the database, so the deleted rows disappear and all check marks
        ' are lost.
        Call Me.MostrarGrabados()

        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Checks every listed row so that Borrar or Imprimir act on the whole month.
    ''' </summary>
    Private Sub TodosToolStripButton1_Click(sender As Object, e As EventArgs) Handles TodosToolStripButton1.Click
        For Each ITEM As ListViewItem In Me.lvGrabados.Items
            ITEM.Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Flips each row's check mark, turning the current selection into its complement.
    ''' </summary>
    Private Sub InvertirToolStripButton1_Click(sender As Object, e As EventArgs) Handles InvertirToolStripButton1.Click
        For Each ITEM As ListViewItem In Me.lvGrabados.Items
            ITEM.Checked = Not ITEM.Checked
        Next
    End Sub

    ''' <summary>
    ''' Printing requires the print permission and, unlike Nuevo, does not validate the period. It
    ''' uses the year and month parsed from txtPeriodo at click time.
    ''' </summary>
    Private Sub ImprimirToolStripButton1_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripButton1.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION ANUAL") = False Then
            Exit Sub
        End If

        If Me.lvGrabados.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione un legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The checked legajos are packed into the typed PARAMETRO_LEGAJOS table, which is handed
        ' to the report builder together with the year and month.
        Dim LEGAJOS = New DataSetF1357.PARAMETRO_LEGAJOSDataTable()

        For Each ITEM As ListViewItem In Me.lvGrabados.CheckedItems
            Dim OROW = LEGAJOS.NewPARAMETRO_LEGAJOSRow()
            OROW.LEGAJO = Long.Parse(ITEM.SubItems(1).Text)
            LEGAJOS.AddPARAMETRO_LEGAJOSRow(OROW)
        Next

        Dim CR As crF1357
        CR = oMovimientosF1357Imprimir.Reporte(LEGAJOS, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))

        ' The viewer is the My.Forms default instance opened with Show. It is modeless, so this
        ' screen stays usable while the report is open.
        My.Forms.frmReportesViewer.crv.ReportSource = CR
        My.Forms.frmReportesViewer.Text = Me.Text
        My.Forms.frmReportesViewer.WindowState = FormWindowState.Maximized
        My.Forms.frmReportesViewer.Show()

    End Sub

    Private Sub GenerarDDJJSIRADIGToolStripButton1_Click(sender As Object, e As EventArgs) Handles GenerarDDJJSIRADIGToolStripButton1.Click
        If Not PeriodoValido() Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        ' CByte limits the sequence to 0..255. The value -1 only marks a cancelled dialog and is
        ' tested below.
        Dim SECUENCIA As Short
        Dim DDIALOGO As frmMovimientosF1357_Secuencia
        DDIALOGO = My.Forms.frmMovimientosF1357_Secuencia
        DDIALOGO.ShowDialog()
        If DDIALOGO.CANCELADO = False Then
            SECUENCIA = CByte(DDIALOGO.txtSecuencia.Value)
        Else
            SECUENCIA = -1
        End If

        DDIALOGO.Dispose()
        DDIALOGO = Nothing

        If SECUENCIA < 0 Then
            Exit Sub
        End If

        Dim SFD As New SaveFileDialog()
        SFD.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' The suggested name below keeps characters 1-2, 4-11 and 13 of the organization's CUIT,
        ' dropping the characters at positions 3 and 12. A stored CUIT shorter than 13 characters
        ' makes Substring throw.
        SFD.DefaultExt = "TXT"
        ' Same name as the annual file, with the month in place of "00": year 2024, month 3 and
        ' sequence 0 give F1357.<CUIT>.20240300.0000.
        SFD.FileName = "F1357." + oORGANIZACION.SELECT_PARAMETROS_CUIT().Substring(0, 2) + oORGANIZACION.SELECT_PARAMETROS_CUIT().Substring(3, 8) + oORGANIZACION.SELECT_PARAMETROS_CUIT().Substring(12, 1) + "." + Format(GetAnioPeriodo(txtPeriodo.Text), "0000") + Format(GetMesPeriodo(txtPeriodo.Text), "00") + "00" + "." + Format(SECUENCIA, "0000")

        ' Generar writes to the name left in the dialog, which the user may have edited.
        If SFD.ShowDialog() = Windows.Forms.DialogResult.Cancel OrElse SFD.FileName = "" Then
            Exit Sub
        End If

        ' All five parameters are set on the shared generator before Generar runs. PARAMETRO_TIPO
        ' is liquidacion_final, the same type MostrarGrabados filters on.
        oMovimientosF135DDJJ.PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
        oMovimientosF135DDJJ.PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
        oMovimientosF135DDJJ.PARAMETRO_TIPO = Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.liquidacion_final
        oMovimientosF135DDJJ.PARAMETRO_SECUENCIA = CByte(SECUENCIA)
        oMovimientosF135DDJJ.PARAMETRO_ARCHIVO = SFD.FileName
        Call oMovimientosF135DDJJ.Generar()

        ' There is no Try, so any error from Generar leaves the handler before this message
        ' appears.
        MessageBox.Show("El archivo ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Computes the final liquidation of one legajo for the month it left and stores it; same
    ''' steps as the annual one in frmMoimientosF1357A. Errors go to the batch loop.
    ''' </summary>
    Sub Calcular(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short)

        ' Only the name column of this row is used, as the NOMBRE value passed to INSERT.
        Dim DRLEGAJO As DataRow
        ' ** Me fijo el periodo.
        Using SQLAdapter As New SqlClient.SqlDataAdapter("SELECT * FROM LEGAJOS WHERE LEGAJO = @LEGAJO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SQLAdapter.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
            Dim DTLEGAJOS = New DataTable
            ' The adapter opens and closes its own connection from the connection string during
            ' Fill, separate from the insert connection below.
            SQLAdapter.Fill(DTLEGAJOS)
            ' Rows(0) throws if the legajo no longer exists, which stops the batch in the caller.
            DRLEGAJO = DTLEGAJOS.Rows(0)
        End Using

        ' *** Capturo los importes.
        Dim oGANANCIAS As New LansaLin.ClassGanancias2023()
        ' The calculation runs before the connection is opened, so the transaction covers only the
        ' insert.
        oGANANCIAS.Calcular(legajo, anio, mes, Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.liquidacion_final, Nothing, False)

        ' *** Abro la Conexion.
        Using SQLConexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' If INSERT throws, Commit is never reached. Disposing the connection then rolls back
            ' the open transaction, so nothing of this legajo is stored and the exception reaches
            ' the batch loop.
            SQLConexion.Open()

            ' ** Abro la transacci?n.
            Dim SQLTransaction As SqlClient.SqlTransaction = SQLConexion.BeginTransaction()

            '  ** Inserto el encabezado.
            Call oF1357.INSERT(SQLTransaction, anio, mes, Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.liquidacion_final, legajo, DRLEGAJO("nombre").ToString(), oGANANCIAS.RESULTADO_FECHA_DESDE,
                              oGANANCIAS.RESULTADO_FECHA_HASTA, oGANANCIAS.RESULTADO_MESES, oGANANCIAS.RESULTADO_BENEFICIO, oGANANCIAS.RESULTADO_TRANSPORTE_LARGA_DISTANCIA,
                              oGANANCIAS.RESULTADO_REMUNERACION_BRUTA, oGANANCIAS.RESULTADO_REMUNERACION_BRUTA_EVENTUAL, oGANANCIAS.RESULTADO_REMUNERACION_SAC_1RACUOTA, oGANANCIAS.RESULTADO_REMUNERACION_SAC_2DACUOTA,
                              oGANANCIAS.RESULTADO_REMUNERACION_HORAS_EXTRAS, oGANANCIAS.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS, oGANANCIAS.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO, oGANANCIAS.RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD, oGANANCIAS.RESULTADO_REMUNERACION_FALLO_CAJA,
                              oGANANCIAS.RESULTADO_REMUNERACION_EXENTO, oGANANCIAS.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO, oGANANCIAS.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO, oGANANCIAS.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO, oGANANCIAS.RESULTADO_REMUNERACION_EXENTO_L27549,
                              oGANANCIAS.RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO, oGANANCIAS.RESULTADO_REMUNERACION_FALLO_CAJA_EXENTO, oGANANCIAS.RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO, oGANANCIAS.RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO,
                              oGANANCIAS.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA, oGANANCIAS.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL, oGANANCIAS.RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA, oGANANCIAS.RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA,
                              oGANANCIAS.RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES, oGANANCIAS.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES, oGANANCIAS.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES, oGANANCIAS.RESULTADO_REMUNERACION_EXENTO_EMPLEADORES,
                              oGANANCIAS.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES, oGANANCIAS.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES, oGANANCIAS.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES,
                              oGANANCIAS.RESULTADO_TOTAL_REMUNERACION_GRAVADA, oGANANCIAS.RESULTADO_TOTAL_REMUNERACION_EXENTA, oGANANCIAS.RESULTADO_TOTAL_REMUNERACION_GRAVADA + oGANANCIAS.RESULTADO_TOTAL_REMUNERACION_EXENTA,
                              oGANANCIAS.RESULTADO_DEDUCCION_JUBILACION, oGANANCIAS.RESULTADO_DEDUCCION_OBRA_SOCIAL, oGANANCIAS.RESULTADO_DEDUCCION_CUOTA_SINDICAL, oGANANCIAS.RESULTADO_DEDUCCION_OTROS_DESCUENTOS,
                              oGANANCIAS.RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES, oGANANCIAS.RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES, oGANANCIAS.RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES, oGANANCIAS.RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES,
                              oGANANCIAS.RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES, oGANANCIAS.RESULTADO_DEDUCCION_SEGURO_VIDA, oGANANCIAS.RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO, oGANANCIAS.RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION, oGANANCIAS.RESULTADO_DEDUCCION_GASTOS_SEPELIO,
                              oGANANCIAS.RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS, oGANANCIAS.RESULTADO_DEDUCCION_DONACIONES_FISCO, oGANANCIAS.RESULTADO_DEDUCCION_HONORARIOS_MEDICOS, oGANANCIAS.RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS, oGANANCIAS.RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL,
                              oGANANCIAS.RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION, oGANANCIAS.RESULTADO_DEDUCCION_ALQUILER_VIVIENDA, oGANANCIAS.RESULTADO_DEDUCCION_PERSONAL_DOMESTICO, oGANANCIAS.RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR, oGANANCIAS.RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO, oGANANCIAS.RESULTADO_TOTAL_DEDUCCION_GENERAL, oGANANCIAS.RESULTADO_DEDUCCION_GNI,
                              oGANANCIAS.RESULTADO_DEDUCCION_ESPECIAL, oGANANCIAS.RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628, oGANANCIAS.RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628,
                              oGANANCIAS.RESULTADO_DEDUCCION_ESPECIFICA,
                              oGANANCIAS.RESULTADO_DEDUCCION_FAMILIARES, oGANANCIAS.RESULTADO_DEDUCCION_CONYUGE, oGANANCIAS.RESULTADO_CANTIDAD_HIJOS, oGANANCIAS.RESULTADO_DEDUCCION_HIJOS, oGANANCIAS.RESULTADO_TOTAL_DEDUCCION_PERSONAL,
                              oGANANCIAS.RESULTADO_IMPUESTO_REMUNERACION_NETA, oGANANCIAS.RESULTADO_IMPUESTO_ALICUOTA_90, oGANANCIAS.RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS, oGANANCIAS.RESULTADO_IMPUESTO_DETERMINADO, oGANANCIAS.RESULTADO_IMPUESTO_RETENIDO,
                              oGANANCIAS.RESULTADO_IMPUESTO_PAGOS_CUENTA, oGANANCIAS.RESULTADO_IMPUESTO_SALDO)

            ' ** Cierro la Transacción y grabo.
            SQLTransaction.Commit()

        End Using

        ' Releases the only reference to the calculator; the insert has already copied the
        ' RESULTADO values it needs.
        oGANANCIAS = Nothing

    End Sub

End Class
