Imports System.Data.SqlClient
Imports BrimeLin
Imports BrimeLin.Module1
Imports QuaneVan

Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits the include flag and comments of the row selected in dgIncluir. The selected row
    ''' prefills the modal dialog, and the user's answer is written in a transaction of its own. On
    ''' success the matching dtIncluir row is changed in memory instead of reloading the grid, and
    ''' then the include totals are redrawn.
    ''' </summary>
    Private Sub cmdModificarIncluir_Click(sender As System.Object, e As System.EventArgs) Handles cmdModificarIncluir.Click
        ' Holds the dtIncluir row matched after the save, and is assigned only inside the Try.
        Dim r As DataRow
        Dim Fecha As Date

        ' Permission, closed period and ValidaDatos are all checked before the dialog opens, so a
        ' refused edit never shows it.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(BrimeLin.Module1.USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            Exit Sub
        End If

        ' GetAnioPeriodo, GetMesPeriodo and GetLiquidacionPeriodo split the period text into year,
        ' month and liquidación. The update below gets the same three values, so the closed check
        ' and the write refer to the same period.
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        If Not ValidaDatos() Then
            Exit Sub
        End If

        ' Using the form's type name here uses the Visual Basic default instance. It is disposed
        ' at the end of the handler, so each click works with a new instance and no field values
        ' carry over from an earlier edit.
        With frmMovimientosPeriodosLiquidacionLegajosConceptosIncluir
            ' periodo and codigo are handed to the dialog as plain values, and codigo is parsed
            ' from this form's own text box, not from the grid.
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            ' Every dialog field is copied from dgIncluir.CurrentRow, so the edit applies to
            ' whichever row is selected when the button is pressed.
            .txtLegajo.Text = dgIncluir.CurrentRow.Cells("dgcIncluirLegajo").Value.ToString
            .txtNombre.Text = dgIncluir.CurrentRow.Cells("dgcIncluirNombre").Value.ToString
            ' Index 1 stands for true and 2 for false. On save only index 1 counts as true, so any
            ' other selection is stored as false.
            .txtIncluir.SelectedIndex = IIf(CBool(dgIncluir.CurrentRow.Cells("dgcIncluirIncluir").Value), 1, 2)
            .txtComentarios.Text = dgIncluir.CurrentRow.Cells("dgcIncluirComentarios").Value.ToString

            ' The legajo is locked so that the row saved is the same row found afterwards by the
            ' grid's current legajo.
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            ' ShowDialog blocks until the dialog is hidden or closed, so the cancelado flag read
            ' next holds the user's final choice.
            .ShowDialog()

            ' A database write happens only when the dialog reports cancelado as False. A
            ' cancelled dialog goes straight to Close and Dispose.
            If Not .cancelado Then
                ' Fecha is taken once and used for both the database update and the grid row, so
                ' both carry the same modification time.
                Fecha = Date.Now

                Try
                    ' Each save opens its own connection, and End Using closes it whether or not
                    ' Commit was reached.
                    Using cn As New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()
                        ' The transaction is passed to the update, so the update runs on this
                        ' connection and becomes permanent only at Commit.
                        Dim Tx As SqlTransaction = cn.BeginTransaction
                        ' The arguments are year, month, liquidación, legajo, concept code, flag,
                        ' comments and date. The legajo comes from the dialog's locked box, which
                        ' still holds the grid's value, so it matches the Find below.
                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS.UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR(Tx, BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text), BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text), BrimeLin.Module1.GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), IIf(.txtIncluir.SelectedIndex = 1, True, False), .txtComentarios.Text, Fecha)
                        ' The grid row changes only after Commit. If the update throws, the Using
                        ' block disposes the uncommitted transaction, which rolls it back, and the
                        ' grid keeps its old values.
                        Tx.Commit()
                    End Using

                    ' Rows.Find searches by primary key, so dtIncluir must be keyed on the legajo
                    ' value.
                    r = dtIncluir.Rows.Find(dgIncluir.CurrentRow.Cells("dgcIncluirLegajo").Value)
                    ' The nombre is copied back even though the legajo is fixed, so the grid shows
                    ' the text the dialog returned.
                    r.Item("nombre") = .txtNombre.Text
                    ' This repeats the test used for the database argument, so the grid and the
                    ' stored flag agree. For example, index 2 gives False in both.
                    r.Item("incluir") = IIf(.txtIncluir.SelectedIndex = 1, True, False)
                    r.Item("comentarios") = .txtComentarios.Text
                    r.Item("f_modi") = Fecha

                    ' Totals are recomputed after the row is updated, so they include the saved
                    ' value.
                    MuestraTotalesIncluir()

                    ' The success message appears only after the commit, the in-memory row change
                    ' and the totals have all run without an exception.
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Stores the combo index (1 or 2), not the Boolean, and only after a
                    ' successful save.
                    _ultimo_incluir = .txtIncluir.SelectedIndex
                Catch ex As Exception
                    ' Any exception from parsing, opening the connection, the update, Commit, the
                    ' row lookup or the totals ends up here. Its message is shown and nothing is
                    ' rethrown, so execution goes on to Close.
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try
            End If

            ' Reached whether the dialog was cancelled, saved or failed, because the Try covers
            ' only the save.
            .Close()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Follows the same flow as the include edit, but for dgValido, dtValido and the valid flag. It
    ''' runs the checks, prefills from the current row, opens the modal dialog, saves through
    ''' UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO, changes the matching row and calls
    ''' MuestraTotalesValido.
    ''' </summary>
    Private Sub cmdModificarValido_Click(sender As System.Object, e As System.EventArgs) Handles cmdModificarValido.Click
        Dim r As DataRow
        Dim Fecha As Date

        ' Uses the same MODIFICAR permission entry as the other four edit handlers here, so one
        ' right covers all five edit buttons.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(BrimeLin.Module1.USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        If Not ValidaDatos() Then
            Exit Sub
        End If

        With frmMovimientosPeriodosLiquidacionLegajosConceptosValido
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgValido.CurrentRow.Cells("dgcValidoLegajo").Value.ToString
            .txtNombre.Text = dgValido.CurrentRow.Cells("dgcValidoNombre").Value.ToString
            ' Uses the same True-to-1, False-to-2 mapping as the include dialog, here for the
            ' valid flag read with CBool from the grid cell.
            .txtValido.SelectedIndex = IIf(CBool(dgValido.CurrentRow.Cells("dgcValidoValido").Value), 1, 2)
            .txtComentarios.Text = dgValido.CurrentRow.Cells("dgcValidoComentarios").Value.ToString

            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            .ShowDialog()

            If Not .cancelado Then
                Fecha = Date.Now

                Try
                    Using cn As New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()
                        Dim Tx As SqlTransaction = cn.BeginTransaction
                        ' The flag argument is computed from txtValido in the same way as the
                        ' value written to the "valido" column below, so both get the same
                        ' Boolean.
                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS.UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO(Tx, BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text), BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text), BrimeLin.Module1.GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), IIf(.txtValido.SelectedIndex = 1, True, False), .txtComentarios.Text, Fecha)
                        Tx.Commit()
                    End Using

                    ' The key is read again from dgValido.CurrentRow. The modal dialog kept the
                    ' user from changing the selection between the prefill and this lookup.
                    r = dtValido.Rows.Find(dgValido.CurrentRow.Cells("dgcValidoLegajo").Value)
                    r.Item("nombre") = .txtNombre.Text
                    r.Item("valido") = IIf(.txtValido.SelectedIndex = 1, True, False)
                    r.Item("comentarios") = .txtComentarios.Text
                    r.Item("f_modi") = Fecha

                    ' Runs after the row change, so whatever it derives from dtValido sees the new
                    ' flag.
                    MuestraTotalesValido()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    _ultimo_valido = .txtValido.SelectedIndex
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try
            End If

            .Close()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Edits the amount of the selected dgMonto row. Unlike the flag edits, the value travels as
    ''' text: the grid's decimal is formatted into txtMonto, and the dialog text is parsed back with
    ''' Decimal.Parse for both the update and the dtMonto row.
    ''' </summary>
    Private Sub cmdModificarMonto_Click(sender As System.Object, e As System.EventArgs) Handles cmdModificarMonto.Click
        Dim r As DataRow
        Dim Fecha As Date

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(BrimeLin.Module1.USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        If Not ValidaDatos() Then
            Exit Sub
        End If

        With frmMovimientosPeriodosLiquidacionLegajosConceptosMonto
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgMonto.CurrentRow.Cells("dgcMontoLegajo").Value.ToString
            .txtNombre.Text = dgMonto.CurrentRow.Cells("dgcMontoNombre").Value.ToString
            ' Shows group separators and two to ten decimals. With a period as decimal separator,
            ' 1234.5 becomes "1,234.50" and 0.123456 stays "0.123456". Decimal.Parse reads the
            ' separators back under the current culture.
            .txtMonto.Text = Format(dgMonto.CurrentRow.Cells("dgcMontoMonto").Value, "#,##0.00########")
            ' Comments are copied with ToString, so a DBNull cell becomes an empty string in the
            ' dialog.
            .txtComentarios.Text = dgMonto.CurrentRow.Cells("dgcMontoComentarios").Value.ToString

            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            .ShowDialog()

            If Not .cancelado Then
                ' Fecha is taken after the dialog closes, so the stored time is when the user
                ' confirmed, not when the button was pressed.
                Fecha = Date.Now

                Try
                    ' End Using closes the connection even when the parse inside the update call
                    ' throws.
                    Using cn As New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()
                        Dim Tx As SqlTransaction = cn.BeginTransaction
                        ' A monto that doesn't parse throws here, before anything is written, and
                        ' the Catch reports it.
                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS.UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO(Tx, BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text), BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text), BrimeLin.Module1.GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text, Fecha)
                        Tx.Commit()
                    End Using

                    r = dtMonto.Rows.Find(dgMonto.CurrentRow.Cells("dgcMontoLegajo").Value)
                    r.Item("nombre") = .txtNombre.Text
                    ' Parses the same text a second time. Under the same culture it gives the same
                    ' Decimal that was sent to the database; for example, "1,234.50" gives 1234.5
                    ' in both places.
                    r.Item("monto") = Decimal.Parse(.txtMonto.Text)
                    r.Item("comentarios") = .txtComentarios.Text
                    r.Item("f_modi") = Fecha

                    ' Runs after the amount is replaced, so it reads the new value.
                    MuestraTotalesMonto()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Set after the grid and totals are updated, so a failure there leaves the
                    ' previous value in place.
                    _ultimo_monto = Decimal.Parse(.txtMonto.Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try
            End If

            .Close()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Edits the percentage of the selected dgPorcentaje row with the same format-then-parse round
    ''' trip as the amount edit. It saves through UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE
    ''' and changes the "porcentaje" column of dtPorcentaje.
    ''' </summary>
    Private Sub cmdModificarPorcentaje_Click(sender As System.Object, e As System.EventArgs) Handles cmdModificarPorcentaje.Click
        Dim r As DataRow
        Dim Fecha As Date

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(BrimeLin.Module1.USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        If Not ValidaDatos() Then
            Exit Sub
        End If

        With frmMovimientosPeriodosLiquidacionLegajosConceptosPorcentaje
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeLegajo").Value.ToString
            .txtNombre.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeNombre").Value.ToString
            ' A stored 12.5 appears as "12.50", and 0.3333333 keeps all seven decimals because up
            ' to ten are shown.
            .txtPorcentaje.Text = Format(dgPorcentaje.CurrentRow.Cells("dgcPorcentajePorcentaje").Value, "#,##0.00########")
            .txtComentarios.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeComentarios").Value.ToString

            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            .ShowDialog()

            If Not .cancelado Then
                Fecha = Date.Now

                Try
                    Using cn As New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()
                        Dim Tx As SqlTransaction = cn.BeginTransaction
                        ' This handler checks no range on the percentage, so any value that
                        ' Decimal.Parse accepts, such as 150, is passed to the update as it is.
                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS.UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE(Tx, BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text), BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text), BrimeLin.Module1.GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtPorcentaje.Text), .txtComentarios.Text, Fecha)
                        Tx.Commit()
                    End Using

                    r = dtPorcentaje.Rows.Find(dgPorcentaje.CurrentRow.Cells("dgcPorcentajeLegajo").Value)
                    r.Item("nombre") = .txtNombre.Text
                    r.Item("porcentaje") = Decimal.Parse(.txtPorcentaje.Text)
                    r.Item("comentarios") = .txtComentarios.Text
                    r.Item("f_modi") = Fecha

                    MuestraTotalesPorcentaje()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Remembered after the message box is dismissed, and only on a successful
                    ' save.
                    _ultimo_porcentaje = Decimal.Parse(.txtPorcentaje.Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try
            End If

            .Close()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Edits the precio value of the selected dgPrecio row with the same round trip as the amount
    ''' edit. It saves through UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO, changes the "precio"
    ''' column of dtPrecio and calls MuestraTotalesPrecio.
    ''' </summary>
    Private Sub cmdModificarPrecio_Click(sender As System.Object, e As System.EventArgs) Handles cmdModificarPrecio.Click
        Dim r As DataRow
        Dim Fecha As Date

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(BrimeLin.Module1.USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        If Not ValidaDatos() Then
            Exit Sub
        End If

        With frmMovimientosPeriodosLiquidacionLegajosConceptosPrecio
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgPrecio.CurrentRow.Cells("dgcPrecioLegajo").Value.ToString
            .txtNombre.Text = dgPrecio.CurrentRow.Cells("dgcPrecioNombre").Value.ToString
            .txtPrecio.Text = Format(dgPrecio.CurrentRow.Cells("dgcPrecioPrecio").Value, "#,##0.00########")
            .txtComentarios.Text = dgPrecio.CurrentRow.Cells("dgcPrecioComentarios").Value.ToString

            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            .ShowDialog()

            If Not .cancelado Then
                Fecha = Date.Now

                Try
                    Using cn As New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()
                        Dim Tx As SqlTransaction = cn.BeginTransaction
                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS.UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO(Tx, BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text), BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text), BrimeLin.Module1.GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text, Fecha)
                        Tx.Commit()
                    End Using

                    ' Both the row lookup and the values written come after the commit, so the
                    ' grid shows only what the database accepted.
                    r = dtPrecio.Rows.Find(dgPrecio.CurrentRow.Cells("dgcPrecioLegajo").Value)
                    r.Item("nombre") = .txtNombre.Text
                    r.Item("precio") = Decimal.Parse(.txtPrecio.Text)
                    r.Item("comentarios") = .txtComentarios.Text
                    r.Item("f_modi") = Fecha

                    MuestraTotalesPrecio()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    _ultimo_precio = Decimal.Parse(.txtPrecio.Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try
            End If

            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Adds a new quantity entry instead of editing one. It checks the AGREGAR right, opens the
    ''' quantity dialog with only the last saved quantity prefilled and inserts through
    ''' oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD. It then appends a row to dtCantidad, moves
    ''' bsCantidad to it, and updates the tab caption and the totals.
    ''' </summary>
    Private Sub cmdNuevoCantidad_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuevoCantidad.Click
        Dim r As DataRow
        Dim Fecha As Date

        ' Adding needs the AGREGAR permission, not the MODIFICAR one that the edit buttons check.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(BrimeLin.Module1.USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        If Not ValidaDatos() Then
            Exit Sub
        End If

        ' Unlike the edit handlers, this one leaves the legajo box and lookup button enabled, so
        ' the user picks the legajo in the dialog.
        With frmMovimientosPeriodosLiquidacionLegajosConceptosCantidad
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)

            ' Prefill is skipped only when _ultimo_cantidad is Decimal.MinValue. Otherwise the
            ' last saved quantity is shown with up to six decimals, e.g. 2.5 as "2.50".
            If _ultimo_cantidad <> Decimal.MinValue Then
                ' With a period as decimal separator, 1234567.125 becomes "1,234,567.125" and 3
                ' becomes "3.00".
                .txtCantidad.Text = Format(_ultimo_cantidad, "#,###,##0.00####")
            End If

            .ShowDialog()

            If Not .cancelado Then
                Try
                    ' Parsed first, so a non-numeric legajo fails before a connection is opened.
                    Dim l_Legajo As Long = Long.Parse(.txtLegajo.Text)
                    ' The same Fecha goes into the insert and into F_ALTA of the new grid row.
                    Fecha = Date.Now
                    Using cn As New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()
                        Dim Tx As SqlTransaction = cn.BeginTransaction
                        ' A new quantity row is inserted rather than an existing one edited, so
                        ' the legajo comes from the dialog, not from the grid.
                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.INSERT(Tx, BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text), BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text), BrimeLin.Module1.GetLiquidacionPeriodo(txtPeriodo.Text), l_Legajo, Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text, Fecha)
                        Tx.Commit()
                    End Using

                    ' NewRow gives a row with dtCantidad's columns that is not yet in the table.
                    ' It appears in the grid only at Rows.Add.
                    r = dtCantidad.NewRow
                    ' Parses the legajo text again, which gives the same value as l_Legajo because
                    ' the text has not changed since.
                    r.Item("LEGAJO") = Long.Parse(.txtLegajo.Text)
                    r.Item("NOMBRE") = .txtNombre.Text
                    r.Item("CANTIDAD") = Decimal.Parse(.txtCantidad.Text)
                    r.Item("COMENTARIOS") = .txtComentarios.Text
                    r.Item("F_ALTA") = Fecha
                    ' A new entry has no modification date yet.
                    r.Item("F_MODI") = DBNull.Value
                    ' Adding the row to dtCantidad makes it visible through bsCantidad without
                    ' reloading from the database.
                    dtCantidad.Rows.Add(r)

                    ' Moves the grid to the new row. If the legajo already appears, Find returns
                    ' the first match.
                    bsCantidad.Position = bsCantidad.Find("LEGAJO", Long.Parse(.txtLegajo.Text))

                    ' The tab caption shows the row count, e.g. "Cantidad (12)" after the twelfth
                    ' row.
                    TabControl1.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"

                    ' Runs after Rows.Add, so the totals include the new quantity.
                    MuestraTotalesCantidad()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Remembered only after a successful insert, to prefill the next entry.
                    _ultimo_cantidad = Decimal.Parse(.txtCantidad.Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try
            End If

            ' Close and Dispose end this instance. The next add starts from a new default
            ' instance, whose only prefilled value is the quantity remembered above.
            .Close()
            .Dispose()

            ' Runs on every path once the dialog is disposed, bringing the window of the process
            ' with this id to the front.
            AppActivate(Module1.GLOBAL_CURRENT_PROCESS_ID)
        End With
    End Sub
End Class
