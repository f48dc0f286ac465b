' Deletes per-employee variable concept entries from four of the form's grids (Precio, Cantidad,
' Monto, Valido), maps keys on six grids to the add and delete handlers, and keeps each DataTable,
' its tab caption and its status-bar totals in step. Each of the four delete handlers checks
' things in the same order: delete permission, then a closed-period check on the year, month and
' liquidación parsed from txtPeriodo, then ValidaDatos, a non-empty selection and a Yes/No
' confirmation. After the database delete, the matching rows leave the bound DataTable, the
' current cell is put back near where it was, the tab caption shows the new row count, and that
' grid's MuestraTotales routine refreshes the status bar. Limpiar resets all eight tables and
' their labels together, and FillGridIncluir reloads the Incluir table from SQL Server for the
' current period and concept code.
Partial Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the selected Precio rows inside one SQL transaction and removes them from dtPrecio
    ''' only after the commit succeeds. The same pattern is used by cmdBorrarMonto_Click and
    ''' cmdBorrarValido_Click.
    ''' </summary>
    Private Sub cmdBorrarPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarPrecio.Click
        ' When the user lacks delete permission for this screen, the handler does nothing and
        ' shows no message.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            ' The year, month and liquidación are parsed again from txtPeriodo each time they are
            ' needed. A closed period blocks the delete before any other check runs.
            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text),
                                             GetMesPeriodo(txtPeriodo.Text),
                                             GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.",
                                "ATENCION",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
            Else
                ' When ValidaDatos returns False, this handler stops without showing a message of
                ' its own.
                If ValidaDatos() Then
                    If dgPrecio.SelectedRows.Count = 0 Then
                        MessageBox.Show("No ha seleccionado el/los legajos.",
                                        "ATENCION",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    ' The default button is Button2 (No), so pressing Enter cancels. YesNo boxes
                    ' return only Yes or No, so any result other than No means Yes.
                    If MessageBox.Show("Está seguro que desea eliminar " & dgPrecio.SelectedRows.Count & " registros ?",
                                       "ATENCION",
                                       MessageBoxButtons.YesNo,
                                       MessageBoxIcon.Question,
                                       MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then

                        'guardo la línea donde estoy posicionado
                        Dim r As Integer = dgPrecio.CurrentRow.Index

                        'hago el delete
                        Try
                            ' If any exception happens before Commit, the Using block disposes the
                            ' connection, and closing a SqlConnection rolls back its pending
                            ' transaction. Either every selected legajo is deleted or none is.
                            Using oConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                                oConexion.Open()

                                Dim MyTransaction As SqlClient.SqlTransaction = oConexion.BeginTransaction

                                ' Legajos are collected here so that dtPrecio is changed only
                                ' after the transaction commits. A failed delete therefore leaves
                                ' the grid showing exactly what is still in the database.
                                Dim LegajosBorrados As New System.Collections.Generic.List(Of Long)

                                'grabo en la base de datos
                                For Each dgRow As DataGridViewRow In dgPrecio.SelectedRows
                                    ' Each delete is keyed by period, the row's legajo and the
                                    ' concept code. Integer.Parse throws a FormatException on
                                    ' non-numeric code text, and the Catch below shows it.
                                    oLIQUIDACIONES_LEGAJOS_CONCEPTOS.DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO(MyTransaction,
                                                                                                                   GetAnioPeriodo(txtPeriodo.Text),
                                                                                                                   GetMesPeriodo(txtPeriodo.Text),
                                                                                                                   GetLiquidacionPeriodo(txtPeriodo.Text),
                                                                                                                   dgRow.Cells("dgcPrecioLegajo").Value,
                                                                                                                   Integer.Parse(txtCodigo.Text))

                                    ' CLng gives the Long value that Rows.Find is later called
                                    ' with.
                                    LegajosBorrados.Add(CLng(dgRow.Cells("dgcPrecioLegajo").Value))
                                Next

                                'commiteo la transacción
                                MyTransaction.Commit()

                                'borro del datatable
                                For Each Legajo As Long In LegajosBorrados
                                    ' Rows.Find requires dtPrecio to have a primary key whose
                                    ' values are legajos. Removing the row from the bound table
                                    ' also removes it from dgPrecio.
                                    dtPrecio.Rows.Remove(dtPrecio.Rows.Find(Legajo))
                                Next
                            End Using

                            'me posiciono en la linea siguente donde estaba luego de eliminar
                            If (dgPrecio.Rows.Count - 1) >= r Then
                                ' Example: with the cursor at r = 4, deleting 2 of 8 rows leaves 6
                                ' rows (last index 5), so row 4 becomes current again. Deleting 5
                                ' of 8 leaves 3 rows, and because 2 < 4 the last row is chosen
                                ' below.
                                dgPrecio.CurrentCell = dgPrecio.Rows(r).Cells(0)
                            Else
                                ' An empty grid gets no current cell.
                                If dgPrecio.Rows.Count > 0 Then
                                    dgPrecio.CurrentCell = dgPrecio.Rows(dgPrecio.Rows.Count - 1).Cells(0)
                                End If
                            End If

                            If dtPrecio.Rows.Count > 0 Then
                                ' The caption shows the remaining count, e.g. "Precio (6)", and
                                ' the bare name once the table is empty.
                                TabControl1.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
                            Else
                                TabControl1.TabPages("TabPagePrecio").Text = "Precio"
                            End If

                            ' Totals are recomputed from the rows left in dtPrecio.
                            MuestraTotalesPrecio()

                            ' One success message is shown whatever the number of deleted rows.
                            MessageBox.Show("El registro ha sido eliminado.",
                                            "ATENCION",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Information)

                        Catch ex As Exception
                            ' Parse, SQL, Find or Remove failures all end up here, and the cursor,
                            ' caption and totals are not refreshed. A failure while removing table
                            ' rows after Commit leaves the database deletions in place.
                            MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message,
                                            "ATENCION",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Error)
                        End Try
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the Precio, Monto and Valido handlers, this one opens no connection or transaction.
    ''' Each delete call receives only period, legajo and code, and its table row is removed right
    ''' after that call.
    ''' </summary>
    Private Sub cmdBorrarCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarCantidad.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text),
                                             GetMesPeriodo(txtPeriodo.Text),
                                             GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.",
                                "ATENCION",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
            Else
                If ValidaDatos() Then
                    If dgCantidad.SelectedRows.Count = 0 Then
                        MessageBox.Show("No ha seleccionado el/los legajos.",
                                        "ATENCION",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    If MessageBox.Show("Está seguro que desea eliminar " & dgCantidad.SelectedRows.Count & " registros ?",
                                       "ATENCION",
                                       MessageBoxButtons.YesNo,
                                       MessageBoxIcon.Question,
                                       MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then

                        'guardo la línea donde estoy posicionado
                        Dim r As Integer = dgCantidad.CurrentRow.Index

                        'hago el delete
                        Try
                            ' Rows handled before a failing one are already gone from dtCantidad
                            ' when the Catch runs, since each removal follows its own delete call.
                            For Each dgRow As DataGridViewRow In dgCantidad.SelectedRows
                                'grabo en la base de datos
                                oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD(
                                                                            GetAnioPeriodo(txtPeriodo.Text),
                                                                            GetMesPeriodo(txtPeriodo.Text),
                                                                            GetLiquidacionPeriodo(txtPeriodo.Text),
                                                                            dgRow.Cells("dgcCantidadLegajo").Value,
                                                                            Integer.Parse(txtCodigo.Text))

                                'borro del datatable
                                dtCantidad.Rows.Remove(dtCantidad.Rows.Find(CLng(dgRow.Cells("dgcCantidadLegajo").Value)))
                            Next

                            'me posiciono en la linea siguente donde estaba luego de eliminar
                            If (dgCantidad.Rows.Count - 1) >= r Then
                                ' Same repositioning as in the Precio handler: row r if it still
                                ' exists, otherwise the last row.
                                dgCantidad.CurrentCell = dgCantidad.Rows(r).Cells(0)
                            Else
                                If dgCantidad.Rows.Count > 0 Then
                                    dgCantidad.CurrentCell = dgCantidad.Rows(dgCantidad.Rows.Count - 1).Cells(0)
                                End If
                            End If

                            If dtCantidad.Rows.Count > 0 Then
                                TabControl1.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
                            Else
                                TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
                            End If

                            ' Recomputes the Cantidad total and count from the remaining rows.
                            MuestraTotalesCantidad()

                            MessageBox.Show("El registro ha sido eliminado.",
                                            "ATENCION",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Information)

                        Catch ex As Exception
                            ' Shows the exception text. The caption and totals are left as they
                            ' were before the failing row.
                            MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message,
                                            "ATENCION",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Error)
                        End Try
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as cmdBorrarPrecio_Click, applied to dgMonto, dtMonto and the Monto delete method.
    ''' </summary>
    Private Sub cmdBorrarMonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarMonto.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text),
                                             GetMesPeriodo(txtPeriodo.Text),
                                             GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.",
                                "ATENCION",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
            Else
                If ValidaDatos() Then
                    If dgMonto.SelectedRows.Count = 0 Then
                        MessageBox.Show("No ha seleccionado el/los legajos.",
                                        "ATENCION",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    If MessageBox.Show("Está seguro que desea eliminar " & dgMonto.SelectedRows.Count & " registros ?",
                                       "ATENCION",
                                       MessageBoxButtons.YesNo,
                                       MessageBoxIcon.Question,
                                       MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then

                        'guardo la línea donde estoy posicionado
                        Dim r As Integer = dgMonto.CurrentRow.Index

                        'hago el delete
                        Try
                            ' All Monto deletes share this connection's transaction, so an
                            ' exception before Commit rolls all of them back.
                            Using oConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                                oConexion.Open()

                                Dim MyTransaction As SqlClient.SqlTransaction = oConexion.BeginTransaction

                                Dim LegajosBorrados As New System.Collections.Generic.List(Of Long)

                                'grabo en la base de datos
                                For Each dgRow As DataGridViewRow In dgMonto.SelectedRows
                                    ' Legajo comes from the dgcMontoLegajo cell, and the concept
                                    ' code comes from txtCodigo.
                                    oLIQUIDACIONES_LEGAJOS_CONCEPTOS.DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO(MyTransaction,
                                                                           GetAnioPeriodo(txtPeriodo.Text),
                                                                           GetMesPeriodo(txtPeriodo.Text),
                                                                           GetLiquidacionPeriodo(txtPeriodo.Text),
                                                                           dgRow.Cells("dgcMontoLegajo").Value,
                                                                           Integer.Parse(txtCodigo.Text))

                                    LegajosBorrados.Add(CLng(dgRow.Cells("dgcMontoLegajo").Value))
                                Next

                                'commiteo la transacción
                                MyTransaction.Commit()

                                'borro del datatable
                                For Each Legajo As Long In LegajosBorrados
                                    ' Rows.Find needs dtMonto's primary key to hold legajo values.
                                    dtMonto.Rows.Remove(dtMonto.Rows.Find(Legajo))
                                Next
                            End Using

                            'me posiciono en la linea siguente donde estaba luego de eliminar
                            If (dgMonto.Rows.Count - 1) >= r Then
                                ' Restores the cursor to row r when it still exists, as in the
                                ' Precio handler.
                                dgMonto.CurrentCell = dgMonto.Rows(r).Cells(0)
                            Else
                                If dgMonto.Rows.Count > 0 Then
                                    dgMonto.CurrentCell = dgMonto.Rows(dgMonto.Rows.Count - 1).Cells(0)
                                End If
                            End If

                            If dtMonto.Rows.Count > 0 Then
                                ' Example: 3 rows left give the caption "Monto (3)".
                                TabControl1.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
                            Else
                                TabControl1.TabPages("TabPageMonto").Text = "Monto"
                            End If

                            ' Refreshes the Monto total and count from the rows that remain.
                            MuestraTotalesMonto()

                            MessageBox.Show("El registro ha sido eliminado.",
                                            "ATENCION",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Information)

                        Catch ex As Exception
                            ' No table row has been removed if the failure came before Commit.
                            MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message,
                                            "ATENCION",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Error)
                        End Try
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same transactional flow as cmdBorrarPrecio_Click, applied to dgValido, dtValido and the
    ''' Valido delete method.
    ''' </summary>
    Private Sub cmdBorrarValido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarValido.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text),
                                             GetMesPeriodo(txtPeriodo.Text),
                                             GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.",
                                "ATENCION",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
            Else
                If ValidaDatos() Then
                    If dgValido.SelectedRows.Count = 0 Then
                        MessageBox.Show("No ha seleccionado el/los legajos.",
                                        "ATENCION",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    If MessageBox.Show("Está seguro que desea eliminar " & dgValido.SelectedRows.Count & " registros ?",
                                       "ATENCION",
                                       MessageBoxButtons.YesNo,
                                       MessageBoxIcon.Question,
                                       MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then

                        'guardo la línea donde estoy posicionado
                        Dim r As Integer = dgValido.CurrentRow.Index

                        'hago el delete
                        Try
                            ' One connection and transaction cover every selected Valido row.
                            Using oConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                                oConexion.Open()

                                Dim MyTransaction As SqlClient.SqlTransaction = oConexion.BeginTransaction

                                Dim LegajosBorrados As New System.Collections.Generic.List(Of Long)

                                'grabo en la base de datos
                                For Each dgRow As DataGridViewRow In dgValido.SelectedRows
                                    ' Legajo comes from the dgcValidoLegajo cell, and the concept
                                    ' code is parsed from txtCodigo.
                                    oLIQUIDACIONES_LEGAJOS_CONCEPTOS.DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO(MyTransaction,
                                                                            GetAnioPeriodo(txtPeriodo.Text),
                                                                            GetMesPeriodo(txtPeriodo.Text),
                                                                            GetLiquidacionPeriodo(txtPeriodo.Text),
                                                                            dgRow.Cells("dgcValidoLegajo").Value,
                                                                            Integer.Parse(txtCodigo.Text))

                                    LegajosBorrados.Add(CLng(dgRow.Cells("dgcValidoLegajo").Value))
                                Next

                                'commiteo la transacción
                                MyTransaction.Commit()

                                'borro del datatable
                                For Each Legajo As Long In LegajosBorrados
                                    ' Removes each committed legajo from dtValido by primary key,
                                    ' which also drops it from the bound grid.
                                    dtValido.Rows.Remove(dtValido.Rows.Find(Legajo))
                                Next
                            End Using

                            'me posiciono en la linea siguente donde estaba luego de eliminar
                            If (dgValido.Rows.Count - 1) >= r Then
                                ' Keeps the cursor at the same index when enough rows remain.
                                dgValido.CurrentCell = dgValido.Rows(r).Cells(0)
                            Else
                                If dgValido.Rows.Count > 0 Then
                                    dgValido.CurrentCell = dgValido.Rows(dgValido.Rows.Count - 1).Cells(0)
                                End If
                            End If

                            If dtValido.Rows.Count > 0 Then
                                ' Caption shows the remaining count, or the bare name when the
                                ' table is empty.
                                TabControl1.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
                            Else
                                TabControl1.TabPages("TabPageValido").Text = "Valido"
                            End If

                            ' The Valido status bar shows only a count, with no total.
                            MuestraTotalesValido()

                            MessageBox.Show("El registro ha sido eliminado.",
                                            "ATENCION",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Information)

                        Catch ex As Exception
                            ' Reports the failure without touching caption or totals.
                            MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message,
                                            "ATENCION",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Error)
                        End Try
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Close raises FormClosing, so any handler for that event can still cancel it.
    ''' </summary>
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Insert runs the grid's add handler and Delete runs its delete handler. KeyEventArgs is
    ''' passed where EventArgs is expected because it derives from it.
    ''' </summary>
    Private Sub dgIncluir_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgIncluir.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoIncluir_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            ' The key goes through the same permission, period and confirmation checks as the
            ' delete button.
            cmdBorrarIncluir_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Keyboard mapping for dgImporte, same as dgIncluir.
    ''' </summary>
    Private Sub dgImporte_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgImporte.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoImporte_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarImporte_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Delete on dgMonto runs the transactional Monto delete above.
    ''' </summary>
    Private Sub dgMonto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgMonto.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoMonto_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarMonto_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Keyboard mapping for dgPorcentaje.
    ''' </summary>
    Private Sub dgPorcentaje_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgPorcentaje.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoPorcentaje_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarPorcentaje_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Delete on dgPrecio runs the transactional Precio delete above.
    ''' </summary>
    Private Sub dgPrecio_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgPrecio.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoPrecio_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarPrecio_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Delete on dgValido runs the transactional Valido delete above.
    ''' </summary>
    Private Sub dgValido_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgValido.KeyDown
        If e.KeyCode = Keys.Insert Then
            cmdNuevoValido_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdBorrarValido_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Clears the rows of all eight tables but keeps their columns and primary keys, so later Fill
    ''' and Find calls still work.
    ''' </summary>
    Private Sub Limpiar()
        'grilla legajos
        dtActivo.Rows.Clear()

        'grilla importe
        dtImporte.Rows.Clear()

        'grilla porcentaje
        dtPorcentaje.Rows.Clear()

        'grilla precio
        dtPrecio.Rows.Clear()

        'grilla cantidad
        dtCantidad.Rows.Clear()

        'grilla monto
        dtMonto.Rows.Clear()

        'grilla incluir
        dtIncluir.Rows.Clear()

        'grilla valido
        dtValido.Rows.Clear()

        ' Captions go back to bare names, matching the empty-table branch used after deletes and
        ' loads.
        TabControl1.TabPages("TabPageActivo").Text = "Activo"
        TabControl1.TabPages("TabPageImporte").Text = "Importe"
        TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        TabControl1.TabPages("TabPagePrecio").Text = "Precio"
        TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
        TabControl1.TabPages("TabPageMonto").Text = "Monto"
        TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
        TabControl1.TabPages("TabPageValido").Text = "Valido"

        ' With the tables empty, every label reads "CANTIDAD: 0", and those with totals also read
        ' "TOTAL: 0.00".
        MuestraTotalesActivo()
        MuestraTotalesCantidad()
        MuestraTotalesImporte()
        MuestraTotalesIncluir()
        MuestraTotalesMonto()
        MuestraTotalesPorcentaje()
        MuestraTotalesPrecio()
        MuestraTotalesValido()
    End Sub

    ''' <summary>
    ''' Activo shows only a row count.
    ''' </summary>
    Private Sub MuestraTotalesActivo()
        CantidadActivoToolStripStatusLabel.Text = "CANTIDAD: " & dtActivo.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Adds up the importe column over every row. CDec throws InvalidCastException on a DBNull
    ''' value, so this column must be non-null.
    ''' </summary>
    Private Sub MuestraTotalesImporte()
        Dim ImporteTotal As Decimal = 0

        For Each r As DataRow In dtImporte.Rows
            ImporteTotal += CDec(r("importe"))
        Next

        ' Example: 1234567.5 formats as "1,234,567.50" in a culture that uses comma grouping, and
        ' zero shows as "0.00".
        TotalImporteToolStripStatusLabel.Text = "TOTAL: " & Format(ImporteTotal, "#,###,##0.00")
        CantidadImporteToolStripStatusLabel.Text = "CANTIDAD: " & dtImporte.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Sums the porcentaje column the same way. The total is a plain sum of the row values.
    ''' </summary>
    Private Sub MuestraTotalesPorcentaje()
        Dim PorcentajeTotal As Decimal = 0

        For Each r As DataRow In dtPorcentaje.Rows
            PorcentajeTotal += CDec(r("porcentaje"))
        Next

        TotalPorcentajeToolStripStatusLabel.Text = "TOTAL: " & Format(PorcentajeTotal, "#,###,##0.00")
        CantidadPorcentajeToolStripStatusLabel.Text = "CANTIDAD: " & dtPorcentaje.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Sums the cantidad column. The total uses the status label named with the trailing 3.
    ''' </summary>
    Private Sub MuestraTotalesCantidad()
        Dim CantidadTotal As Decimal = 0

        For Each r As DataRow In dtCantidad.Rows
            CantidadTotal += CDec(r("cantidad"))
        Next

        TotalCantidadToolStripStatusLabel3.Text = "TOTAL: " & Format(CantidadTotal, "#,###,##0.00")
        CantidadCantidadToolStripStatusLabel.Text = "CANTIDAD: " & dtCantidad.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Sums the precio column. It is called after Precio deletes and from Limpiar.
    ''' </summary>
    Private Sub MuestraTotalesPrecio()
        Dim PrecioTotal As Decimal = 0

        For Each r As DataRow In dtPrecio.Rows
            PrecioTotal += CDec(r("precio"))
        Next

        TotalPrecioToolStripStatusLabel.Text = "TOTAL: " & Format(PrecioTotal, "#,###,##0.00")
        CantidadPrecioToolStripStatusLabel.Text = "CANTIDAD: " & dtPrecio.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Sums the monto column. It is called after Monto deletes and from Limpiar.
    ''' </summary>
    Private Sub MuestraTotalesMonto()
        Dim MontoTotal As Decimal = 0

        For Each r As DataRow In dtMonto.Rows
            MontoTotal += CDec(r("monto"))
        Next

        TotalMontoToolStripStatusLabel.Text = "TOTAL: " & Format(MontoTotal, "#,###,##0.00")
        CantidadMontoToolStripStatusLabel.Text = "CANTIDAD: " & dtMonto.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Incluir shows only a row count. It is called from FillGridIncluir and Limpiar.
    ''' </summary>
    Private Sub MuestraTotalesIncluir()
        CantidadIncluirToolStripStatusLabel.Text = "CANTIDAD: " & dtIncluir.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Valido shows only a row count.
    ''' </summary>
    Private Sub MuestraTotalesValido()
        CantidadValidoToolStripStatusLabel.Text = "CANTIDAD: " & dtValido.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Reloads dtIncluir for the current period and concept code, then updates its caption and
    ''' count.
    ''' </summary>
    Private Sub FillGridIncluir()
        dtIncluir.Rows.Clear()
        ' With a blank code, no query runs, and the table stays empty after the Clear above.
        If txtCodigo.Text <> "" Then
            Using oConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                oConnection.Open()
                ' Joins LEGAJOS to bring in each legajo's name. The period parts are built into
                ' the SQL text, while the code is bound as @CODIGO.
                Using oAdapter = New SqlClient.SqlDataAdapter("SELECT *, " &
                                                                "LEGAJOS.NOMBRE " &
                                                              "FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR " &
                                                              "INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.LEGAJO " &
                                                              "WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " " &
                                                              "AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " " &
                                                              "AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " " &
                                                              "AND LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.CODIGO = @CODIGO", oConnection)

                    ' AddWithValue passes the code text as a string parameter.
                    oAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)

                    ' Fill adds rows to dtIncluir. Because the table was cleared first, the result
                    ' replaces the previous contents.
                    oAdapter.Fill(dtIncluir)

                End Using
            End Using
        End If

        ' Example: 3 rows loaded give the caption "Incluir (3)".
        If dtIncluir.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
        End If

        MuestraTotalesIncluir()
    End Sub

End Class
