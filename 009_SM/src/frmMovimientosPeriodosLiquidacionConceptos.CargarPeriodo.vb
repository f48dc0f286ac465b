' Loads and edits, for the payroll period typed into txtPeriodo, eight groups of per-period
' concept records (activo, cantidad, importe, incluir, monto, porcentaje, precio and valido), each
' held in its own DataTable and shown on its own tab. Leaving txtPeriodo clears everything through
' Limpiar and then runs each Fill method. Each Fill method queries the matching
' LIQUIDACIONES_CONCEPTOS_* table by the year, month and liquidation number parsed from the text,
' sets its tab caption from the row count, and refreshes its status-bar totals. The Valido group
' also has add, modify and delete handlers. Each one checks a user permission, refuses to act on a
' closed period, writes through mPeriodosLiquidacionConceptos, and then mirrors the change into
' dtValido instead of reloading. The field periodo_mostrado holds the period text that is
' currently loaded.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan
Partial Public Class frmMovimientosPeriodosLiquidacionConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one Valido entry. The row is appended to dtValido only after the database insert has
    ''' returned, so a failed insert leaves the grid untouched.
    ''' </summary>
    Private Sub cmdNuevoValido_Click(sender As Object, e As EventArgs) Handles cmdNuevoValido.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then

            ' The period is parsed again from the current txtPeriodo text, and the same three
            ' values key the insert below.
            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Works on the dialog's default instance. Because the block ends with Close and
            ' Dispose, the next access builds a fresh form, so the prefilled text and the disabled
            ' code box left by cmdModificarValido do not carry over into a new entry.
            With frmMovimientosPeriodosLiquidacionConceptosValido

                .ShowDialog()

                ' The dialog sets cancelado; when it is set, nothing is written and the dialog is
                ' only closed and disposed.
                If Not .cancelado Then

                    ' The timestamp is taken once so that the database row and the local f_alta
                    ' hold the same value.
                    Dim actualizacion As Date = Date.Now

                    Try

                        ' Only combo index 1 maps to True: index 2, as set by the modify handler,
                        ' gives False, and so does -1 when nothing is selected. A non-numeric code
                        ' makes Integer.Parse throw, which the Catch below reports before anything
                        ' is written.
                        mPeriodosLiquidacionConceptos.INSERT_LIQUIDACIONES_CONCEPTOS_VALIDO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), IIf(.txtValido.SelectedIndex = 1, True, False), .txtComentarios.Text, actualizacion)

                        Dim drNew As DataRow

                        drNew = dtValido.NewRow()

                        drNew("codigo") = .txtCodigo.Text
                        drNew("descripcion") = .txtDescripcion.Text
                        ' IIf returns Object, hence the CBool so the column receives a Boolean.
                        drNew("valido") = CBool(IIf(.txtValido.SelectedIndex = 1, True, False))
                        drNew("comentarios") = .txtComentarios.Text
                        ' f_alta takes actualizacion, the same value passed to the insert.
                        drNew("f_alta") = actualizacion
                        ' A new record has never been modified, so f_modi starts as null, just as
                        ' FillValido would return it.
                        drNew("f_modi") = DBNull.Value

                        dtValido.Rows.Add(drNew)

                        MuestraTotalesValido()

                        ' Moves the grid selection to the new row by looking up its code.
                        bsValido.Position = bsValido.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

                        ' The caption is recomputed from the local row count, so with three rows
                        ' it reads "Valido (3)".
                        TabControl1.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"

                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                End If
                .Close()
                .Dispose()
            End With

        End If

    End Sub

    ''' <summary>
    ''' Deletes every selected grid row. Each row gets one database delete followed by removal of
    ''' the matching DataRow, which also removes it from the bound grid.
    ''' </summary>
    Private Sub cmdBorrarValido_Click(sender As Object, e As EventArgs) Handles cmdBorrarValido.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then

            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If dgValido.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Button2 (No) is the default, so pressing Enter cancels the deletion.
            If MessageBox.Show("Está seguro que desea eliminar " & dgValido.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' The current index is saved before any row disappears so the cursor can be put back
            ' near the same place afterwards.
            Dim index As Integer = dgValido.CurrentRow.Index

            Try

                For Each fila As DataGridViewRow In dgValido.SelectedRows

                    mPeriodosLiquidacionConceptos.DELETE_LIQUIDACIONES_CONCEPTOS_VALIDO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CInt(fila.Cells("dgcValidoCodigo").Value))

                    ' Rows.Find works on dtValido's primary key and is passed the code. If a
                    ' database delete throws partway through, the rows already handled stay
                    ' deleted, both in the database and locally, and the loop stops.
                    dtValido.Rows.Remove(dtValido.Rows.Find(CInt(fila.Cells("dgcValidoCodigo").Value)))

                Next

                ' Keeps the old index if it still exists, otherwise falls back to the last row.
                ' For example, with five rows and index 4 current, deleting two leaves indices 0
                ' to 2, so row 2 is selected. When no rows remain, nothing is selected.
                If dgValido.Rows.Count - 1 >= index Then
                    dgValido.CurrentCell = dgValido.Rows(index).Cells(0)
                ElseIf dgValido.Rows.Count > 0 Then
                    dgValido.CurrentCell = dgValido.Rows(dgValido.Rows.Count - 1).Cells(0)
                End If


                ' An empty table shows the bare caption rather than "Valido (0)".
                If dtValido.Rows.Count > 0 Then
                    TabControl1.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
                Else
                    TabControl1.TabPages("TabPageValido").Text = "Valido"
                End If

                MuestraTotalesValido()

                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If


    End Sub

    ''' <summary>
    ''' Edits the current Valido row. The dialog is prefilled from the grid, the code is locked, and
    ''' afterwards both the database row and the local DataRow are updated.
    ''' </summary>
    Private Sub cmdModificarValido_Click(sender As Object, e As EventArgs) Handles cmdModificarValido.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then

            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' An empty grid has no current row, so the handler does nothing.
            If IsNothing(dgValido.CurrentRow) Then Exit Sub

            With frmMovimientosPeriodosLiquidacionConceptosValido

                .txtCodigo.Text = dgValido.CurrentRow.Cells("dgcValidoCodigo").Value.ToString
                .txtDescripcion.Text = dgValido.CurrentRow.Cells("dgcValidoDescripcion").Value.ToString
                ' Writes True as index 1 and False as index 2, matching the read-back below where
                ' only index 1 means True. Index 0 is never set from here.
                .txtValido.SelectedIndex = IIf(CBool(dgValido.CurrentRow.Cells("dgcValidoValido").Value), 1, 2)
                .txtComentarios.Text = dgValido.CurrentRow.Cells("dgcValidoComentarios").Value.ToString

                ' The code identifies the row being updated and the DataRow found afterwards, so
                ' it cannot be changed during an edit.
                .txtCodigo.Enabled = False
                .cmdBuscarConcepto.Enabled = False

                .ShowDialog()

                If Not .cancelado Then

                    Dim actualizacion As Date = Date.Now

                    Try

                        mPeriodosLiquidacionConceptos.UPDATE_LIQUIDACIONES_CONCEPTOS_VALIDO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), IIf(.txtValido.SelectedIndex = 1, True, False), .txtComentarios.Text, actualizacion)

                        Dim drNew As DataRow

                        ' The locked code guarantees this finds the same row that was opened.
                        ' f_alta is left untouched and only f_modi receives the new timestamp.
                        drNew = dtValido.Rows.Find(Integer.Parse(.txtCodigo.Text))

                        drNew("valido") = CBool(IIf(.txtValido.SelectedIndex = 1, True, False))
                        drNew("comentarios") = .txtComentarios.Text
                        drNew("f_modi") = actualizacion

                        MuestraTotalesValido()

                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                End If

                .Close()
                .Dispose()

            End With

        End If

    End Sub

    ''' <summary>
    ''' Reloads dtActivo for the period in txtPeriodo. The other Fill methods below follow the same
    ''' pattern against their own table, tab and totals method.
    ''' </summary>
    Private Sub FillActivo()

        ' Fill adds to whatever rows the table already holds, so clearing first keeps a previously
        ' shown period's rows out.
        dtActivo.Rows.Clear()

        ' The connection lives only for this load, and Using closes it even if Fill throws.
        Using Cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            Cn.Open()

            ' SELECT * means the columns the grid and the totals methods read by name must exist
            ' in the table.
            Using Dr As New SqlDataAdapter("SELECT * FROM LIQUIDACIONES_CONCEPTOS_ACTIVO " &
                                    "WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION" &
                                    " ORDER BY CODIGO", Cn)

                ' The parameter types come from whatever the Get* helpers return, through
                ' AddWithValue.
                Dr.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                Dr.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                Dr.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))

                Dr.Fill(dtActivo)

            End Using

        End Using

        If dtActivo.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageActivo").Text = "Activo"
        End If

        ' Activo shows only a row count in its status label.
        MuestraTotalesActivo()

    End Sub

    ''' <summary>
    ''' Same load pattern as FillActivo, for LIQUIDACIONES_CONCEPTOS_CANTIDAD and the Cantidad tab.
    ''' </summary>
    Private Sub FillCantidad()

        dtCantidad.Rows.Clear()

        Using Cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            Cn.Open()

            Using Dr As New SqlDataAdapter("SELECT * FROM LIQUIDACIONES_CONCEPTOS_CANTIDAD " &
                                    "WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION" &
                                    " ORDER BY CODIGO", Cn)

                Dr.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                Dr.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                Dr.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))

                Dr.Fill(dtCantidad)

            End Using

        End Using

        If dtCantidad.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
        End If

        MuestraTotalesCantidad()

    End Sub

    ''' <summary>
    ''' Loads the rows whose importe column MuestraTotalesImporte later sums.
    ''' </summary>
    Private Sub FillImporte()

        dtImporte.Rows.Clear()

        Using Cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            Cn.Open()

            Using Dr As New SqlDataAdapter("SELECT * FROM LIQUIDACIONES_CONCEPTOS_IMPORTE " &
                                    "WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION" &
                                    " ORDER BY CODIGO", Cn)

                Dr.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                Dr.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                Dr.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))

                Dr.Fill(dtImporte)

            End Using

        End Using

        If dtImporte.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageImporte").Text = "Importe"
        End If

        MuestraTotalesImporte()

    End Sub

    ''' <summary>
    ''' Same load pattern as FillActivo, for LIQUIDACIONES_CONCEPTOS_INCLUIR and the Incluir tab.
    ''' </summary>
    Private Sub FillIncluir()

        dtIncluir.Rows.Clear()

        Using Cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            Cn.Open()

            Using Dr As New SqlDataAdapter("SELECT * FROM LIQUIDACIONES_CONCEPTOS_INCLUIR " &
                                    "WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION" &
                                    " ORDER BY CODIGO", Cn)

                Dr.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                Dr.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                Dr.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))

                Dr.Fill(dtIncluir)

            End Using

        End Using

        If dtIncluir.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
        End If

        MuestraTotalesIncluir()

    End Sub

    ''' <summary>
    ''' Same load pattern as FillActivo, for LIQUIDACIONES_CONCEPTOS_MONTO and the Monto tab.
    ''' </summary>
    Private Sub FillMonto()

        dtMonto.Rows.Clear()

        Using Cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            Cn.Open()

            Using Dr As New SqlDataAdapter("SELECT * FROM LIQUIDACIONES_CONCEPTOS_MONTO " &
                                    "WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION" &
                                    " ORDER BY CODIGO", Cn)

                Dr.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                Dr.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                Dr.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))

                Dr.Fill(dtMonto)

            End Using

        End Using

        If dtMonto.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageMonto").Text = "Monto"
        End If

        MuestraTotalesMonto()

    End Sub

    ''' <summary>
    ''' Loads the rows whose Porcentaje column MuestraTotalesPorcentaje later sums.
    ''' </summary>
    Private Sub FillPorcentaje()

        dtPorcentaje.Rows.Clear()

        Using Cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            Cn.Open()

            Using Dr As New SqlDataAdapter("SELECT * FROM LIQUIDACIONES_CONCEPTOS_PORCENTAJE " &
                                    "WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION" &
                                    " ORDER BY CODIGO", Cn)

                Dr.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                Dr.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                Dr.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))

                Dr.Fill(dtPorcentaje)

            End Using

        End Using

        If dtPorcentaje.Rows.Count > 0 Then
            TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        End If

        MuestraTotalesPorcentaje()

    End Sub

    ''' <summary>
    ''' Loads the rows whose precio column MuestraTotalesPrecio later sums.
    ''' </summary>
    Private Sub FillPrecio()

        dtPrecio.Rows.Clear()

        Using Cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            Cn.Open()

            Using Dr As New SqlDataAdapter("SELECT * FROM LIQUIDACIONES_CONCEPTOS_PRECIO " &
                                    "WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION" &
                                    " ORDER BY CODIGO", Cn)

                Dr.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                Dr.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                Dr.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))

                Dr.Fill(dtPrecio)

            End Using

        End Using

        If dtPrecio.Rows.Count > 0 Then
            TabControl1.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPagePrecio").Text = "Precio"
        End If

        MuestraTotalesPrecio()

    End Sub

    ''' <summary>
    ''' dtValido is also changed locally by the three Valido handlers, and this reload replaces
    ''' those local edits with the database contents.
    ''' </summary>
    Private Sub FillValido()

        dtValido.Rows.Clear()

        Using Cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            Cn.Open()

            Using Dr As New SqlDataAdapter("SELECT * FROM LIQUIDACIONES_CONCEPTOS_VALIDO " &
                                    "WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION" &
                                    " ORDER BY CODIGO", Cn)

                Dr.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                Dr.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                Dr.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))

                Dr.Fill(dtValido)

            End Using

        End Using

        If dtValido.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageValido").Text = "Valido"
        End If

        MuestraTotalesValido()

    End Sub

    ''' <summary>
    ''' Lets the user pick a period from a search dialog and writes it into txtPeriodo in the
    ''' year/month-liquidation text form.
    ''' </summary>
    Private Sub cmdBuscarPeriodo_Click(sender As Object, e As EventArgs) Handles cmdBuscarPeriodo.Click
        With frmBuscarLiquidacion
            .periodo_cerrado = False
            .ShowDialog()
            If Not .cancelado Then
                ' Month and liquidation are padded to two digits, so mes 3 and liquidacion 1 give
                ' text ending in "/03-01".
                txtPeriodo.Text = .anio.ToString & "/" & Format(.mes, "00") & "-" & Format(.liquidacion, "00")
                txtPeriodo.Focus()
                ' Tab moves focus off txtPeriodo, which raises its LostFocus handler and so loads
                ' the chosen period.
                SendKeys.Send("{TAB}")
            End If
            .Dispose()
        End With


    End Sub

    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        ' Selecting all the text on entry lets a new period replace the old one as it is typed.
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus

        ' periodo_mostrado is set after a successful load and cleared when the tabs are emptied.
        ' Leaving the box with the same valid text does not reload it, but an invalid entry is
        ' checked again on every exit.
        If txtPeriodo.Text <> periodo_mostrado Then

            txtDescripcion_periodo.Text = ""

            ' Limpiar runs before validation, so a blank or rejected period leaves every tab
            ' empty.
            Limpiar()
            periodo_mostrado = ""

            ' Only text that PeriodoOk accepts is parsed and queried.
            If PeriodoOk(txtPeriodo.Text) Then

                ' The description box shows the period's description and group joined by " - ".
                txtDescripcion_periodo.Text = oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

                FillActivo()
                FillCantidad()
                FillImporte()
                FillIncluir()
                FillMonto()
                FillPorcentaje()
                FillPrecio()
                FillValido()

                ' Set only after all eight loads finish, so if one throws, periodo_mostrado stays
                ' empty and the next exit from the box tries again.
                periodo_mostrado = txtPeriodo.Text

            End If

        End If

    End Sub

    ''' <summary>
    ''' Empties all eight tables, resets every tab caption to its bare name, and zeroes every status
    ''' label, so nothing from the previous period stays visible.
    ''' </summary>
    Private Sub Limpiar()

        dtActivo.Rows.Clear()
        dtImporte.Rows.Clear()
        dtPorcentaje.Rows.Clear()
        dtPrecio.Rows.Clear()
        dtCantidad.Rows.Clear()
        dtIncluir.Rows.Clear()
        dtMonto.Rows.Clear()
        dtValido.Rows.Clear()

        TabControl1.TabPages("TabPageActivo").Text = "Activo"
        TabControl1.TabPages("TabPageImporte").Text = "Importe"
        TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        TabControl1.TabPages("TabPagePrecio").Text = "Precio"
        TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
        TabControl1.TabPages("TabPageMonto").Text = "Monto"
        TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
        TabControl1.TabPages("TabPageValido").Text = "Valido"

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
    ''' Only the row count is shown, because no amount is summed for Activo.
    ''' </summary>
    Private Sub MuestraTotalesActivo()

        CantidadActivoToolStripStatusLabel.Text = "CANTIDAD: " & dtActivo.Rows.Count.ToString

    End Sub

    ''' <summary>
    ''' Sums importe over every loaded row, so each row must hold a value CDec can convert (a null
    ''' would throw). For example, 1234.5 and 0 give "TOTAL: 1,234.50", and an empty table gives
    ''' "TOTAL: 0.00".
    ''' </summary>
    Private Sub MuestraTotalesImporte()

        Dim Total As Decimal = 0

        For Each fila As DataRow In dtImporte.Rows
            Total += CDec(fila("importe"))
        Next

        TotalImporteToolStripStatusLabel.Text = "TOTAL: " & Format(Total, "#,###,##0.00")
        CantidadImporteToolStripStatusLabel.Text = "CANTIDAD: " & dtImporte.Rows.Count.ToString

    End Sub

    ''' <summary>
    ''' A plain sum of the percentage values: rows with 10 and 5.5 show "TOTAL: 15.50" with
    ''' "CANTIDAD: 2".
    ''' </summary>
    Private Sub MuestraTotalesPorcentaje()

        Dim Total As Decimal = 0

        For Each fila As DataRow In dtPorcentaje.Rows
            Total += CDec(fila("Porcentaje"))
        Next

        TotalPorcentajeToolStripStatusLabel.Text = "TOTAL: " & Format(Total, "#,###,##0.00")
        CantidadPorcentajeToolStripStatusLabel.Text = "CANTIDAD: " & dtPorcentaje.Rows.Count.ToString

    End Sub

    ''' <summary>
    ''' Same summing and formatting as the importe total, applied to the precio column.
    ''' </summary>
    Private Sub MuestraTotalesPrecio()

        Dim Total As Decimal = 0

        For Each fila As DataRow In dtPrecio.Rows
            Total += CDec(fila("precio"))
        Next

        TotalPrecioToolStripStatusLabel.Text = "TOTAL: " & Format(Total, "#,###,##0.00")
        CantidadPrecioToolStripStatusLabel.Text = "CANTIDAD: " & dtPrecio.Rows.Count.ToString

    End Sub

End Class
