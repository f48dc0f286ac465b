' Adds and loads one employee record's fixed payroll concepts, one kind per tab. Each cmdNuevo…
' click handler checks add permission, runs ValidaDatos and confirms with oLEGAJOS.SELECT_ACTIVO
' that the legajo is still active, then opens a modal entry form. If that form isn't cancelled,
' the handler saves the entry through oLEGAJOS_CONCEPTOS_FIJOS and copies it into the matching dt…
' table, so the grid shows it without another query. Each Fill… method clears one of those tables,
' reloads it from SQL Server joined to CONCEPTOS, and writes the row count into its tab caption.
' The tables, the bs… binding sources and the tab captions are shared by both groups of methods.
Imports SM
Imports System.Data.SqlClient

Partial Public Class frmPersonalConceptosFijosPorLegajo
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Adds a date-range entry (desde/hasta plus mensaje) for the legajo typed in txtLegajo; the
    ''' other cmdNuevo handlers repeat this same sequence for their own kind of value.
    ''' </summary>
    Private Sub cmdNuevoVigencia_Click(sender As Object, e As EventArgs) Handles cmdNuevoVigencia.Click
        ' The permission check comes first, so a user without add rights gets no validation
        ' messages and no dialog; the handler just returns.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub

        ' Long.Parse(txtLegajo.Text) is only reached after ValidaDatos returns True; any parse
        ' failure below here is outside the Try and is not caught by this handler.
        If Not ValidaDatos() Then
            Exit Sub
        End If

        ' A legajo that is no longer active cannot receive new concepts. Focus goes back to the
        ' legajo box so the user can enter another one.
        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' The dialog is used through its default form instance. The Dispose at the end means the
        ' next click gets a fresh instance, so cancelado and the text boxes don't carry over from
        ' the previous entry.
        With frmPersonalConceptosFijosPorLegajoVigencia
            .legajo = Long.Parse(txtLegajo.Text)
            ' ShowDialog blocks until the dialog hides or closes. The dialog isn't disposed yet,
            ' so its txtCodigo, txtDesde and other boxes can still be read below.
            .ShowDialog()

            ' cancelado is set inside the dialog; when it is True nothing is saved and the handler
            ' goes straight to Close/Dispose.
            If Not .cancelado Then
                ' The timestamp is taken once, so the database row and the local grid row get the
                ' same f_alta value.
                Dim FECHA_ALTA As Date = Date.Now
                Try
                    ' The database insert runs before the local row is built. If building the row
                    ' throws, the error box appears even though the record was already stored; a
                    ' later FillVigencia would show it.
                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(Long.Parse(txtLegajo.Text), Integer.Parse(.txtCodigo.Text), .txtDesde.Text, .txtHasta.Text, .txtMensaje.Text, .txtComentarios.Text, FECHA_ALTA)
                    ' The new row mirrors the saved values into dtVigencia by column name (codigo,
                    ' descripcion, desde, hasta, mensaje, comentarios, f_alta, f_modi). Those
                    ' columns must already exist in the table, or the assignments throw and land
                    ' in the Catch.
                    Dim nRow As DataRow = Me.dtVigencia.NewRow
                    nRow("codigo") = .txtCodigo.Text
                    nRow("descripcion") = .txtDescripcion.Text
                    nRow("desde") = .txtDesde.Text
                    nRow("hasta") = .txtHasta.Text
                    nRow("mensaje") = .txtMensaje.Text
                    nRow("comentarios") = .txtComentarios.Text
                    nRow("f_alta") = FECHA_ALTA
                    ' A new record has no modification date yet, so f_modi stays null, the same as
                    ' for loaded rows that were never edited.
                    nRow("f_modi") = DBNull.Value
                    Me.dtVigencia.Rows.Add(nRow)
                    ' Find returns the index of the first row whose CODIGO matches the entered
                    ' code, and that becomes the grid cursor. If the same code appears more than
                    ' once, the cursor lands on the earliest one, not necessarily the row just
                    ' added.
                    bsVigencia.Position = bsVigencia.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                    ' After the Add there is at least one row, so the caption always shows a count
                    ' here. For example, an empty table becomes "Vigencia (1)".
                    TabControl1.TabPages("TabPageVigencia").Text = "Vigencia (" & Me.dtVigencia.Rows.Count & ")"
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    ' Any failure in the insert, the parsing or the row building is only reported.
                    ' The dialog is still closed and disposed below, so the entered data is not
                    ' kept for a retry.
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            ' Closing and disposing after the If is what makes every click, cancelled or not,
            ' start with a new dialog instance.
            .Close()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Same flow as cmdNuevoVigencia_Click for a single amount per concept code. txtImporte is
    ''' parsed as Decimal twice, once for the insert and once for the local row, both using the
    ''' current culture's number format.
    ''' </summary>
    Private Sub cmdNuevoImporte_Click(sender As Object, e As EventArgs) Handles cmdNuevoImporte.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub

        If Not ValidaDatos() Then
            Exit Sub
        End If

        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        With frmPersonalConceptosFijosPorLegajoImporte
            .legajo = Long.Parse(txtLegajo.Text)
            .ShowDialog()

            If Not .cancelado Then
                Dim FECHA_ALTA As Date = Date.Now
                Try
                    ' If txtImporte doesn't parse as Decimal, the exception is raised before the
                    ' insert, so nothing is stored and only the error message shows.
                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE(Long.Parse(txtLegajo.Text), Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtImporte.Text), .txtComentarios.Text, FECHA_ALTA)
                    Dim nRow As DataRow = Me.dtImporte.NewRow
                    nRow("codigo") = .txtCodigo.Text
                    nRow("descripcion") = .txtDescripcion.Text
                    nRow("importe") = Decimal.Parse(.txtImporte.Text)
                    nRow("comentarios") = .txtComentarios.Text
                    nRow("f_alta") = FECHA_ALTA
                    nRow("f_modi") = DBNull.Value
                    Me.dtImporte.Rows.Add(nRow)
                    ' Moves the Importe grid to the concept just entered; the tab caption is
                    ' updated from the new row count right after.
                    bsImporte.Position = bsImporte.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                    TabControl1.TabPages("TabPageImporte").Text = "Importe (" & Me.dtImporte.Rows.Count & ")"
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
    ''' Percentage variant of the same add sequence. The value goes through Decimal.Parse, so
    ''' something like "12,5" or "12.5" is accepted or rejected depending on the current culture.
    ''' </summary>
    Private Sub cmdNuevoPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdNuevoPorcentaje.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub

        If Not ValidaDatos() Then
            Exit Sub
        End If

        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        With frmPersonalConceptosFijosPorLegajoPorcentaje
            .legajo = Long.Parse(txtLegajo.Text)
            .ShowDialog()

            If Not .cancelado Then
                Dim FECHA_ALTA As Date = Date.Now
                Try
                    ' The insert and the local porcentaje column receive the same parsed Decimal.
                    ' The dialog text is parsed separately each time, but from an unchanged
                    ' string.
                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE(Long.Parse(txtLegajo.Text), Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtPorcentaje.Text), .txtComentarios.Text, FECHA_ALTA)
                    Dim nRow As DataRow = Me.dtPorcentaje.NewRow
                    nRow("codigo") = .txtCodigo.Text
                    nRow("descripcion") = .txtDescripcion.Text
                    nRow("porcentaje") = Decimal.Parse(.txtPorcentaje.Text)
                    nRow("comentarios") = .txtComentarios.Text
                    nRow("f_alta") = FECHA_ALTA
                    nRow("f_modi") = DBNull.Value
                    Me.dtPorcentaje.Rows.Add(nRow)
                    bsPorcentaje.Position = bsPorcentaje.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                    TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & Me.dtPorcentaje.Rows.Count & ")"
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
    ''' Price variant of the add sequence; it differs from the Importe handler only in the dialog,
    ''' the insert method, the precio column, and the table, binding source and tab it updates.
    ''' </summary>
    Private Sub cmdNuevoPrecio_Click(sender As Object, e As EventArgs) Handles cmdNuevoPrecio.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub

        If Not ValidaDatos() Then
            Exit Sub
        End If

        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        With frmPersonalConceptosFijosPorLegajoPrecio
            .legajo = Long.Parse(txtLegajo.Text)
            .ShowDialog()

            If Not .cancelado Then
                Dim FECHA_ALTA As Date = Date.Now
                Try
                    ' The legajo and code are parsed again here from the text boxes rather than
                    ' reused. txtLegajo hasn't changed while the modal dialog was open, so it is
                    ' the same value that was checked as active.
                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_PRECIO(Long.Parse(txtLegajo.Text), Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text, FECHA_ALTA)
                    Dim nRow As DataRow = Me.dtPrecio.NewRow
                    nRow("codigo") = .txtCodigo.Text
                    nRow("descripcion") = .txtDescripcion.Text
                    nRow("precio") = Decimal.Parse(.txtPrecio.Text)
                    nRow("comentarios") = .txtComentarios.Text
                    nRow("f_alta") = FECHA_ALTA
                    nRow("f_modi") = DBNull.Value
                    Me.dtPrecio.Rows.Add(nRow)
                    bsPrecio.Position = bsPrecio.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                    TabControl1.TabPages("TabPagePrecio").Text = "Precio (" & Me.dtPrecio.Rows.Count & ")"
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
    ''' Reloads the date-range rows for the current legajo and sets the tab caption; every Fill
    ''' method below follows this pattern for its own table and tab.
    ''' </summary>
    Private Sub FillVigencia()
        ' Clearing first keeps a reload, for example after switching legajo, from adding the new
        ' legajo's rows on top of the previous ones.
        dtVigencia.Rows.Clear()

        Using SQLConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SQLConnection.Open()
            ' The query joins each entry to CONCEPTOS to get the concept description shown in the
            ' grid, and sorts by concept code. The legajo is inserted as a parsed Long, so
            ' non-numeric text throws FormatException before any SQL is sent.
            Using SQLDataAdapter As New SqlDataAdapter("SELECT *, CONCEPTOS.DESCRIPCION FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO WHERE LEGAJO = " & Long.Parse(txtLegajo.Text) & " ORDER BY LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO", SQLConnection)
                SQLDataAdapter.Fill(dtVigencia)
            End Using
        End Using

        ' Zero rows gives the bare caption "Vigencia"; three rows gives "Vigencia (3)". The
        ' cmdNuevo handlers update the same caption after each add.
        If dtVigencia.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageVigencia").Text = "Vigencia (" & dtVigencia.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageVigencia").Text = "Vigencia"
        End If
    End Sub
    ''' <summary>
    ''' Loads the amount entries for the legajo into dtImporte, which cmdNuevoImporte_Click then
    ''' appends to.
    ''' </summary>
    Private Sub FillImporte()
        dtImporte.Rows.Clear()

        Using SQLConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SQLConnection.Open()
            Using SQLDataAdapter As New SqlDataAdapter("SELECT *, CONCEPTOS.DESCRIPCION FROM LEGAJOS_CONCEPTOS_FIJOS_IMPORTE INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO WHERE LEGAJO = " & Long.Parse(txtLegajo.Text) & " ORDER BY LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO", SQLConnection)
                SQLDataAdapter.Fill(dtImporte)
            End Using
        End Using

        If dtImporte.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageImporte").Text = "Importe"
        End If
    End Sub
    ''' <summary>
    ''' Loads the percentage entries into dtPorcentaje; its caption follows the same rule, so zero
    ''' rows shows plain "Porcentaje".
    ''' </summary>
    Private Sub FillPorcentaje()
        dtPorcentaje.Rows.Clear()

        Using SQLConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SQLConnection.Open()
            Using SQLDataAdapter As New SqlDataAdapter("SELECT *, CONCEPTOS.DESCRIPCION FROM LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO WHERE LEGAJO = " & Long.Parse(txtLegajo.Text) & " ORDER BY LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO", SQLConnection)
                SQLDataAdapter.Fill(dtPorcentaje)
            End Using
        End Using

        If dtPorcentaje.Rows.Count > 0 Then
            TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        End If
    End Sub
    ''' <summary>
    ''' Loads the price entries into dtPrecio, the table that cmdNuevoPrecio_Click adds to and that
    ''' bsPrecio positions on.
    ''' </summary>
    Private Sub FillPrecio()
        dtPrecio.Rows.Clear()

        Using SQLConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SQLConnection.Open()
            Using SQLDataAdapter As New SqlDataAdapter("SELECT *, CONCEPTOS.DESCRIPCION FROM LEGAJOS_CONCEPTOS_FIJOS_PRECIO INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO WHERE LEGAJO = " & Long.Parse(txtLegajo.Text) & " ORDER BY LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO", SQLConnection)
                SQLDataAdapter.Fill(dtPrecio)
            End Using
        End Using

        If dtPrecio.Rows.Count > 0 Then
            TabControl1.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPagePrecio").Text = "Precio"
        End If
    End Sub
    ''' <summary>
    ''' Loads the quantity entries into dtCantidad. The connection is opened explicitly and the
    ''' Using blocks close it whether or not Fill succeeds.
    ''' </summary>
    Private Sub FillCantidad()
        dtCantidad.Rows.Clear()

        Using SQLConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SQLConnection.Open()
            Using SQLDataAdapter As New SqlDataAdapter("SELECT *, CONCEPTOS.DESCRIPCION FROM LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO WHERE LEGAJO = " & Long.Parse(txtLegajo.Text) & " ORDER BY LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO", SQLConnection)
                SQLDataAdapter.Fill(dtCantidad)
            End Using
        End Using

        If dtCantidad.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
        End If
    End Sub
    ''' <summary>
    ''' Loads the Monto entries into dtMonto; the caption rule matches the other tabs.
    ''' </summary>
    Private Sub FillMonto()
        dtMonto.Rows.Clear()

        Using SQLConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SQLConnection.Open()
            Using SQLDataAdapter As New SqlDataAdapter("SELECT *, CONCEPTOS.DESCRIPCION FROM LEGAJOS_CONCEPTOS_FIJOS_MONTO INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO WHERE LEGAJO = " & Long.Parse(txtLegajo.Text) & " ORDER BY LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO", SQLConnection)
                SQLDataAdapter.Fill(dtMonto)
            End Using
        End Using

        If dtMonto.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageMonto").Text = "Monto"
        End If
    End Sub
    ''' <summary>
    ''' Loads the Incluir entries into dtIncluir and shows their count on TabPageIncluir.
    ''' </summary>
    Private Sub FillIncluir()
        dtIncluir.Rows.Clear()

        Using SQLConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SQLConnection.Open()
            Using SQLDataAdapter As New SqlDataAdapter("SELECT *, CONCEPTOS.DESCRIPCION FROM LEGAJOS_CONCEPTOS_FIJOS_INCLUIR INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO WHERE LEGAJO = " & Long.Parse(txtLegajo.Text) & " ORDER BY LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO", SQLConnection)
                SQLDataAdapter.Fill(dtIncluir)
            End Using
        End Using

        If dtIncluir.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
        End If
    End Sub
    ''' <summary>
    ''' Loads the Valido entries into dtValido; as with every Fill here, an empty result still
    ''' leaves the table cleared and the caption without a count.
    ''' </summary>
    Private Sub FillValido()
        dtValido.Rows.Clear()

        Using SQLConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SQLConnection.Open()
            Using SQLDataAdapter As New SqlDataAdapter("SELECT *, CONCEPTOS.DESCRIPCION FROM LEGAJOS_CONCEPTOS_FIJOS_VALIDO INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO WHERE LEGAJO = " & Long.Parse(txtLegajo.Text) & " ORDER BY LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO", SQLConnection)
                SQLDataAdapter.Fill(dtValido)
            End Using
        End Using

        If dtValido.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageValido").Text = "Valido"
        End If
    End Sub
    ''' <summary>
    ''' Quantity variant of the add sequence. The quantity is parsed as Decimal, so fractional
    ''' quantities can pass through to the insert.
    ''' </summary>
    Private Sub cmdNuevoCantidad_Click(sender As Object, e As EventArgs) Handles cmdNuevoCantidad.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub

        If Not ValidaDatos() Then
            Exit Sub
        End If

        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        With frmPersonalConceptosFijosPorLegajoCantidad
            .legajo = Long.Parse(txtLegajo.Text)
            .ShowDialog()

            If Not .cancelado Then
                Dim FECHA_ALTA As Date = Date.Now
                Try
                    ' The parsed cantidad is written both to the database and to the local
                    ' cantidad column; the tab count below is recomputed from dtCantidad after the
                    ' Add.
                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD(Long.Parse(txtLegajo.Text), Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text, FECHA_ALTA)
                    Dim nRow As DataRow = Me.dtCantidad.NewRow
                    nRow("codigo") = .txtCodigo.Text
                    nRow("descripcion") = .txtDescripcion.Text
                    nRow("cantidad") = Decimal.Parse(.txtCantidad.Text)
                    nRow("comentarios") = .txtComentarios.Text
                    nRow("f_alta") = FECHA_ALTA
                    nRow("f_modi") = DBNull.Value
                    Me.dtCantidad.Rows.Add(nRow)
                    bsCantidad.Position = bsCantidad.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                    TabControl1.TabPages("TabPageCantidad").Text = "Cantidad (" & Me.dtCantidad.Rows.Count & ")"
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
    ''' Monto variant of the add sequence; it ends the same way, by closing and disposing the
    ''' default dialog instance whether the save succeeded, failed or was cancelled.
    ''' </summary>
    Private Sub cmdNuevoMonto_Click(sender As Object, e As EventArgs) Handles cmdNuevoMonto.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub

        If Not ValidaDatos() Then
            Exit Sub
        End If

        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        With frmPersonalConceptosFijosPorLegajoMonto
            .legajo = Long.Parse(txtLegajo.Text)
            .ShowDialog()

            If Not .cancelado Then
                Dim FECHA_ALTA As Date = Date.Now
                Try
                    ' A failure here, such as a rejected insert or a bad number in txtMonto,
                    ' leaves dtMonto and the Monto caption unchanged, because both are only
                    ' touched after the insert returns.
                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_MONTO(Long.Parse(txtLegajo.Text), Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text, FECHA_ALTA)
                    Dim nRow As DataRow = Me.dtMonto.NewRow
                    nRow("codigo") = .txtCodigo.Text
                    nRow("descripcion") = .txtDescripcion.Text
                    nRow("monto") = Decimal.Parse(.txtMonto.Text)
                    nRow("comentarios") = .txtComentarios.Text
                    nRow("f_alta") = FECHA_ALTA
                    nRow("f_modi") = DBNull.Value
                    Me.dtMonto.Rows.Add(nRow)
                    bsMonto.Position = bsMonto.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                    TabControl1.TabPages("TabPageMonto").Text = "Monto (" & Me.dtMonto.Rows.Count & ")"
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            .Close()
            ' Disposing here means the next cmdNuevoMonto click builds a new
            ' frmPersonalConceptosFijosPorLegajoMonto with empty fields.
            .Dispose()
        End With
    End Sub
End Class
