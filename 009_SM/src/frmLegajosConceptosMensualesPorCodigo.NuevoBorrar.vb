' Add and delete handlers for the per-concept monthly tabs of the form, plus the concept lookup.
' Every handler that changes data first checks the user's add or delete permission and then
' ValidaDatos, and takes year and month from txtPeriodo and the concept from txtCodigo. Adds open
' a modal entry dialog and write the record through the matching data object. They then append the
' same values to the tab's DataTable, move its BindingSource to the new legajo, and refresh the
' tab caption and totals. Deletes walk the grid's selected rows and remove each by legajo from the
' database and the DataTable, then restore the grid cursor, caption and totals.
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmLegajosConceptosMensualesPorCodigo
    Inherits System.Windows.Forms.Form

#Region " PRECIO "

    ''' <summary>
    ''' Adds one legajo's price for the current period and concept. The dialog is the form's default
    ''' instance and is given anio, mes and codigo before it is shown. Once it returns without
    ''' cancelling, its fields feed both the database insert and a new row in dtPrecio, so the grid
    ''' shows the record without a reload.
    ''' </summary>
    Private Sub cmdNuevoPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoPrecio.Click

        ' Nothing runs, not even validation, unless the user holds the add permission for this
        ' module path; without it the handler returns with no message.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        ' Must come before the dialog setup below, which parses txtPeriodo and txtCodigo.
        If ValidaDatos() = False Then
            Exit Sub
        End If

        With frmLegajosConceptosMensualesPorCodigoPrecio
            .anio = GetAnioPeriodo(txtPeriodo.Text)
            .mes = GetMesPeriodo(txtPeriodo.Text)
            .codigo = Integer.Parse(txtCodigo.Text)

            ' Modal, so execution waits here until the dialog closes; cancelado then tells whether
            ' its fields hold data to save.
            .ShowDialog()
            If .cancelado = False Then
                Try

                    ' Read once so the database record and the grid row carry the same f_alta
                    ' timestamp.
                    Dim p_f_alta As Date = Date.Now
                    ' The database write comes first, so if a parse or the insert throws, the
                    ' catch shows the message and dtPrecio is left as it was.
                    oLEGAJOS_CONCEPTOS_MENSUALES_PRECIO.INSERT_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO(Long.Parse(.txtLegajo.Text), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text, p_f_alta)

                    Dim dataNuevoRegistro As DataRow
                    dataNuevoRegistro = dtPrecio.NewRow
                    dataNuevoRegistro("legajo") = Long.Parse(.txtLegajo.Text)
                    dataNuevoRegistro("nombre") = .txtNombre.Text
                    dataNuevoRegistro("precio") = Decimal.Parse(.txtPrecio.Text)
                    dataNuevoRegistro("comentarios") = .txtComentarios.Text
                    dataNuevoRegistro("f_alta") = p_f_alta
                    ' A new record has no modification date yet.
                    dataNuevoRegistro("f_modi") = DBNull.Value
                    dtPrecio.Rows.Add(dataNuevoRegistro)
                    ' Moves the grid cursor to the added legajo; Find searches the bound list by
                    ' the LEGAJO property and returns its index.
                    bsPrecio.Position = bsPrecio.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    ' The caption shows the current row count; with three rows it reads "Precio
                    ' (3)".
                    TabControl1.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
                    MuestraTotalesPrecio()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            ' Runs after save, cancel and failure alike. Because the default instance is disposed,
            ' the next reference to it makes VB create a new form, so the dialog opens fresh each
            ' time.
            .Close()
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Deletes the price of every selected legajo for the current period and concept, from the
    ''' database and from dtPrecio, after the user confirms.
    ''' </summary>
    Private Sub cmdBorrarPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarPrecio.Click

        ' Uses the delete permission, while the add handlers check the add permission.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        ' An empty selection stops here with a message, before the confirmation prompt.
        If dgPrecio.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Button2 makes No the default, so pressing Enter cancels. The prompt shows how many rows
        ' will be removed, for example "eliminar 2 registros".
        If MessageBox.Show("Está seguro que desea eliminar " & dgPrecio.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Read before any removal, because removing rows shifts the grid indices and may drop the
        ' current row.
        Dim posAnterior As Integer = dgPrecio.CurrentRow.Index
        Try
            For Each row As DataGridViewRow In dgPrecio.SelectedRows
                ' The record key is legajo plus the year, month and concept shown on screen; each
                ' selected row costs one delete call.
                oLEGAJOS_CONCEPTOS_MENSUALES_PRECIO.DELETE_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO(Long.Parse(row.Cells("dgcPrecioLegajo").Value.ToString), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Integer.Parse(txtCodigo.Text))
                'eliminar datatable:
                dtPrecio.Rows.Remove(dtPrecio.Rows.Find(Long.Parse(row.Cells("dgcPrecioLegajo").Value.ToString)))
            Next

            ' Keeps the cursor at its old index if that row still exists, else moves it to the
            ' last row. Example: five rows with the cursor on index 4, two deleted, leaves three
            ' rows; 2 >= 4 fails, so index 2 is selected. An empty grid gets no current cell.
            If (dgPrecio.Rows.Count - 1) >= posAnterior Then
                dgPrecio.CurrentCell = dgPrecio.Rows(posAnterior).Cells(0)
            ElseIf (dgPrecio.Rows.Count > 0) Then
                dgPrecio.CurrentCell = dgPrecio.Rows(dgPrecio.Rows.Count - 1).Cells(0)
            End If
            ' With no rows left the caption drops the count instead of showing "(0)".
            If dtPrecio.Rows.Count > 0 Then
                TabControl1.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPagePrecio").Text = "Precio"
            End If

            ' Totals are recomputed from the rows that remain.
            MuestraTotalesPrecio()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' An exception part way through leaves earlier legajos already deleted in both places,
            ' and skips the cursor, caption and totals refresh.
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#Region " IMPORTE "

    ''' <summary>
    ''' Same flow as the price delete, on the Importe grid, dtImporte and the IMPORTE data object.
    ''' </summary>
    Private Sub cmdBorrarImporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarImporte.Click

        ' The delete permission is checked against the same module path as the other tabs.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        ' Stops with a message when no grid row is selected.
        If dgImporte.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' No is the default answer, so Enter cancels.
        If MessageBox.Show("Está seguro que desea eliminar " & dgImporte.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Read before deletion, since removals shift the grid indices.
        Dim posAnterior As Integer = dgImporte.CurrentRow.Index
        Try
            For Each row As DataGridViewRow In dgImporte.SelectedRows
                ' Deletes by legajo, period and concept; the row is then found in dtImporte by its
                ' legajo key.
                oLEGAJOS_CONCEPTOS_MENSUALES_IMPORTE.DELETE_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE(Long.Parse(row.Cells("dgcImporteLegajo").Value.ToString), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Integer.Parse(txtCodigo.Text))
                'eliminar datatable:
                dtImporte.Rows.Remove(dtImporte.Rows.Find(Long.Parse(row.Cells("dgcImporteLegajo").Value.ToString)))
            Next

            ' Same cursor rule: the old index if it still exists, else the last row, else none.
            If (dgImporte.Rows.Count - 1) >= posAnterior Then
                dgImporte.CurrentCell = dgImporte.Rows(posAnterior).Cells(0)
            ElseIf (dgImporte.Rows.Count > 0) Then
                dgImporte.CurrentCell = dgImporte.Rows(dgImporte.Rows.Count - 1).Cells(0)
            End If
            ' The caption shows the count only while rows remain.
            If dtImporte.Rows.Count > 0 Then
                TabControl1.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPageImporte").Text = "Importe"
            End If

            ' Importe totals are refreshed after the removals.
            MuestraTotalesImporte()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' A failure after some deletions leaves those already removed.
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#Region " PORCENTAJE "

    ''' <summary>
    ''' Same flow as the price delete, on the Porcentaje grid, dtPorcentaje and the PORCENTAJE data
    ''' object.
    ''' </summary>
    Private Sub cmdBorrarPorcentaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarPorcentaje.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        ' The selection check comes before the confirmation, so an empty grid never prompts.
        If dgPorcentaje.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgPorcentaje.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Read before rows are removed, because later indices shift.
        Dim posAnterior As Integer = dgPorcentaje.CurrentRow.Index
        Try
            For Each row As DataGridViewRow In dgPorcentaje.SelectedRows
                ' One delete call per selected legajo, keyed with the on-screen period and
                ' concept.
                oLEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE.DELETE_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE(Long.Parse(row.Cells("dgcPorcentajeLegajo").Value.ToString), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Integer.Parse(txtCodigo.Text))
                'eliminar datatable:
                dtPorcentaje.Rows.Remove(dtPorcentaje.Rows.Find(Long.Parse(row.Cells("dgcPorcentajeLegajo").Value.ToString)))
            Next

            ' Restores the cursor to the same index, or to the last row when fewer rows remain.
            If (dgPorcentaje.Rows.Count - 1) >= posAnterior Then
                dgPorcentaje.CurrentCell = dgPorcentaje.Rows(posAnterior).Cells(0)
            ElseIf (dgPorcentaje.Rows.Count > 0) Then
                dgPorcentaje.CurrentCell = dgPorcentaje.Rows(dgPorcentaje.Rows.Count - 1).Cells(0)
            End If
            ' An empty table resets the caption to the bare tab name.
            If dtPorcentaje.Rows.Count > 0 Then
                TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
            End If

            MuestraTotalesPorcentaje()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region


#Region " INCLUIR "

    ''' <summary>
    ''' Adds an inclusion flag for one legajo, in the same order of steps as the price add:
    ''' permission, validation, dialog, database insert, then the local row.
    ''' </summary>
    Private Sub cmdNuevoIncluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoIncluir.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        ' The dialog is given the period and concept so it can work on this context.
        With frmLegajosConceptosMensualesPorCodigoIncluir
            .anio = GetAnioPeriodo(txtPeriodo.Text)
            .mes = GetMesPeriodo(txtPeriodo.Text)
            .codigo = Integer.Parse(txtCodigo.Text)

            .ShowDialog()
            If .cancelado = False Then
                Try

                    Dim p_f_alta As Date = Date.Now
                    ' SelectedIndex 1 maps to True; index 0, or -1 when nothing is chosen, maps to
                    ' False. The same expression fills the grid row, so the database and the grid
                    ' agree.
                    oLEGAJOS_CONCEPTOS_MENSUALES_INCLUIR.INSERT_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR(Long.Parse(.txtLegajo.Text), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Integer.Parse(txtCodigo.Text), CBool(IIf(.txtIncluir.SelectedIndex = 1, True, False)), .txtComentarios.Text, p_f_alta)

                    Dim dataNuevoRegistro As DataRow
                    dataNuevoRegistro = dtIncluir.NewRow
                    dataNuevoRegistro("legajo") = Long.Parse(.txtLegajo.Text)
                    dataNuevoRegistro("nombre") = .txtNombre.Text
                    dataNuevoRegistro("incluir") = CBool(IIf(.txtIncluir.SelectedIndex = 1, True, False))
                    dataNuevoRegistro("comentarios") = .txtComentarios.Text
                    dataNuevoRegistro("f_alta") = p_f_alta
                    dataNuevoRegistro("f_modi") = DBNull.Value
                    ' The row is added only after the insert succeeds.
                    dtIncluir.Rows.Add(dataNuevoRegistro)
                    ' Positions the grid on the new legajo.
                    bsIncluir.Position = bsIncluir.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    TabControl1.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
                    ' Refreshes the inclusion totals, including the new row.
                    MuestraTotalesIncluir()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            ' Disposed on every path, so the next add gets a new default instance.
            .Close()
            .Dispose()
        End With

    End Sub


    ''' <summary>
    ''' Deletes the inclusion records of the selected legajos; same flow as the price delete, on
    ''' dgIncluir and dtIncluir.
    ''' </summary>
    Private Sub cmdBorrarIncluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarIncluir.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        ' Requires at least one selected row.
        If dgIncluir.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgIncluir.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Read before removals shift the grid indices.
        Dim posAnterior As Integer = dgIncluir.CurrentRow.Index
        Try
            For Each row As DataGridViewRow In dgIncluir.SelectedRows
                ' Keyed by legajo plus the on-screen year, month and concept.
                oLEGAJOS_CONCEPTOS_MENSUALES_INCLUIR.DELETE_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR(Long.Parse(row.Cells("dgcIncluirLegajo").Value.ToString), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Integer.Parse(txtCodigo.Text))
                'eliminar datatable:
                dtIncluir.Rows.Remove(dtIncluir.Rows.Find(Long.Parse(row.Cells("dgcIncluirLegajo").Value.ToString)))
            Next

            ' The old index if it still exists, otherwise the last row.
            If (dgIncluir.Rows.Count - 1) >= posAnterior Then
                dgIncluir.CurrentCell = dgIncluir.Rows(posAnterior).Cells(0)
            ElseIf (dgIncluir.Rows.Count > 0) Then
                dgIncluir.CurrentCell = dgIncluir.Rows(dgIncluir.Rows.Count - 1).Cells(0)
            End If
            ' The count appears in the caption only while rows remain.
            If dtIncluir.Rows.Count > 0 Then
                TabControl1.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
            End If

            MuestraTotalesIncluir()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' An error part way through leaves the earlier deletions in place.
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#Region " CANTIDAD "

    ''' <summary>
    ''' Adds a quantity for one legajo; same sequence as the price add, with the value parsed as
    ''' Decimal so fractional quantities are accepted.
    ''' </summary>
    Private Sub cmdNuevoCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoCantidad.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        With frmLegajosConceptosMensualesPorCodigoCantidad
            .anio = GetAnioPeriodo(txtPeriodo.Text)
            .mes = GetMesPeriodo(txtPeriodo.Text)
            .codigo = Integer.Parse(txtCodigo.Text)

            .ShowDialog()
            If .cancelado = False Then
                Try

                    Dim p_f_alta As Date = Date.Now
                    ' Decimal.Parse follows the current culture's separators; text that isn't
                    ' numeric throws and is shown by the catch before anything is written.
                    oLEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD.INSERT_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD(Long.Parse(.txtLegajo.Text), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text, p_f_alta)

                    Dim dataNuevoRegistro As DataRow
                    dataNuevoRegistro = dtCantidad.NewRow
                    dataNuevoRegistro("legajo") = Long.Parse(.txtLegajo.Text)
                    dataNuevoRegistro("nombre") = .txtNombre.Text
                    ' Parsed again from the same text, so the grid value matches the stored one.
                    dataNuevoRegistro("cantidad") = Decimal.Parse(.txtCantidad.Text)
                    dataNuevoRegistro("comentarios") = .txtComentarios.Text
                    dataNuevoRegistro("f_alta") = p_f_alta
                    dataNuevoRegistro("f_modi") = DBNull.Value
                    dtCantidad.Rows.Add(dataNuevoRegistro)
                    ' Moves the cursor to the new legajo's row.
                    bsCantidad.Position = bsCantidad.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    TabControl1.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
                    MuestraTotalesCantidad()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            ' Closed and disposed whether the dialog was cancelled or not.
            .Close()
            .Dispose()
        End With

    End Sub

#End Region

#Region " MONTO "

    ''' <summary>
    ''' Adds a monetary amount for one legajo; same steps as the quantity add, against the MONTO
    ''' data object and dtMonto.
    ''' </summary>
    Private Sub cmdNuevoMonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoMonto.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        With frmLegajosConceptosMensualesPorCodigoMonto
            .anio = GetAnioPeriodo(txtPeriodo.Text)
            .mes = GetMesPeriodo(txtPeriodo.Text)
            .codigo = Integer.Parse(txtCodigo.Text)

            .ShowDialog()
            If .cancelado = False Then
                Try

                    Dim p_f_alta As Date = Date.Now
                    ' If this insert fails, the catch shows the message and dtMonto is not
                    ' changed.
                    oLEGAJOS_CONCEPTOS_MENSUALES_MONTO.INSERT_LEGAJOS_CONCEPTOS_MENSUALES_MONTO(Long.Parse(.txtLegajo.Text), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text, p_f_alta)

                    Dim dataNuevoRegistro As DataRow
                    dataNuevoRegistro = dtMonto.NewRow
                    dataNuevoRegistro("legajo") = Long.Parse(.txtLegajo.Text)
                    dataNuevoRegistro("nombre") = .txtNombre.Text
                    dataNuevoRegistro("monto") = Decimal.Parse(.txtMonto.Text)
                    dataNuevoRegistro("comentarios") = .txtComentarios.Text
                    ' Same timestamp as the database record.
                    dataNuevoRegistro("f_alta") = p_f_alta
                    dataNuevoRegistro("f_modi") = DBNull.Value
                    dtMonto.Rows.Add(dataNuevoRegistro)
                    bsMonto.Position = bsMonto.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    ' The caption reflects the new row count, for example "Monto (1)" after the
                    ' first add.
                    TabControl1.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
                    MuestraTotalesMonto()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            ' The default instance is disposed after use.
            .Close()
            .Dispose()
        End With

    End Sub


#End Region

#Region " VALIDO "

    ''' <summary>
    ''' Adds a validity flag for one legajo; same steps as the inclusion add.
    ''' </summary>
    Private Sub cmdNuevoValido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoValido.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        With frmLegajosConceptosMensualesPorCodigoValido
            .anio = GetAnioPeriodo(txtPeriodo.Text)
            .mes = GetMesPeriodo(txtPeriodo.Text)
            .codigo = Integer.Parse(txtCodigo.Text)

            .ShowDialog()
            If .cancelado = False Then
                Try

                    Dim p_f_alta As Date = Date.Now
                    ' Only SelectedIndex 1 gives True; any other index, including none selected,
                    ' stores False.
                    oLEGAJOS_CONCEPTOS_MENSUALES_VALIDO.INSERT_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO(Long.Parse(.txtLegajo.Text), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Integer.Parse(txtCodigo.Text), CBool(IIf(.txtValido.SelectedIndex = 1, True, False)), .txtComentarios.Text, p_f_alta)

                    Dim dataNuevoRegistro As DataRow
                    dataNuevoRegistro = dtValido.NewRow
                    dataNuevoRegistro("legajo") = Long.Parse(.txtLegajo.Text)
                    dataNuevoRegistro("nombre") = .txtNombre.Text
                    ' Uses the same mapping as the insert, so the grid matches the database.
                    dataNuevoRegistro("valido") = CBool(IIf(.txtValido.SelectedIndex = 1, True, False))
                    dataNuevoRegistro("comentarios") = .txtComentarios.Text
                    dataNuevoRegistro("f_alta") = p_f_alta
                    dataNuevoRegistro("f_modi") = DBNull.Value
                    dtValido.Rows.Add(dataNuevoRegistro)
                    ' Positions the binding source on the added legajo.
                    bsValido.Position = bsValido.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    TabControl1.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
                    MuestraTotalesValido()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            ' Runs after save, cancel or error.
            .Close()
            .Dispose()
        End With

    End Sub


#End Region

#Region " BUSCAR CONCEPTOS "

    ''' <summary>
    ''' Lets the user pick a concept and loads its code and description into the header fields. No
    ''' permission check or validation runs here, since nothing is written.
    ''' </summary>
    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click

        With frmBuscarConceptos1
            .ShowDialog()

            ' A cancelled search leaves the code and description as they were.
            If .cancelado = False Then
                txtCodigo.Text = .codigo.ToString
                ' The description is looked up through oCONCEPTOS from the chosen codigo rather
                ' than taken from the dialog.
                txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                txtCodigo.Focus()
                ' Focusing the code box and then sending a simulated Tab moves focus forward as if
                ' the user had tabbed out of the field.
                SendKeys.Send("{TAB}")
            End If

            ' Disposed whether or not a concept was chosen.
            .Close()
            .Dispose()
        End With

    End Sub

#End Region

End Class
