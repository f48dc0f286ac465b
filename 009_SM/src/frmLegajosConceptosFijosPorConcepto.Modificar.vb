' Edits the per-employee values of the fixed concept whose code is in txtCodigo, with one grid per
' kind of value: importe, precio, porcentaje, cantidad, monto, incluir and valido. Every handler
' first checks the user's permission and then ValidaDatos. The edit handlers copy the grid's
' current row into a default-instance dialog and show it modally. Unless the dialog reports
' cancelado, they write through oLEGAJOS_CONCEPTOS_FIJOS and then patch the matching row of the
' form's DataTable, so the grid shows the saved values without a reload. FillGridIncluir reloads
' the Incluir table from SQL Server, and the add and delete handlers for Incluir keep the tab
' caption's row count in step.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmLegajosConceptosFijosPorConcepto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits the importe of the selected employee. The three guards run in order, and any that
    ''' fails ends the handler; an empty grid has no CurrentRow, so nothing opens.
    ''' </summary>
    Private Sub cmdModificarImporte_Click(sender As Object, e As EventArgs) Handles cmdModificarImporte.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub
        If dgImporte.CurrentRow Is Nothing Then Exit Sub

        With frmLegajosConceptosFijosPorConceptoImporte
            ' Integer.Parse runs outside the Try, so txtCodigo must already hold an integer by the
            ' time the guards pass.
            .codigo = Integer.Parse(txtCodigo.Text)

            .txtLegajo.Text = dgImporte.CurrentRow.Cells("dgcImporteLegajo").Value.ToString
            .txtNombre.Text = dgImporte.CurrentRow.Cells("dgcImporteNombre").Value.ToString
            ' The mask keeps at least two decimals and up to ten: 1234.5 shows as 1,234.50 and
            ' 0.123456789 as 0.123456789 in a culture using comma grouping.
            .txtImporte.Text = Format(dgImporte.CurrentRow.Cells("dgcImporteImporte").Value, "#,##0.00########")
            .txtComentarios.Text = dgImporte.CurrentRow.Cells("dgcImporteComentarios").Value.ToString

            ' The legajo and its search button are locked because the legajo is the key that both
            ' the update call and Rows.Find use; changing it would update one employee and patch
            ' another row.
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            ' ShowDialog blocks until the dialog closes; only its cancelado flag, read next,
            ' decides whether anything is written.
            .ShowDialog()

            If .cancelado = False Then
                ' The timestamp is taken once, so the database and the local row carry the same
                ' f_modi value.
                Dim f_modi As DateTime = DateTime.Now

                ' The database update runs before the local row is touched, so if it throws, the
                ' grid keeps its old values and only the error message is shown.
                Try
                    ' guarda en los datos en la tabla LEGAJOS_CONCEPTOS_FIJOS
                    oLEGAJOS_CONCEPTOS_FIJOS.UPDATE_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE(Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtImporte.Text), .txtComentarios.Text, f_modi)

                    ' Rows.Find searches dtImporte's primary key with the legajo taken from the
                    ' grid, not from the dialog. Because the row is edited in place, the bound
                    ' grid refreshes through the DataTable.
                    Dim dRow As DataRow = dtImporte.Rows.Find(dgImporte.CurrentRow.Cells("dgcImporteLegajo").Value)

                    dRow("nombre") = .txtNombre.Text
                    ' Decimal.Parse reads text in the same current culture that Format used, and
                    ' its default number style accepts group separators, so "1,234.50" comes back
                    ' as 1234.5.
                    dRow("importe") = Decimal.Parse(.txtImporte.Text)
                    dRow("comentarios") = .txtComentarios.Text
                    dRow("f_modi") = f_modi

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            ' The default instance is closed and disposed, so the next click gets a new dialog and
            ' no field values carry over from this one.
            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Same flow as the importe handler, but for the precio column, dtPrecio and
    ''' UPDATE_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.
    ''' </summary>
    Private Sub cmdModificarPrecio_Click(sender As Object, e As EventArgs) Handles cmdModificarPrecio.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub
        If dgPrecio.CurrentRow Is Nothing Then Exit Sub

        With frmLegajosConceptosFijosPorConceptoPrecio
            .codigo = Integer.Parse(txtCodigo.Text)

            .txtLegajo.Text = dgPrecio.CurrentRow.Cells("dgcPrecioLegajo").Value.ToString
            .txtNombre.Text = dgPrecio.CurrentRow.Cells("dgcPrecioNombre").Value.ToString
            .txtPrecio.Text = Format(dgPrecio.CurrentRow.Cells("dgcPrecioPrecio").Value, "#,##0.00########")
            .txtComentarios.Text = dgPrecio.CurrentRow.Cells("dgcPrecioComentarios").Value.ToString

            ' The key is locked for the same reason as in the importe edit.
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            .ShowDialog()

            If .cancelado = False Then
                Dim f_modi As DateTime = DateTime.Now

                Try
                    ' guarda en los datos en la tabla LEGAJOS_CONCEPTOS_FIJOS
                    oLEGAJOS_CONCEPTOS_FIJOS.UPDATE_LEGAJOS_CONCEPTOS_FIJOS_PRECIO(Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text, f_modi)

                    ' The lookup key comes from the precio grid's legajo cell; dtPrecio needs a
                    ' primary key on legajo for Find to work.
                    Dim dRow As DataRow = dtPrecio.Rows.Find(dgPrecio.CurrentRow.Cells("dgcPrecioLegajo").Value)
                    dRow("nombre") = .txtNombre.Text
                    dRow("precio") = Decimal.Parse(.txtPrecio.Text)
                    dRow("comentarios") = .txtComentarios.Text
                    dRow("f_modi") = f_modi

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Same flow again for porcentaje, writing through UPDATE_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE
    ''' and patching dtPorcentaje.
    ''' </summary>
    Private Sub cmdModificarPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdModificarPorcentaje.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub
        If dgPorcentaje.CurrentRow Is Nothing Then Exit Sub

        With frmLegajosConceptosFijosPorConceptoPorcentaje
            .codigo = Integer.Parse(txtCodigo.Text)

            .txtLegajo.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeLegajo").Value.ToString
            .txtNombre.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeNombre").Value.ToString
            ' Percentages share the same mask, so 12.5 appears as 12.50 and round-trips through
            ' Decimal.Parse below.
            .txtPorcentaje.Text = Format(dgPorcentaje.CurrentRow.Cells("dgcPorcentajePorcentaje").Value, "#,##0.00########")
            .txtComentarios.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeComentarios").Value.ToString

            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            .ShowDialog()

            If .cancelado = False Then
                Dim f_modi As DateTime = DateTime.Now

                Try
                    ' guarda en los datos en la tabla LEGAJOS_CONCEPTOS_FIJOS
                    oLEGAJOS_CONCEPTOS_FIJOS.UPDATE_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE(Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtPorcentaje.Text), .txtComentarios.Text, f_modi)

                    ' The row is found by legajo in dtPorcentaje and updated only after the
                    ' database call returned.
                    Dim dRow As DataRow = dtPorcentaje.Rows.Find(dgPorcentaje.CurrentRow.Cells("dgcPorcentajeLegajo").Value)
                    dRow("nombre") = .txtNombre.Text
                    dRow("porcentaje") = Decimal.Parse(.txtPorcentaje.Text)
                    dRow("comentarios") = .txtComentarios.Text
                    dRow("f_modi") = f_modi

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Same flow for cantidad, using dgCantidad, dtCantidad and
    ''' UPDATE_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.
    ''' </summary>
    Private Sub cmdModificarCantidad_Click(sender As Object, e As EventArgs) Handles cmdModificarCantidad.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub
        If dgCantidad.CurrentRow Is Nothing Then Exit Sub

        With frmLegajosConceptosFijosPorConceptoCantidad
            .codigo = Integer.Parse(txtCodigo.Text)

            .txtLegajo.Text = dgCantidad.CurrentRow.Cells("dgcCantidadLegajo").Value.ToString
            .txtNombre.Text = dgCantidad.CurrentRow.Cells("dgcCantidadNombre").Value.ToString
            .txtCantidad.Text = Format(dgCantidad.CurrentRow.Cells("dgcCantidadCantidad").Value, "#,##0.00########")
            .txtComentarios.Text = dgCantidad.CurrentRow.Cells("dgcCantidadComentarios").Value.ToString

            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            .ShowDialog()

            If .cancelado = False Then
                Dim f_modi As DateTime = DateTime.Now

                Try
                    ' guarda en los datos en la tabla LEGAJOS_CONCEPTOS_FIJOS
                    oLEGAJOS_CONCEPTOS_FIJOS.UPDATE_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD(Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text, f_modi)

                    ' As in the other edits, the grid row is patched rather than reloaded, so
                    ' f_modi shown is the value sent to the database.
                    Dim dRow As DataRow = dtCantidad.Rows.Find(dgCantidad.CurrentRow.Cells("dgcCantidadLegajo").Value)
                    dRow("nombre") = .txtNombre.Text
                    dRow("cantidad") = Decimal.Parse(.txtCantidad.Text)
                    dRow("comentarios") = .txtComentarios.Text
                    dRow("f_modi") = f_modi

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Same flow for monto, using dgMonto, dtMonto and UPDATE_LEGAJOS_CONCEPTOS_FIJOS_MONTO.
    ''' </summary>
    Private Sub cmdModificarMonto_Click(sender As Object, e As EventArgs) Handles cmdModificarMonto.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub
        If dgMonto.CurrentRow Is Nothing Then Exit Sub

        With frmLegajosConceptosFijosPorConceptoMonto
            .codigo = Integer.Parse(txtCodigo.Text)

            .txtLegajo.Text = dgMonto.CurrentRow.Cells("dgcMontoLegajo").Value.ToString
            .txtNombre.Text = dgMonto.CurrentRow.Cells("dgcMontoNombre").Value.ToString
            .txtMonto.Text = Format(dgMonto.CurrentRow.Cells("dgcMontoMonto").Value, "#,##0.00########")
            .txtComentarios.Text = dgMonto.CurrentRow.Cells("dgcMontoComentarios").Value.ToString

            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            .ShowDialog()

            If .cancelado = False Then
                Dim f_modi As DateTime = DateTime.Now

                Try
                    ' guarda en los datos en la tabla LEGAJOS_CONCEPTOS_FIJOS
                    oLEGAJOS_CONCEPTOS_FIJOS.UPDATE_LEGAJOS_CONCEPTOS_FIJOS_MONTO(Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text, f_modi)

                    ' If the update throws, these local edits are skipped, so the grid still
                    ' matches what is stored.
                    Dim dRow As DataRow = dtMonto.Rows.Find(dgMonto.CurrentRow.Cells("dgcMontoLegajo").Value)
                    dRow("nombre") = .txtNombre.Text
                    dRow("monto") = Decimal.Parse(.txtMonto.Text)
                    dRow("comentarios") = .txtComentarios.Text
                    dRow("f_modi") = f_modi

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Adds a new include/exclude entry for this concept. It checks the add permission rather than
    ''' modify and needs no current row. The legajo and search button are not locked here, so the
    ''' user picks the employee inside the dialog.
    ''' </summary>
    Private Sub cmdNuevoIncluir_Click(sender As Object, e As EventArgs) Handles cmdNuevoIncluir.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        With frmLegajosConceptosFijosPorConceptoIncluir
            .codigo = Integer.Parse(txtCodigo.Text)

            .ShowDialog()

            If .cancelado = False Then
                Try
                    ' f_alta is taken once and used for both the insert and the new local row.
                    Dim f_alta As DateTime = DateTime.Now

                    ' guarda en los datos en la tabla LEGAJOS_CONCEPTOS_FIJOS_INCLUIR
                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR(Long.Parse(.txtLegajo.Text),
                                                                                    Integer.Parse(txtCodigo.Text),
                                                                                    CBool(IIf(.txtIncluir.SelectedIndex = 1, True, False)),
                                                                                    .txtComentarios.Text,
                                                                                    f_alta)

                    ' The local row mirrors the inserted record, so the grid shows it without
                    ' calling FillGridIncluir.
                    Dim dRow As DataRow = dtIncluir.NewRow

                    dRow("legajo") = Long.Parse(.txtLegajo.Text)
                    dRow("nombre") = .txtNombre.Text
                    ' SelectedIndex 1 means True and every other index means False, the same rule
                    ' the update handler uses.
                    dRow("incluir") = CBool(IIf(.txtIncluir.SelectedIndex = 1, True, False))
                    dRow("comentarios") = .txtComentarios.Text
                    dRow("f_alta") = f_alta
                    ' A new entry has never been modified, so f_modi is stored as DBNull rather
                    ' than a date.
                    dRow("f_modi") = DBNull.Value

                    ' dtIncluir has a primary key, as Rows.Find elsewhere requires, so adding a
                    ' legajo already in the table raises an exception that the Catch below
                    ' reports.
                    dtIncluir.Rows.Add(dRow)

                    ' BindingSource.Find returns the index of the new legajo, and setting Position
                    ' moves the grid selection onto the row just added.
                    bsIncluir.Position = bsIncluir.Find("LEGAJO", Long.Parse(.txtLegajo.Text))

                    ' The caption shows the new count; with three rows it reads "Incluir (3)".
                    TabControl1.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            .Close()
            .Dispose()

        End With


    End Sub

    ''' <summary>
    ''' Reloads every include/exclude entry for the current concept code, joining the employee's
    ''' name, category, status, area and function for display.
    ''' </summary>
    Private Sub FillGridIncluir()
        ' Rows are cleared first so a reload replaces the table's contents instead of merging into
        ' them.
        dtIncluir.Rows.Clear()

        ' The Using blocks close the connection and dispose the adapter even if Fill throws; any
        ' exception reaches the caller.
        Using sqlConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlConn.Open()

            Using cmd As New SqlDataAdapter("SELECT LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.*, LEGAJOS.NOMBRE, CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, AREAS.DESCRIPCION AS DESCRIPCION_AREA, LEGAJOS.FUNCION" &
                                            " FROM LEGAJOS_CONCEPTOS_FIJOS_INCLUIR" &
                                            " INNER JOIN LEGAJOS ON LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.LEGAJO = LEGAJOS.LEGAJO" &
                                            " INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA" &
                                            " INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LEGAJOS.CODIGO_SITUACION" &
                                            " INNER JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA" &
                                            " WHERE LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO = @CODIGO", sqlConn)
                ' The code is passed as a parameter taken straight from txtCodigo's text, not
                ' concatenated into the SQL.
                cmd.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                cmd.Fill(dtIncluir)

            End Using
        End Using

        ' With no rows, the caption drops the count and reads just "Incluir".
        If dtIncluir.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
        End If
    End Sub

    ''' <summary>
    ''' Edits an existing include/exclude entry; the flow matches the value edits, with a yes/no
    ''' choice instead of a number.
    ''' </summary>
    Private Sub cmdModificarIncluir_Click(sender As Object, e As EventArgs) Handles cmdModificarIncluir.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub
        If dgIncluir.CurrentRow Is Nothing Then Exit Sub

        With frmLegajosConceptosFijosPorConceptoIncluir
            .codigo = Integer.Parse(txtCodigo.Text)

            .txtLegajo.Text = dgIncluir.CurrentRow.Cells("dgcIncluirLegajo").Value.ToString
            .txtNombre.Text = dgIncluir.CurrentRow.Cells("dgcIncluirNombre").Value.ToString
            ' A True cell selects index 1 and False selects index 2, the inverse of the rule used
            ' when saving.
            .txtIncluir.SelectedIndex = CInt(IIf(CBool(dgIncluir.CurrentRow.Cells("dgcIncluirIncluir").Value), 1, 2))
            .txtComentarios.Text = dgIncluir.CurrentRow.Cells("dgcIncluirComentarios").Value.ToString

            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            .ShowDialog()

            If .cancelado = False Then
                Dim f_modi As DateTime = DateTime.Now

                Try
                    ' guarda en los datos en la tabla LEGAJOS_CONCEPTOS_FIJOS_INCLUIR
                    oLEGAJOS_CONCEPTOS_FIJOS.UPDATE_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR(Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), CBool(IIf(.txtIncluir.SelectedIndex = 1, True, False)), .txtComentarios.Text, f_modi)

                    ' Only the row whose legajo matches the grid's current cell is patched, after
                    ' the database update succeeds.
                    Dim dRow As DataRow = dtIncluir.Rows.Find(dgIncluir.CurrentRow.Cells("dgcIncluirLegajo").Value)
                    dRow("nombre") = .txtNombre.Text
                    dRow("incluir") = CBool(IIf(.txtIncluir.SelectedIndex = 1, True, False))
                    dRow("comentarios") = .txtComentarios.Text
                    dRow("f_modi") = f_modi

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Deletes every selected include/exclude entry, using the delete permission. Unlike the edit
    ''' handlers, it works from SelectedRows rather than CurrentRow.
    ''' </summary>
    Private Sub cmdBorrarIncluir_Click(sender As Object, e As EventArgs) Handles cmdBorrarIncluir.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        If dgIncluir.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The question names the number of rows, and No is the default button, so pressing Enter
        ' cancels.
        If MessageBox.Show("Está seguro que desea eliminar " & dgIncluir.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The current index is kept before any removal so a nearby row can be selected afterwards.
        Dim intRow As Integer = dgIncluir.CurrentRow.Index

        Try
            ' Each row is deleted in the database and then from dtIncluir. An exception stops the
            ' loop, and rows already handled stay deleted in both places.
            For Each oItem As DataGridViewRow In dgIncluir.SelectedRows
                ' elimina los datos en la tabla LEGAJOS_CONCEPTOS_FIJOS_INCLUIR
                oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR(CLng(oItem.Cells("dgcIncluirLegajo").Value), Integer.Parse(txtCodigo.Text))

                ' CLng converts the cell value to the key type, so Rows.Find matches the legajo it
                ' just deleted.
                dtIncluir.Rows.Remove(dtIncluir.Rows.Find(CLng(oItem.Cells("dgcIncluirLegajo").Value)))

            Next

            ' selecciono el proximo registro en el DataGrid
            If dgIncluir.Rows.Count - 1 >= intRow Then
                ' The same index is reselected if it still exists, otherwise the last row: with 5
                ' rows, index 4 current and 2 deleted, 3 rows remain and row 2 is selected.
                dgIncluir.CurrentCell = dgIncluir.Rows(intRow).Cells(0)
            Else
                If dgIncluir.Rows.Count > 0 Then
                    dgIncluir.CurrentCell = dgIncluir.Rows(dgIncluir.Rows.Count - 1).Cells(0)
                End If
            End If

            ' The caption count is recomputed from the table after all removals.
            If dtIncluir.Rows.Count > 0 Then
                TabControl1.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
            Else
                TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
            End If

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Edits the valido flag of the selected employee, following the same pattern as the Incluir
    ''' edit but against dtValido.
    ''' </summary>
    Private Sub cmdModificarValido_Click(sender As Object, e As EventArgs) Handles cmdModificarValido.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then Exit Sub
        If ValidaDatos() = False Then Exit Sub
        If dgValido.CurrentRow Is Nothing Then Exit Sub

        With frmLegajosConceptosFijosPorConceptoValido
            .codigo = Integer.Parse(txtCodigo.Text)

            .txtLegajo.Text = dgValido.CurrentRow.Cells("dgcValidoLegajo").Value.ToString
            .txtNombre.Text = dgValido.CurrentRow.Cells("dgcValidoNombre").Value.ToString
            ' True selects index 1 and False selects index 2.
            .txtValido.SelectedIndex = CInt(IIf(CBool(dgValido.CurrentRow.Cells("dgcValidoValido").Value), 1, 2))
            .txtComentarios.Text = dgValido.CurrentRow.Cells("dgcValidoComentarios").Value.ToString

            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            .ShowDialog()

            If .cancelado = False Then
                Dim f_modi As DateTime = DateTime.Now

                Try
                    ' SelectedIndex 1 saves True and any other index saves False; the update runs
                    ' before the local row is changed.
                    oLEGAJOS_CONCEPTOS_FIJOS.UPDATE_LEGAJOS_CONCEPTOS_FIJOS_VALIDO(Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), CBool(IIf(.txtValido.SelectedIndex = 1, True, False)), .txtComentarios.Text, f_modi)

                    Dim dRow As DataRow = dtValido.Rows.Find(dgValido.CurrentRow.Cells("dgcValidoLegajo").Value)
                    dRow("nombre") = .txtNombre.Text
                    dRow("valido") = CBool(IIf(.txtValido.SelectedIndex = 1, True, False))
                    dRow("comentarios") = .txtComentarios.Text
                    dRow("f_modi") = f_modi

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            .Close()
            .Dispose()

        End With

    End Sub

End Class
