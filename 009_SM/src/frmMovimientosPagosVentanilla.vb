' Lists the window-payment lists of one liquidation period from LIQUIDACIONES_PAGOS1. For the list
' selected in the ListView, the grid shows its legajo rows from LIQUIDACIONES_PAGOS2, and the form
' lets the user add and remove rows, print and export to Excel. Every query derives year, month
' and liquidation from the text in txtPeriodo, and most handlers read the list number from
' SubItems(1) of the selected ListView item. Typical flow: a valid period loads the lists
' (MOSTRAR) and the period totals (TOTALIZA). Selecting a list fills the grid (FillDataGridView).
' Each add or remove writes to LIQUIDACIONES_PAGOS2, then refreshes that list's count and total
' columns and the period totals. Lists whose stored payment type is Macro go through the shared
' AgregarGrupoMacro and AgregarLegajoMacro, which receive lambdas bound to the selected list
' number and keep the calculo and Valor fields between additions.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Melrilia_Tipos_SM.mTipos
Imports BrimeLin
Imports QuaneVan
Imports Fenix_Mensajes_Pantalla
Imports LansaLin
Imports GarvoTia

''' <summary>
''' Handlers that read lv.SelectedItems(0) depend on a list being selected. Handlers that read
''' dg.CurrentRow or dg.Rows depend on FillDataGridView having run for that selection.
''' </summary>
Public Class frmMovimientosPagosVentanilla
    ''' <summary>
    ''' Holds the selected list's rows joined with LEGAJOS. FillDataGridView clears and refills it
    ''' for each list, and Limpiar empties it when the period text loses focus.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Sits between dt and dg and sorts by NOMBRE. Its Position is what places the grid on a given
    ''' legajo after a single add.
    ''' </summary>
    Dim bs As New BindingSource
    ''' <summary>
    ''' Holds the legajos rejected by the most recent group add, with legajo, nombre, document and
    ''' error text. Both group paths clear it at the start, and cmdListaErrores shows it.
    ''' </summary>
    Dim dtListaErrores As New DataSetListaAcreditacionErrores.DataTableListaAcreditacionErroresDataTable
    ''' <summary>
    ''' Calculation mode remembered between Macro additions, passed ByRef so the helpers can write
    ''' back the confirmed choice. The value 2 makes Valor a fixed amount; any other value makes
    ''' Valor a percentage of the available balance.
    ''' </summary>
    Dim calculo As Integer = 1
    ''' <summary>
    ''' Amount or percentage remembered between additions. It starts at 100, which with calculo 1
    ''' means the whole available balance. The non-Macro single add also reuses it as the default
    ''' importe and overwrites it with the last amount saved.
    ''' </summary>
    Dim Valor As Decimal = 100

    ''' <summary>
    ''' Places the form at the top-left corner with the MDI client height. The period is pre-filled
    ''' only when one is active: a four-digit year, a slash, a two-digit month, a dash and a
    ''' two-digit liquidation.
    ''' </summary>
    Private Sub frmMovimientosAcreditacionesMacro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.Height = MaximoSizeHeightMdiForm()
        ' An ANIO_ACTIVADO of 0 is treated as no active period, so the form opens empty until the
        ' user picks or types one.
        If ANIO_ACTIVADO <> 0 Then
            txtPeriodo.Text = Format(ANIO_ACTIVADO, "0000") & "/" & Format(MES_ACTIVADO, "00") & "-" & Format(LIQUIDACION_ACTIVADO, "00")
            ' Lists and totals load only for a text PeriodoOk accepts. The period getters used
            ' inside MOSTRAR and TOTALIZA's callers all parse this same text.
            If PeriodoOk(txtPeriodo.Text) Then
                MOSTRAR()
                TOTALIZA()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the ListView with one item per list of the period, ordered by NUMERO. Column 0
    ''' stays blank, SubItems(1) holds the number, and SubItems(6) and SubItems(7) hold the legajo
    ''' count and amount total, which add and remove handlers later overwrite in place. Each row
    ''' runs two more queries, CalculaCantidad and CalculaTotal, each on its own connection.
    ''' </summary>
    Private Sub MOSTRAR()
        ' Clearing first avoids stale items after an insert, update or delete. It also drops the
        ' selection, which callers restore by matching the list number.
        lv.Items.Clear()
        Using CNSQL = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CNSQL.Open()
            Using CMDSQL = New SqlCommand("SELECT * FROM LIQUIDACIONES_PAGOS1 WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY NUMERO", CNSQL)
                CMDSQL.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                CMDSQL.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                CMDSQL.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                Using DRSQL As SqlDataReader = CMDSQL.ExecuteReader
                    Do While DRSQL.Read
                        ' The item text itself is left empty, and it counts as SubItems(0). That
                        ' is why the number is SubItems(1) everywhere else in the form.
                        Dim lvi = lv.Items.Add("")
                        lvi.SubItems.Add(DRSQL.Item("numero").ToString)
                        lvi.SubItems.Add(DRSQL.Item("detalle").ToString)
                        ' Shows the trimmed payment-form code followed by its description from
                        ' oTIPOS_SICOSS_FORMA_PAGO, joined by " - ".
                        lvi.SubItems.Add(DRSQL.Item("FORMA_PAGO").ToString.Trim & " - " & oTIPOS_SICOSS_FORMA_PAGO.SELECT_DESCRIPCION(DRSQL.Item("FORMA_PAGO")))
                        ' A null FECHA_PAGO produces an empty column, so Format is never applied
                        ' to DBNull.
                        If DRSQL.Item("FECHA_PAGO") IsNot DBNull.Value Then
                            lvi.SubItems.Add(Format(DRSQL.Item("FECHA_PAGO"), "dd/MM/yyyy"))
                        Else
                            lvi.SubItems.Add("")
                        End If
                        ' The payment type column (SubItems(5)) shows only the description. The
                        ' code itself is read again from the table whenever the type matters.
                        lvi.SubItems.Add(oTIPOS_PAGO_VENTANILLA.SELECT_DESCRIPCION(DRSQL.Item("TIPO_PAGO")))
                        ' Count and total come from live queries on LIQUIDACIONES_PAGOS2 for this
                        ' list number, so an empty list shows 0 and 0.00.
                        lvi.SubItems.Add(CalculaCantidad(DRSQL.Item("numero")).ToString)
                        lvi.SubItems.Add(Format(CalculaTotal(DRSQL.Item("numero")), "#,##0.00"))
                    Loop
                    DRSQL.Close()
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Creates a new list. The dialog proposes the next number (the period's current maximum plus
    ''' one, so a maximum of 4 gives 5). After a confirmed dialog the row is inserted, the ListView
    ''' reloaded, the new list reselected and its empty grid shown.
    ''' </summary>
    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "PAGOS POR VENTANILLA") Then
            With frmMovimientos_pagos_ventanilla_grabar
                .Text = "Alta de lista"
                ' The number is only proposed. The INSERT uses whatever .txtNumero holds when the
                ' dialog closes.
                .txtNumero.Text = oLIQUIDACIONES_PAGOS1.MAX_NUMERO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) + 1
                .ShowDialog()
                If Not .CANCELADO Then
                    Try
                        ' Forma de pago is stored as the combo's SelectedIndex, while tipo de pago
                        ' is stored as its SelectedValue. A date text CDate cannot convert raises
                        ' an exception, which the Catch shows as a message, and nothing is
                        ' inserted.
                        oLIQUIDACIONES_PAGOS1.INSERT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), .txtNumero.Text, .txtForma_pago.SelectedIndex, CDate(.txtFecha_pago.Text), .txtTipo_pago.SelectedValue, .txtDetalle.Text)
                        MOSTRAR()
                        ' MOSTRAR cleared the selection, so the new list is found again by
                        ' comparing its number text with SubItems(1) of each item. Selecting it
                        ' raises SelectedIndexChanged.
                        For I As Integer = 0 To lv.Items.Count - 1
                            If .txtNumero.Text = lv.Items(I).SubItems(1).Text Then
                                lv.SelectedItems.Clear()
                                lv.Items(I).Selected = True
                            End If
                        Next
                        ' Refills the grid for the now-selected list. 0 matches no legajo, so no
                        ' particular row is sought.
                        FillDataGridView(0)
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Catch EX As Exception
                        MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                ' The dialog is disposed and its default-instance reference set to Nothing. The
                ' next use therefore gets a fresh form instead of the previous field values.
                .Dispose()
            End With
            frmMovimientos_pagos_ventanilla_grabar = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Edits the selected list. The stored row is read back into the dialog with the number locked,
    ''' and the payment type is locked too when the list already has rows. On confirmation the row
    ''' is updated, the ListView reloaded and the list reselected.
    ''' </summary>
    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        Dim NUMERO_LISTA As Int16
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "PAGOS POR VENTANILLA") Then
            If lv.SelectedItems.Count Then
                ' The number column is parsed with Int16.Parse, so list numbers are handled as
                ' 16-bit integers here and in the other handlers.
                NUMERO_LISTA = Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)
                With frmMovimientos_pagos_ventanilla_grabar
                    .Text = "Modificación de lista"
                    ' The number is the list's key in every query of this form, so the edit dialog
                    ' does not let it change.
                    .txtNumero.Enabled = False
                    Using CNSQL = New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        CNSQL.Open()
                        Using CMDSQL = New SqlCommand("SELECT * FROM LIQUIDACIONES_PAGOS1 WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND NUMERO = @NUMERO", CNSQL)
                            CMDSQL.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                            CMDSQL.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                            CMDSQL.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                            CMDSQL.Parameters.AddWithValue("@NUMERO", NUMERO_LISTA)
                            Using DRSQL As SqlDataReader = CMDSQL.ExecuteReader
                                DRSQL.Read()
                                .txtDetalle.Text = DRSQL.Item("DETALLE").ToString
                                ' FORMA_PAGO is restored as a combo index, the same representation
                                ' that INSERT and UPDATE store.
                                .txtForma_pago.SelectedIndex = DRSQL.Item("FORMA_PAGO")
                                If DRSQL.Item("FECHA_PAGO") IsNot DBNull.Value Then
                                    .txtFecha_pago.Text = Format(DRSQL.Item("FECHA_PAGO"), "dd/MM/yyyy")
                                Else
                                    ' A null date is shown as the blank mask text of the date
                                    ' field.
                                    .txtFecha_pago.Text = "  /  /"
                                End If
                                .txtNumero.Text = NUMERO_LISTA.ToString
                                .txtTipo_pago.SelectedValue = DRSQL.Item("TIPO_PAGO")
                                ' Once LIQUIDACIONES_PAGOS2 holds any row for this list, the type
                                ' cannot be changed. The add handlers choose between the Macro and
                                ' non-Macro paths by this stored type, so rows already added stay
                                ' under the type that produced them.
                                If oLIQUIDACIONES_PAGOS2.COUNT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), NUMERO_LISTA) > 0 Then
                                    .txtTipo_pago.Enabled = False
                                    MessageBox.Show("El tipo de pago no estará habilitado para cambiar porque la lista no está vacía.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                                DRSQL.Close()
                            End Using
                        End Using
                    End Using
                    .PARAMETRO_NUMERO = NUMERO_LISTA
                    .ShowDialog()
                    If Not .CANCELADO Then
                        Try
                            ' Same conversions as the insert: combo index for forma de pago,
                            ' SelectedValue for tipo de pago, CDate on the date text. A conversion
                            ' or database error is caught and shown, and the list is left as it
                            ' was.
                            oLIQUIDACIONES_PAGOS1.UPDATE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), .txtNumero.Text, .txtForma_pago.SelectedIndex, CDate(.txtFecha_pago.Text), .txtTipo_pago.SelectedValue, .txtDetalle.Text)
                            MOSTRAR()
                            ' Reselects the edited list by number after MOSTRAR cleared the
                            ' ListView.
                            For I As Integer = 0 To lv.Items.Count - 1
                                If .txtNumero.Text = lv.Items(I).SubItems(1).Text Then
                                    lv.SelectedItems.Clear()
                                    lv.Items(I).Selected = True
                                End If
                            Next
                            MessageBox.Show("El registro ha sido modificado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        Catch EX As Exception
                            MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                    ' Disposed and reset like in cmdNuevo, so the next edit starts with an enabled
                    ' number field and type combo.
                    .Dispose()
                End With
                frmMovimientos_pagos_ventanilla_grabar = Nothing
            End If
        End If
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the selected list, but only when it has no legajo rows. The delete runs inside a
    ''' transaction, and afterwards a neighbouring item is selected.
    ''' </summary>
    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        Dim INDICE As Integer
        Dim NUMERO As Int16
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "PAGOS POR VENTANILLA") Then
            If lv.SelectedItems.Count Then
                'DETERMINAMOS CUAL INDEX SELECCIONAR DESPUES DE BORRAR EL ITEM
                If lv.SelectedIndices(0) < lv.Items(lv.Items.Count - 1).Index Then
                    ' When the deleted item is not the last one, the same index lands on its
                    ' successor after the reload. For example, deleting index 1 of 4 items selects
                    ' the former index 2, which is then at 1.
                    INDICE = lv.SelectedIndices(0)
                Else
                    ' Deleting the last item selects the one before it (4 items give index 2).
                    ' Deleting the only item leaves INDICE at -1, so nothing is selected.
                    If lv.Items.Count > 1 Then
                        INDICE = lv.Items.Count - 2
                    Else
                        INDICE = -1
                    End If
                End If
                NUMERO = Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)
                ' A list that still has rows is refused. Its rows must first be removed with
                ' cmdQuitar or cmdBorrarTodo.
                If oLIQUIDACIONES_PAGOS2.COUNT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), NUMERO) > 0 Then
                    oMessageBox.MostrarError("Antes de borrar el registro debe eliminar todos los pagos que contiene.", "MOVIMIENTOS > PAGOS POR VENTANILLA > Borrar")
                Else
                    ' Any answer other than No proceeds. The default button is No (Button2), so
                    ' pressing Enter cancels.
                    If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                        Using CN As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                            CN.Open()
                            ' DELETE receives the transaction, and the commit happens only if it
                            ' returns without an exception.
                            Using TR As SqlClient.SqlTransaction = CN.BeginTransaction
                                Try
                                    oLIQUIDACIONES_PAGOS1.DELETE(TR, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Int16.Parse(lv.SelectedItems(0).SubItems(1).Text))
                                    TR.Commit()
                                Catch EX As Exception
                                    ' An exception from Rollback itself is swallowed, so the
                                    ' message shown is the one from the original failure.
                                    Try
                                        TR.Rollback()
                                    Catch ex2 As Exception
                                    End Try
                                    MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End Using
                        End Using
                        ' The reload runs after the connection is closed, so the ListView reflects
                        ' the committed state.
                        MOSTRAR()
                        ' INDICE was worked out before the reload from the old item count, so it
                        ' points at the neighbour in the new list.
                        If INDICE <> -1 Then
                            lv.SelectedIndices.Add(INDICE)
                        End If
                        MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds several legajos to the selected list at once. Macro lists go through AgregarGrupoMacro
    ''' with lambdas bound to NRO_LISTA. Other lists run a three-dialog sequence (selection, review,
    ''' one fixed amount) and insert every chosen legajo with that amount and the group description,
    ''' recording duplicates in dtListaErrores instead.
    ''' </summary>
    Private Sub cmdAgregarGrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregarGrupo.Click
        Dim NRO_LISTA As Int16
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "PAGOS POR VENTANILLA") Then
            If lv.SelectedItems.Count = 0 Then
                MessageBox.Show("Debe seleccionar una lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                NRO_LISTA = Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)

                ' The list's stored payment type, read from LIQUIDACIONES_PAGOS1, decides which
                ' path runs.
                If oLIQUIDACIONES_PAGOS1.SELECT_TIPO_PAGO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), NRO_LISTA) = TiposPagoSueldoENUM.Macro Then
                    ' calculo and Valor go in ByRef, so the mode and value confirmed in the Macro
                    ' dialog become this form's defaults for the next add.
                    AgregarGrupoMacro(Me, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), calculo, Valor, dtListaErrores,
                                      Function(legajo) oLIQUIDACIONES_PAGOS2.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), NRO_LISTA, legajo),
                                      Sub(legajo, importe, grupo) oLIQUIDACIONES_PAGOS2.INSERT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), NRO_LISTA, legajo, importe, grupo),
                                      AddressOf RefrescarLista)
                Else
                    ' STR collects the error text for one legajo and is cleared at the start of
                    ' each row.
                    Dim STR As New System.Text.StringBuilder
                    ' Errors from a previous run are discarded even if a dialog is then cancelled.
                    dtListaErrores.Clear()
                    With frmMovimientos_pagos_ventanilla_agregar_grupo1
                        .anio = GetAnioPeriodo(txtPeriodo.Text)
                        .mes = GetMesPeriodo(txtPeriodo.Text)
                        .liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)
                        .Calculo = calculo
                        .Valor = Valor
                        ' This local dt shadows the form's dt field. It holds the table referenced
                        ' by the first dialog's dtREGISTROS before that dialog is shown; the
                        ' second dialog receives this same reference, and the insert loop reads
                        ' it.
                        Dim dt As DataTable = .dtREGISTROS
                        .ShowDialog()
                        If Not .CANCELADO Then
                            ' The group description is captured here because it is stored with
                            ' each inserted row, after later dialogs have closed.
                            Dim DESCRIPCION_GRUPO As String = .txtDescripcion_grupo.Text
                            With frmMovimientos_pagos_ventanilla_agregar_grupo2
                                .dtREGISTROS = dt
                                .ShowDialog()
                                If Not .CANCELADO Then
                                    With frmMovimientos_pagos_ventanilla_agregar_grupo3_importe
                                        .ShowDialog()
                                        If Not .CANCELADO Then
                                            ' Every legajo in the group gets this same IMPORTE;
                                            ' the amount does not depend on any balance.
                                            Dim IMPORTE As Decimal = Decimal.Parse(.txtImporte.Text)
                                            Dim cont As Integer = 0
                                            frmProgreso.Show()
                                            frmProgreso.pb.Minimum = 0
                                            ' The bar's range is 0 to the row count. cont is
                                            ' incremented before it is assigned, so the bar ends
                                            ' exactly at the maximum.
                                            frmProgreso.pb.Maximum = dt.Rows.Count
                                            For Each DR As DataRow In dt.Rows
                                                STR.Clear()
                                                ' Duplicate check by legajo against the selected
                                                ' list. The list number is re-parsed from the
                                                ' ListView item for each row.
                                                If oLIQUIDACIONES_PAGOS2.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Int16.Parse(lv.SelectedItems(0).SubItems(1).Text), DR.Item("legajo")) Then
                                                    STR.Append("REGISTRO DUPLICADO" & vbNewLine)
                                                End If
                                                ' A row is inserted only when no error text was
                                                ' appended for it.
                                                If STR.Length = 0 Then
                                                    oLIQUIDACIONES_PAGOS2.INSERT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Int16.Parse(lv.SelectedItems(0).SubItems(1).Text), DR.Item("legajo"), IMPORTE, DESCRIPCION_GRUPO)
                                                Else
                                                    ' A rejected row keeps its legajo, name and document
                                                    ' so the error view can identify it.
                                                    Dim DRERROR = dtListaErrores.NewDataTableListaAcreditacionErroresRow
                                                    DRERROR.item("legajo") = DR.Item("legajo")
                                                    DRERROR.item("nombre") = DR.Item("nombre")
                                                    DRERROR.item("numero_documento") = DR.Item("numero_documento")
                                                    DRERROR.item("errores") = STR.ToString
                                                    dtListaErrores.Rows.Add(DRERROR)
                                                End If
                                                cont = cont + 1
                                                frmProgreso.pb.Value = cont
                                            Next
                                            frmProgreso.Dispose()
                                            ' The grid, the list's count and total columns and the
                                            ' period totals are refreshed once after the loop, not
                                            ' per row.
                                            FillDataGridView(0)

                                            ' Columns 6 and 7 of the selected item are rewritten
                                            ' in place instead of reloading the ListView, which
                                            ' keeps the current selection.
                                            lv.SelectedItems(0).SubItems(6).Text = CalculaCantidad(Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)).ToString
                                            lv.SelectedItems(0).SubItems(7).Text = Format(CalculaTotal(Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)), "#,##0.00")
                                            TOTALIZA()

                                            Cursor = Cursors.Default
                                            ' The run ends with one summary message. The rejected
                                            ' legajos are viewed through cmdListaErrores.
                                            If dtListaErrores.Count = 0 Then
                                                MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                            Else
                                                MessageBox.Show("Se encontraron errores durante el proceso. Para ver la lista de errores haga click en el botón Ver Lista errores...", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                            End If

                                        End If
                                        ' Each dialog is disposed at its own nesting level, so
                                        ' cancelling a later step still disposes the earlier ones.
                                        .Dispose()
                                    End With
                                End If
                                .Dispose()
                            End With
                        End If
                        .Dispose()
                    End With
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The Banco Macro group add, shared with frmMovimientosAcreditacionesMacro: each legajo that
    ''' frmMovimientosCrMacro_agregar_grupo1 picks gets its amount from its balance in the liquidation.
    ''' existe and insertar act on the caller's list, refrescar shows it again (0: no row to stand on).
    ''' </summary>
    Friend Shared Sub AgregarGrupoMacro(frm As Form, anio As Int16, mes As Int16, liquidacion As Int16, ByRef calculo As Integer, ByRef Valor As Decimal, dtListaErrores As DataSetListaAcreditacionErrores.DataTableListaAcreditacionErroresDataTable, existe As Func(Of Long, Boolean), insertar As Action(Of Long, Decimal, String), refrescar As Action(Of Long))
        ' Unlike the non-Macro path, the amount here is worked out per legajo from what is left of
        ' its net pay in the liquidation.
        Dim STR As New System.Text.StringBuilder
        ' Clearing happens before the dialog is shown, so a cancelled run also leaves the error
        ' list empty.
        dtListaErrores.Clear()
        With frmMovimientosCrMacro_agregar_grupo1
            .anio = anio
            .mes = mes
            .liquidacion = liquidacion
            ' The dialog opens with the caller's last mode and value.
            .Calculo = calculo
            .Valor = Valor
            .ShowDialog()
            If Not .cancelado Then
                ' The confirmed mode and value are copied back into the ByRef parameters, so the
                ' caller's fields change even if every row is then rejected.
                calculo = .Calculo
                Valor = .Valor
                ' The cursor is set on the passed form, since this shared method has no form of
                ' its own.
                frm.Cursor = Cursors.WaitCursor
                frmProgreso.Show()
                frmProgreso.pb.Minimum = 0
                frmProgreso.pb.Maximum = .dtOutput.Rows.Count
                Dim cont As Integer = 0
                ' Each row of the dialog's dtOutput is one candidate, with legajo, nombre and
                ' numero_documento columns read below.
                For Each DR As DataRow In .dtOutput.Rows
                    Dim SALDO_DISPONIBLE As Decimal
                    Dim SALDO_GENERADO As Decimal
                    STR.Clear()
                    ' Available balance is the legajo's net in LIQUIDACIONES_RECIBOS minus what
                    ' LIQUIDACIONES_CR_MACRO2 already holds for it. For example, a net of
                    ' 50,000.00 with 10,000.00 already assigned leaves 40,000.00.
                    SALDO_DISPONIBLE = oLIQUIDACIONES_RECIBOS.SELECT_NETO(anio, mes, liquidacion, DR.Item("legajo")) - oLIQUIDACIONES_CR_MACRO2.SELECT_SUM(anio, mes, liquidacion, DR.Item("legajo"))
                    ' Mode 2 uses Valor itself as the amount, whatever the balance. For example,
                    ' Valor 45,000.00 against 40,000.00 available is then rejected below as
                    ' exceeding the balance.
                    If calculo = 2 Then
                        SALDO_GENERADO = Valor
                    Else
                        ' Any other mode takes Valor as a percentage: 25 of 40,000.00 gives
                        ' 10,000.00. The test reads the dialog's .Valor while the product uses the
                        ' ByRef Valor; both were made equal when the dialog closed.
                        If .Valor <> 100 Then
                            SALDO_GENERADO = (SALDO_DISPONIBLE * Valor) / 100
                        Else
                            ' Exactly 100 takes the whole balance without multiplying.
                            SALDO_GENERADO = SALDO_DISPONIBLE
                        End If
                    End If

                    ' The checks run in order and only the first failing one is recorded:
                    ' duplicate in the caller's list, then a zero amount, then an amount above the
                    ' balance.
                    If existe(DR.Item("legajo")) Then
                        STR.Append("REGISTRO DUPLICADO" & vbNewLine)
                    ElseIf SALDO_GENERADO = 0 Then
                        STR.Append("SIN SALDO")
                    ElseIf SALDO_GENERADO > SALDO_DISPONIBLE Then
                        STR.Append("EL IMPORTE SUPERA EL SALDO" & vbNewLine)
                    End If

                    If STR.Length = 0 Then
                        ' insertar writes to whichever list the caller bound it to, using the
                        ' group description typed in this dialog.
                        insertar(DR.Item("legajo"), SALDO_GENERADO, .txtDescripcion_grupo.Text)
                    Else
                        Dim DRERROR = dtListaErrores.NewDataTableListaAcreditacionErroresRow
                        DRERROR.item("legajo") = DR.Item("legajo")
                        DRERROR.item("nombre") = DR.Item("nombre")
                        DRERROR.item("numero_documento") = DR.Item("numero_documento")
                        DRERROR.item("errores") = STR.ToString
                        dtListaErrores.Rows.Add(DRERROR)
                    End If
                    cont = cont + 1
                    frmProgreso.pb.Value = cont
                Next
                frmProgreso.Dispose()
                ' The caller's display is refreshed once after the loop rather than after each
                ' insert.
                refrescar(0)
                frm.Cursor = Cursors.Default
                If dtListaErrores.Count = 0 Then
                    MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Else
                    MessageBox.Show("Se encontraron errores durante el proceso. Para ver la lista de errores haga click en el botón Ver Lista errores...", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If

            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Shows the errors of the last group add in this form, whichever path produced them. The table
    ''' is empty when nothing was rejected or no group add has run.
    ''' </summary>
    Private Sub cmdListaErrores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdListaErrores.Click
        MostrarErrores(dtListaErrores)
    End Sub

    ''' <summary>
    ''' The errors of the last group add, in frmMovimientosCrMacroErrores (frmMovimientosAcreditacionesMacro's too).
    ''' </summary>
    Friend Shared Sub MostrarErrores(dtListaErrores As DataTable)
        ' The table is bound directly as the grid's source. The dialog is disposed after closing,
        ' so each call gets a new instance.
        With frmMovimientosCrMacroErrores
            .dg.DataSource = dtListaErrores
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Removes every row of the selected list after one confirmation. It deletes legajo by legajo
    ''' as read from the grid's dgcLegajo cells, then refreshes the grid, the list's columns and the
    ''' period totals.
    ''' </summary>
    Private Sub cmdBorrarTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarTodo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "PAGOS POR VENTANILLA") Then
            ' Nothing happens when the grid has no rows; the row count is used as a Boolean.
            If dg.Rows.Count Then
                Dim HAY_ERROR As Boolean = False
                Dim cont As Integer = 0
                If MessageBox.Show("Está seguro que desea eliminar todos los renglones?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                    frmProgreso.pb.Minimum = 0
                    ' The bar runs from 0 to count minus one, and each value is set before cont
                    ' increases. With 3 rows it shows 0, 1 and 2 and ends at its maximum.
                    frmProgreso.pb.Maximum = dg.Rows.Count - 1
                    frmProgreso.Show()
                    ' The grid is reloaded only after the loop, so the deletes do not disturb the
                    ' iteration over dg.Rows.
                    For Each DT_ROW As DataGridViewRow In dg.Rows
                        oLIQUIDACIONES_PAGOS2.DELETE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Int16.Parse(lv.SelectedItems(0).SubItems(1).Text), Long.Parse(DT_ROW.Cells("dgcLegajo").Value.ToString))
                        frmProgreso.pb.Value = cont
                        cont = cont + 1
                    Next
                    frmProgreso.Dispose()

                    ' After the reload the grid is empty for this list, and columns 6 and 7 show 0
                    ' and 0.00.
                    FillDataGridView(0)
                    lv.SelectedItems(0).SubItems(6).Text = CalculaCantidad(Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)).ToString
                    lv.SelectedItems(0).SubItems(7).Text = Format(CalculaTotal(Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)), "#,##0.00")
                    TOTALIZA()

                    If Not HAY_ERROR Then
                        MessageBox.Show("Los registros han sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one legajo to the selected list. Macro lists use AgregarLegajoMacro, which checks the
    ''' amount against the legajo's balance. Other lists take legajo and amount from a dialog and
    ''' only check for a duplicate.
    ''' </summary>
    Private Sub cmdAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "PAGOS POR VENTANILLA") Then
            If lv.SelectedItems.Count = 0 Then
                MessageBox.Show("Debe seleccionar una de las listas.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                lv.Focus()
            Else
                ' NUMERO_LISTA is captured once, so the lambdas below keep targeting this list.
                Dim NUMERO_LISTA = Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)

                If oLIQUIDACIONES_PAGOS1.SELECT_TIPO_PAGO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), NUMERO_LISTA) = TiposPagoSueldoENUM.Macro Then
                    ' RefrescarLista is passed as the refresh step. After a successful insert it
                    ' positions the grid on the new legajo and updates the count, the total and
                    ' the period totals.
                    AgregarLegajoMacro(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), calculo, Valor,
                                       Function(legajo) oLIQUIDACIONES_PAGOS2.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), NUMERO_LISTA, legajo),
                                       Sub(legajo, importe, grupo) oLIQUIDACIONES_PAGOS2.INSERT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), NUMERO_LISTA, legajo, importe, grupo),
                                       AddressOf RefrescarLista)
                Else
                    With frmMovimientos_pagos_por_ventanilla_anticipos
                        ' Legajo and name are reset on each opening, while the amount is
                        ' pre-filled with the last Valor.
                        .txtLegajo.Text = ""
                        .txtNombre.Text = ""
                        .txtImporte.Text = Valor.ToString
                        .ShowDialog()
                        If Not .CANCELADO Then
                            Dim LEGAJO As Long = Long.Parse(.txtLegajo.Text)
                            Dim SALDO_GENERADO As Decimal = Decimal.Parse(.txtImporte.Text)
                            ' A legajo already in this list is refused with a message and nothing
                            ' is written.
                            If oLIQUIDACIONES_PAGOS2.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Int16.Parse(lv.SelectedItems(0).SubItems(1).Text), LEGAJO) Then
                                MessageBox.Show("Registro duplicado en esta lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Else
                                ' The row is stored with the fixed text "AGREGADO INDIVIDUALMENTE"
                                ' in the group argument.
                                oLIQUIDACIONES_PAGOS2.INSERT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Int16.Parse(lv.SelectedItems(0).SubItems(1).Text), LEGAJO, SALDO_GENERADO, "AGREGADO INDIVIDUALMENTE")
                                ' The grid is refilled and positioned on the legajo just added.
                                FillDataGridView(Long.Parse(.txtLegajo.Text))
                                lv.SelectedItems(0).SubItems(6).Text = CalculaCantidad(Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)).ToString
                                lv.SelectedItems(0).SubItems(7).Text = Format(CalculaTotal(Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)), "#,##0.00")
                                TOTALIZA()
                                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                ' The saved amount becomes the next default. The text is converted
                                ' implicitly to Decimal on assignment.
                                Valor = .txtImporte.Text
                            End If
                        End If
                        .Dispose()
                    End With
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Banco Macro add of one legajo (frmMovimientosCrNuevoLegajo), shared with
    ''' frmMovimientosAcreditacionesMacro as AgregarGrupoMacro is.
    ''' </summary>
    Friend Shared Sub AgregarLegajoMacro(anio As Int16, mes As Int16, liquidacion As Int16, ByRef calculo As Integer, ByRef Valor As Decimal, existe As Func(Of Long, Boolean), insertar As Action(Of Long, Decimal, String), refrescar As Action(Of Long))
        ' Applies the same balance rule as AgregarGrupoMacro to a single legajo. Problems are
        ' reported as messages instead of rows in an error table.
        With frmMovimientosCrNuevoLegajo
            ' calculo doubles as the index of the txtCalculo combo, so mode 2 is the combo's third
            ' entry.
            .txtCalculo.SelectedIndex = calculo
            .txtValor.Text = Valor.ToString
            ' cancelado is preset to True before showing, so the add runs only if the dialog sets
            ' it to False.
            .cancelado = True
            .txtLegajo1.Text = ""
            .txtLegajo2.Text = ""
            .txtLegajo1.Focus()
            .ShowDialog()
            If Not .cancelado Then
                Dim LEGAJO As Long = Long.Parse(.txtLegajo1.Text)
                Dim SALDO_DISPONIBLE As Decimal
                Dim SALDO_GENERADO As Decimal
                ' The balance is the legajo's net minus what LIQUIDACIONES_CR_MACRO2 already holds
                ' for it. For example, 30,000.00 − 12,000.00 = 18,000.00.
                SALDO_DISPONIBLE = oLIQUIDACIONES_RECIBOS.SELECT_NETO(anio, mes, liquidacion, Long.Parse(.txtLegajo1.Text)) - oLIQUIDACIONES_CR_MACRO2.SELECT_SUM(anio, mes, liquidacion, Long.Parse(.txtLegajo1.Text))
                ' The mode is read from the combo after the dialog, so a mode changed there
                ' applies to this add. Index 2 takes the value as a fixed amount.
                If .txtCalculo.SelectedIndex = 2 Then
                    SALDO_GENERADO = Decimal.Parse(.txtValor.Text)
                Else
                    ' Any other index takes the value as a percentage of the balance: 50 of
                    ' 18,000.00 gives 9,000.00. Exactly 100 takes the balance unchanged.
                    If Decimal.Parse(.txtValor.Text) <> 100 Then
                        SALDO_GENERADO = (SALDO_DISPONIBLE * Decimal.Parse(.txtValor.Text)) / 100
                    Else
                        SALDO_GENERADO = SALDO_DISPONIBLE
                    End If
                End If
                ' Checks in order: zero net, no balance left, amount above balance, duplicate. The
                ' first that applies is shown and nothing is inserted. A net that is fully
                ' assigned (30,000.00 net with 30,000.00 already held) fails only the second
                ' check.
                If oLIQUIDACIONES_RECIBOS.SELECT_NETO(anio, mes, liquidacion, Long.Parse(.txtLegajo1.Text)) = 0 Then
                    MessageBox.Show("El Neto del legajo arrojó cero en esta liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ElseIf SALDO_DISPONIBLE = 0 Then
                    MessageBox.Show("El saldo disponible del legajo arrojó cero en esta liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ElseIf SALDO_GENERADO > SALDO_DISPONIBLE Then
                    MessageBox.Show("El importe indicado supera el saldo de $ " & Format(SALDO_DISPONIBLE, "0.00") & " disponible en esta liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ElseIf existe(LEGAJO) Then
                    MessageBox.Show("Registro duplicado en esta lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    insertar(LEGAJO, SALDO_GENERADO, "AGREGADO INDIVIDUALMENTE")
                    refrescar(LEGAJO)
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    ' Mode and value are written back only after a successful insert, so rejected
                    ' attempts keep the previous defaults.
                    calculo = .txtCalculo.SelectedIndex
                    Valor = .txtValor.Text
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' After a Macro add: the grid positioned on legajo (0: none), the list's count and total, the totals.
    ''' </summary>
    Private Sub RefrescarLista(legajo As Long)
        ' Writes to SubItems 6 and 7 of lv.SelectedItems(0), so a list must still be selected when
        ' this runs.
        FillDataGridView(legajo)
        lv.SelectedItems(0).SubItems(6).Text = CalculaCantidad(Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)).ToString
        lv.SelectedItems(0).SubItems(7).Text = Format(CalculaTotal(Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)), "#,##0.00")
        TOTALIZA()
    End Sub

    ''' <summary>
    ''' Deletes the grid's current legajo from the selected list and keeps the current row close to
    ''' where it was.
    ''' </summary>
    Private Sub cmdQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuitar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "PAGOS POR VENTANILLA") Then
            If IsNothing(dg.CurrentRow) Then
                MessageBox.Show("Debe seleccionar el renglón antes de eliminarlo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                If MessageBox.Show("Está seguro que desea eliminar el registro ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                    ' The row index is saved before the reload, because FillDataGridView rebuilds
                    ' the rows.
                    Dim INDICE As Integer = dg.CurrentRow.Index
                    ' The legajo comes from the dgcLegajo cell of the current row and is passed as
                    ' the cell's value.
                    oLIQUIDACIONES_PAGOS2.DELETE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Int16.Parse(lv.SelectedItems(0).SubItems(1).Text), dg.CurrentRow.Cells("dgcLegajo").Value)
                    FillDataGridView(0)
                    lv.SelectedItems(0).SubItems(6).Text = CalculaCantidad(Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)).ToString
                    lv.SelectedItems(0).SubItems(7).Text = Format(CalculaTotal(Int16.Parse(lv.SelectedItems(0).SubItems(1).Text)), "#,##0.00")
                    ' If the removed row was the last one, the index moves up by one. For example,
                    ' removing index 4 of 5 rows leaves 4 rows, so index 3 becomes current.
                    If dg.Rows.Count - 1 < INDICE Then
                        INDICE = INDICE - 1
                    End If
                    ' When the only row was removed, INDICE becomes -1 and no cell is set.
                    If INDICE >= 0 Then
                        dg.CurrentCell = dg.Rows(INDICE).Cells(0)
                    End If
                    TOTALIZA()
                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The event also fires when the selection is cleared. The grid is refilled only while an item
    ''' is selected, because FillDataGridView reads that item's number.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        If lv.SelectedItems.Count Then
            FillDataGridView(0)
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected list's rows joined with LEGAJOS (name, document, CUIL) and binds them
    ''' sorted by name. It then places the current row on the given legajo when present and
    ''' recomputes the list's amount total and row count.
    ''' </summary>
    Private Sub FillDataGridView(ByVal legajo As Long)
        Dim IMPORTE_TOTAL As Decimal
        ' Only the rows are cleared; the columns created by the first Fill stay and are reused by
        ' later fills.
        dt.Rows.Clear()
        Using CN As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            Dim STR As String = "SELECT LIQUIDACIONES_PAGOS2.*, LEGAJOS.NOMBRE, LEGAJOS.NUMERO_DOCUMENTO, LEGAJOS.CUIL" & _
                                " FROM LIQUIDACIONES_PAGOS2" & _
                                " INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_PAGOS2.LEGAJO" & _
                                " WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND NUMERO = @NUMERO" & _
                                " ORDER BY LEGAJOS.NOMBRE"
            Using DA As New SqlDataAdapter(STR, CN)
                DA.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                DA.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                DA.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                ' The list number is passed as the text of the selected item.
                DA.SelectCommand.Parameters.AddWithValue("@NUMERO", lv.SelectedItems(0).SubItems(1).Text)
                DA.Fill(dt)
            End Using
        End Using
        bs.DataSource = dt
        bs.Sort = "NOMBRE"
        ' With AutoGenerateColumns off, only the columns defined on dg are shown, including
        ' dgcLegajo, which the delete handlers read.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
        ' bs.Find returns -1 for a legajo that is not in the list, such as the 0 passed after
        ' reloads.
        bs.Position = bs.Find("LEGAJO", legajo)
        IMPORTE_TOTAL = 0
        ' The total is summed over dt, so it covers every loaded row regardless of the binding's
        ' sort. For example, rows of 1,500.00 and 2,000.00 give 3,500.00.
        For Each DT_ROW As DataRow In dt.Rows
            IMPORTE_TOTAL = IMPORTE_TOTAL + DT_ROW.Item("IMPORTE")
        Next
        txtTotal.Text = Format(IMPORTE_TOTAL, "#,##0.00")
        txtRegistros.Text = dg.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Prints the selected list's change listing. The report's first data connection and logon come
    ''' from the CONFIG values, company data and the list key (period parts and number) are passed
    ''' as parameters, and the report is shown maximized in frmReportesViewer.
    ''' </summary>
    Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirListadoCambio.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "PAGOS POR VENTANILLA") Then
            If lv.SelectedItems.Count = 0 Then
                MessageBox.Show("Debe seleccionar una lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Dim RPT As New crMovimientosPagosVentanilla_listado_cambio
                ' The connection is pointed at the configured instance and database before Refresh
                ' and VerifyDatabase run.
                RPT.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
                RPT.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
                RPT.Refresh()
                RPT.VerifyDatabase()
                RPT.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
                RPT.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
                RPT.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
                RPT.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
                RPT.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
                RPT.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                ' NUMERO is parsed as Integer here, while the other handlers parse the same text
                ' as Int16.
                RPT.SetParameterValue("NUMERO", Integer.Parse(lv.SelectedItems(0).SubItems(1).Text))
                With frmReportesViewer
                    .WindowState = FormWindowState.Maximized
                    .crv.ReportSource = RPT
                    .Text = Me.Text
                    .ShowDialog()    ' Es un formulario modal.
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sums IMPORTE over one list's rows. SUM over no rows yields NULL, which is returned as 0, so
    ''' a new empty list shows 0.00.
    ''' </summary>
    Private Function CalculaTotal(ByVal numero As Int16) As Decimal
        Using CNSQL = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CNSQL.Open()
            Using CMDSQL = New SqlCommand("SELECT SUM(IMPORTE) AS TOTAL FROM LIQUIDACIONES_PAGOS2 WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND NUMERO = @NUMERO", CNSQL)
                CMDSQL.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                CMDSQL.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                CMDSQL.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                CMDSQL.Parameters.AddWithValue("@NUMERO", numero)
                Dim DRSQL As SqlDataReader = CMDSQL.ExecuteReader
                If DRSQL.Read Then
                    If Not IsDBNull(DRSQL.Item("total")) Then
                        Return DRSQL.Item("total")
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' COUNT(*) returns a row even for an empty list, with the value 0.
    ''' </summary>
    Private Function CalculaCantidad(ByVal numero As Int16) As Integer
        Using CNSQL = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CNSQL.Open()
            Using CMDSQL = New SqlCommand("SELECT COUNT(*) CANTIDAD FROM LIQUIDACIONES_PAGOS2 WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND NUMERO = @NUMERO", CNSQL)
                CMDSQL.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                CMDSQL.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                CMDSQL.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                CMDSQL.Parameters.AddWithValue("@NUMERO", numero)
                Dim DRSQL As SqlDataReader = CMDSQL.ExecuteReader
                If DRSQL.Read Then
                    Return DRSQL.Item("cantidad")
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Exports the grid through Excel interop. The company header goes in rows 1–3, a title in row
    ''' 5, the list identification in row 8, column headers in row 9 and data from row 10, with each
    ''' column's number format and right alignment copied from the grid. It then saves, closes Excel
    ''' and opens the file only if saving worked.
    ''' </summary>
    Private Sub cmdExportarXLSX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportarXLSX.Click
        Dim ARCHIVO_GRABADO As Boolean = True
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "PAGOS POR VENTANILLA") Then
            ' An empty grid is refused before any dialog or Excel instance is created.
            If dg.Rows.Count = 0 Then
                MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Dim NOMBRE_POR_DEFECTO As String
                ' The default file name joins the period parts, padded to four, two and two
                ' digits, with the selected list number.
                NOMBRE_POR_DEFECTO = "LISTA PAGOS POR VENTANILLA PERIODO " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format(GetLiquidacionPeriodo(txtPeriodo.Text), "00") & "-" & lv.SelectedItems(0).SubItems(1).Text
                With SaveDlg
                    .Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
                    .DefaultExt = "XLSX"
                    .FileName = NOMBRE_POR_DEFECTO
                    .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                    ' Any result other than Cancel proceeds, using the file name chosen in the
                    ' dialog.
                    If .ShowDialog() <> DialogResult.Cancel Then
                        NOMBRE_POR_DEFECTO = .FileName
                        Cursor = Cursors.WaitCursor
                        Dim xlApp As Excel.Application
                        xlApp = New Excel.Application
                        Dim xlW As Excel.Workbook
                        Dim xlS As Excel.Worksheet
                        xlW = xlApp.Workbooks.Add
                        xlS = xlW.Worksheets(1)
                        xlS.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
                        xlS.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
                        ' The leading apostrophe makes Excel keep the CUIT as text instead of
                        ' converting it to a number.
                        xlS.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT
                        xlS.Cells(5, 1) = "LISTA DE PAGOS POR VENTANILLA"
                        xlS.Range(xlS.Cells(5, 1), xlS.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                        ' The identification line repeats the period key and list number, followed
                        ' by the list's detail text from SubItems(2).
                        xlS.Cells(8, 1) = "LISTA : " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format(GetLiquidacionPeriodo(txtPeriodo.Text), "00") & "-" & lv.SelectedItems(0).SubItems(1).Text & " - " & lv.SelectedItems(0).SubItems(2).Text


                        'CABECERA DE LA GRILLA - IMPRESION DE TITULOS
                        Dim REN As Integer = 9
                        ' Headers are written for every grid column, hidden ones included, so
                        ' sheet columns line up with dg.Columns by index.
                        For NCOL As Integer = 0 To dg.Columns.Count - 1
                            xlS.Cells(REN, NCOL + 1) = dg.Columns(NCOL).HeaderText
                        Next
                        With xlS.Range(xlS.Cells(REN, 1), xlS.Cells(REN, dg.Columns.Count))
                            .VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                            With .Borders(Excel.XlBordersIndex.xlEdgeTop)
                                .LineStyle = Excel.XlLineStyle.xlContinuous
                                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                            End With

                            With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                                .LineStyle = Excel.XlLineStyle.xlContinuous
                                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                            End With

                        End With

                        ' Grid row NROW goes to sheet row REN + 1 + NROW, so the first record
                        ' lands in row 10.
                        For NROW As Integer = 0 To dg.Rows.Count - 1
                            For NCOL As Integer = 0 To dg.Columns.Count - 1
                                xlS.Cells(REN + 1 + NROW, NCOL + 1) = dg.Rows(NROW).Cells(NCOL).Value
                            Next
                        Next

                        'SETEA FORMATO DE CELDAS EN SPREAD SEGUN EL DATAGRID
                        For NCOL As Integer = 0 To dg.Columns.Count - 1
                            ' A non-empty grid format string, for example "#,##0.00", is set as
                            ' the NumberFormat of that column's data range.
                            If dg.Columns(NCOL).DefaultCellStyle.Format <> "" Then
                                xlS.Range(xlS.Cells(REN + 1, NCOL + 1), xlS.Cells(REN + dg.Rows.Count, NCOL + 1)).NumberFormat = dg.Columns(NCOL).DefaultCellStyle.Format
                            End If
                        Next

                        For NCOL As Integer = 0 To dg.Columns.Count - 1
                            ' Right alignment applies from the header row down, and only to
                            ' columns aligned MiddleRight in the grid.
                            If dg.Columns(NCOL).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                                xlS.Range(xlS.Cells(REN, NCOL + 1), xlS.Cells(REN + dg.Rows.Count, NCOL + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                            End If
                        Next


                        'AGREGA UNA LINEA AL PIE DE LA TABLA
                        With xlS.Range(xlS.Cells(REN + dg.Rows.Count, 1), xlS.Cells(REN + dg.Rows.Count, dg.Columns.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                            ' The border goes under sheet row REN + row count, the last data row.
                            ' With 25 rows that is row 34.
                            .LineStyle = Excel.XlLineStyle.xlContinuous
                            .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                        End With


                        'AJUSTA ANCHO DE COLUMNAS
                        xlS.Range(xlS.Cells(REN, 1), xlS.Cells(REN + dg.Rows.Count, xlS.Columns.Count)).Columns.AutoFit()
                        Cursor = Cursors.Default
                        Try
                            ' On a SaveAs failure the error is shown, and ARCHIVO_GRABADO stops
                            ' the file from being opened afterwards.
                            xlW.SaveAs(NOMBRE_POR_DEFECTO)
                            ARCHIVO_GRABADO = True
                        Catch ex As Exception
                            ARCHIVO_GRABADO = False
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        ' The workbook is closed and Excel quit whether or not the save succeeded.
                        xlW.Close()
                        xlApp.Quit()
                        xlApp = Nothing
                        MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        If ARCHIVO_GRABADO Then
                            AbrirArchivo(NOMBRE_POR_DEFECTO)
                        End If
                    End If
                End With

            End If
        End If

    End Sub

    ''' <summary>
    ''' Signature sheet for the selected list. oMovimientosPagosVentanilla builds it from the period
    ''' parts and list number, and it is shown modally.
    ''' </summary>
    Private Sub cmdPlanillaFirmas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPlanillaFirmas.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "PAGOS POR VENTANILLA") Then
            If lv.SelectedItems.Count = 0 Then
                MessageBox.Show("Debe seleccionar una lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Dim RPT = oMovimientosPagosVentanilla.crMovimientosPagosVentanilla_firma(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Int16.Parse(lv.SelectedItems(0).SubItems(1).Text))
                With frmReportesViewer
                    .WindowState = FormWindowState.Maximized
                    .crv.ReportSource = RPT
                    .Text = Me.Text & " - PLANILLA DE FIRMAS"
                    .ShowDialog()    ' Es un formulario modal.
                End With
            End If
        End If
    End Sub


    ''' <summary>
    ''' Fills the five period totals from three separate sums: net pay in LIQUIDACIONES_RECIBOS,
    ''' amounts in LIQUIDACIONES_PAGOS2 and amounts in LIQUIDACIONES_CR_MACRO2. Paid is the last two
    ''' added together; pending is net minus both. For example, a net of 100,000.00 with 30,000.00
    ''' and 50,000.00 gives paid 80,000.00 and pending 20,000.00.
    ''' </summary>
    Private Sub TOTALIZA()
        Dim TOTAL_NETO As Decimal = 0
        Using CN As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            Using CMD As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT SUM(NETO) AS total_neto FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", CN)
                ' These sums are keyed by ANIO_ACTIVADO, MES_ACTIVADO and LIQUIDACION_ACTIVADO
                ' rather than by the text in txtPeriodo.
                CMD.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                CMD.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                CMD.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)
                Dim DR As SqlClient.SqlDataReader = CMD.ExecuteReader
                ' SUM over no rows returns NULL, which is taken as 0.
                If DR.Read Then
                    If Not IsDBNull(DR.Item("total_neto")) Then
                        TOTAL_NETO = DR.Item("total_neto")
                    Else
                        TOTAL_NETO = 0
                    End If
                Else
                    TOTAL_NETO = 0
                End If
            End Using
        End Using
        txtTotal_neto.Text = Format(TOTAL_NETO, "#,###,##0.00")

        Dim VENTANILLA As Decimal = 0
        Using CN As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            Using CMD As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT SUM(IMPORTE) AS TOTAL_VENTANILLA FROM LIQUIDACIONES_PAGOS2 WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", CN)
                CMD.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                CMD.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                CMD.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)
                Dim DR As SqlClient.SqlDataReader = CMD.ExecuteReader
                If DR.Read Then
                    If Not IsDBNull(DR.Item("total_ventanilla")) Then
                        VENTANILLA = DR.Item("total_ventanilla")
                    Else
                        VENTANILLA = 0
                    End If
                Else
                    VENTANILLA = 0
                End If
            End Using
        End Using
        txtTotal_ventanilla.Text = Format(VENTANILLA, "#,###,##0.00")

        Dim MACRO As Decimal = 0
        Using CN As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()
            Using CMD As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT SUM(IMPORTE) AS TOTAL_MACRO FROM LIQUIDACIONES_CR_MACRO2 WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", CN)
                CMD.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                CMD.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                CMD.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)
                Dim DR As SqlClient.SqlDataReader = CMD.ExecuteReader
                If DR.Read Then
                    If Not IsDBNull(DR.Item("total_macro")) Then
                        MACRO = DR.Item("total_macro")
                    Else
                        MACRO = 0
                    End If
                Else
                    MACRO = 0
                End If
            End Using
        End Using
        txtTotal_macro.Text = Format(MACRO, "#,###,##0.00")

        txtTotal_pagos.Text = Format(VENTANILLA + MACRO, "#,###,##0.00")
        ' Pending is plain subtraction, so it turns negative when payments exceed the net.
        txtTotal_pendiente.Text = Format(TOTAL_NETO - VENTANILLA - MACRO, "#,###,##0.00")
    End Sub

    ''' <summary>
    ''' Lets the user pick a liquidation from frmBuscarLiquidacion, with periodo_cerrado set to
    ''' False, and writes it into txtPeriodo.
    ''' </summary>
    Private Sub cmdBuscarPeriodo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarPeriodo.Click
        With frmBuscarLiquidacion
            .periodo_cerrado = False
            .ShowDialog()
            If Not .cancelado Then
                ' The year is written unpadded, while month and liquidation are padded to two
                ' digits.
                txtPeriodo.Text = .anio.ToString & "/" & Format(.mes, "00") & "-" & Format(.liquidacion, "00")
                oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                ' Focusing txtPeriodo and then sending TAB moves focus away again. That raises
                ' LostFocus, which loads the lists and totals for the chosen period.
                txtPeriodo.Focus()
                SendKeys.Send("{TAB}")
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Selecting all on focus lets a new period be typed over the old one.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Every focus loss clears the form first, so an invalid period leaves lists, grid and totals
    ''' empty. A valid one shows the liquidation description and group, then reloads lists and
    ''' totals.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        txtDescripcion_periodo.Text = ""
        Limpiar()
        If PeriodoOk(txtPeriodo.Text) Then
            txtDescripcion_periodo.Text = oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
            MOSTRAR()
            TOTALIZA()
        End If
    End Sub

    ''' <summary>
    ''' Empties everything derived from the period. Once the grid is bound to dt through bs,
    ''' clearing dt's rows also empties the grid.
    ''' </summary>
    Private Sub Limpiar()
        lv.Items.Clear()
        dt.Rows.Clear()
        txtTotal_neto.Text = ""
        txtTotal_ventanilla.Text = ""
        txtTotal_macro.Text = ""
        txtTotal_pagos.Text = ""
        txtTotal_pendiente.Text = ""
        txtRegistros.Text = ""
        txtTotal.Text = ""
    End Sub

    ''' <summary>
    ''' Prints advance receipts for the selected list. It uses the same connection setup and the
    ''' same company and list-key parameters as the change listing, with a different report and
    ''' window title.
    ''' </summary>
    Private Sub cmdReciboAnticipo_Click(sender As Object, e As EventArgs) Handles cmdReciboAnticipo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "PAGOS POR VENTANILLA") Then
            If lv.SelectedItems.Count = 0 Then
                MessageBox.Show("Debe seleccionar una lista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Dim RPT As New crReciboAnticipoOFICIOArial7
                RPT.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
                RPT.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
                RPT.Refresh()
                RPT.VerifyDatabase()
                RPT.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
                RPT.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
                RPT.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
                RPT.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
                RPT.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
                RPT.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                RPT.SetParameterValue("NUMERO", Integer.Parse(lv.SelectedItems(0).SubItems(1).Text))
                With frmReportesViewer
                    .WindowState = FormWindowState.Maximized
                    .crv.ReportSource = RPT
                    .Text = Me.Text & " - RECIBOS DE ANTICIPO"
                    .ShowDialog()    ' Es un formulario modal.
                End With
            End If
        End If
    End Sub
End Class
