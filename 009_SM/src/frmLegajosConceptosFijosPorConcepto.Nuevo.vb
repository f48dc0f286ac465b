' Lets the user view, add and delete per-employee fixed values for the concept whose code is in
' txtCodigo, with one tab per kind of value. Each FillGrid routine clears its DataTable, reloads
' it with a query filtered by that code, puts the row count in its tab caption and recalculates
' that tab's totals. Each cmdNuevo handler checks the add permission and ValidaDatos, then opens a
' modal dialog preset with the code. If the user confirms, it inserts through
' oLEGAJOS_CONCEPTOS_FIJOS and appends a matching row to the local DataTable instead of reloading.
' txtCodigo, the dt/bs table and binding-source pairs, and the tab captions are the state these
' routines share.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmLegajosConceptosFijosPorConcepto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The inner joins with LEGAJOS, CATEGORIAS, SITUACIONES_REVISTA and AREAS drop any price
    ''' record whose employee has no matching category, situation or area row, so the grid can show
    ''' fewer rows than the base table holds.
    ''' </summary>
    Private Sub FillGridPrecio()
        ' Clearing first keeps rows from a previously loaded concept from staying next to the
        ' newly filled ones.
        dtPrecio.Rows.Clear()
        Using SqlDataAdapter1 As New SqlClient.SqlDataAdapter("SELECT LEGAJOS_CONCEPTOS_FIJOS_PRECIO.*, LEGAJOS.NOMBRE, CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, AREAS.DESCRIPCION AS DESCRIPCION_AREA, LEGAJOS.FUNCION FROM LEGAJOS_CONCEPTOS_FIJOS_PRECIO INNER JOIN LEGAJOS ON LEGAJOS_CONCEPTOS_FIJOS_PRECIO.LEGAJO = LEGAJOS.LEGAJO INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LEGAJOS.CODIGO_SITUACION INNER JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA WHERE LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
            ' The concept code is passed as a parameter taken straight from the text box, so the
            ' text in txtCodigo at call time decides which rows load.
            SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
            SqlDataAdapter1.Fill(dtPrecio)
        End Using
        ' The caption shows the count only when rows exist, for example "Precio (3)" for three
        ' rows and plain "Precio" for none.
        If dtPrecio.Rows.Count > 0 Then
            TabControl1.TabPages.Item("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
        Else
            TabControl1.TabPages.Item("TabPagePrecio").Text = "Precio"
        End If
        ' Totals are recomputed after the reload so they match the rows just loaded.
        Me.MuestraTotalesPrecio()
    End Sub

    ''' <summary>
    ''' Same steps as the price loader, against the quantity table, with the SQL held in a local
    ''' variable first.
    ''' </summary>
    Private Sub FillGridCantidad()
        dtCantidad.Rows.Clear()
        ' The query adds the employee name, the category, situation and area descriptions, and
        ' FUNCION, which the local rows built in the add handlers do not fill.
        Dim sql As String = "SELECT LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.*, LEGAJOS.NOMBRE, CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, AREAS.DESCRIPCION AS DESCRIPCION_AREA, LEGAJOS.FUNCION FROM LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD INNER JOIN LEGAJOS ON LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.LEGAJO = LEGAJOS.LEGAJO INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LEGAJOS.CODIGO_SITUACION INNER JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA WHERE LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO = @CODIGO"
        Using SqlDataAdapter1 As New SqlClient.SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)
            SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
            SqlDataAdapter1.Fill(dtCantidad)
        End Using
        If dtCantidad.Rows.Count > 0 Then
            TabControl1.TabPages.Item("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
        Else
            TabControl1.TabPages.Item("TabPageCantidad").Text = "Cantidad"
        End If
        Me.MuestraTotalesCantidad()
    End Sub

    ''' <summary>
    ''' Same steps as the price loader, against the amount table and its tab and totals.
    ''' </summary>
    Private Sub FillGridMonto()
        dtMonto.Rows.Clear()
        Using SqlDataAdapter1 As New SqlClient.SqlDataAdapter("SELECT LEGAJOS_CONCEPTOS_FIJOS_MONTO.*, LEGAJOS.NOMBRE, CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, AREAS.DESCRIPCION AS DESCRIPCION_AREA, LEGAJOS.FUNCION FROM LEGAJOS_CONCEPTOS_FIJOS_MONTO INNER JOIN LEGAJOS ON LEGAJOS_CONCEPTOS_FIJOS_MONTO.LEGAJO = LEGAJOS.LEGAJO INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LEGAJOS.CODIGO_SITUACION INNER JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA WHERE LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
            SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
            SqlDataAdapter1.Fill(dtMonto)
        End Using
        If dtMonto.Rows.Count > 0 Then
            TabControl1.TabPages.Item("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
        Else
            TabControl1.TabPages.Item("TabPageMonto").Text = "Monto"
        End If
        Me.MuestraTotalesMonto()
    End Sub

    ''' <summary>
    ''' Same steps as the price loader, against the valid-flag table and its tab and totals.
    ''' </summary>
    Private Sub FillGridValido()
        dtValido.Rows.Clear()
        Using SqlDataAdapter1 As New SqlClient.SqlDataAdapter("SELECT LEGAJOS_CONCEPTOS_FIJOS_VALIDO.*, LEGAJOS.NOMBRE, CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, AREAS.DESCRIPCION AS DESCRIPCION_AREA, LEGAJOS.FUNCION FROM LEGAJOS_CONCEPTOS_FIJOS_VALIDO INNER JOIN LEGAJOS ON LEGAJOS_CONCEPTOS_FIJOS_VALIDO.LEGAJO = LEGAJOS.LEGAJO INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LEGAJOS.CODIGO_SITUACION INNER JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA WHERE LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
            SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
            SqlDataAdapter1.Fill(dtValido)
        End Using
        If dtValido.Rows.Count > 0 Then
            TabControl1.TabPages.Item("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
        Else
            TabControl1.TabPages.Item("TabPageValido").Text = "Valido"
        End If
        Me.MuestraTotalesValido()
    End Sub

    ''' <summary>
    ''' Adds a validity-period record for one employee under the current concept; unlike the other
    ''' add handlers it recalculates no totals afterward.
    ''' </summary>
    Private Sub cmdNuevoVigencia_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuevoVigencia.Click
        ' The permission check runs before ValidaDatos, so a user without add rights sees no
        ' validation messages.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        ' The dialog is used through the form's default instance, and the Dispose at the end means
        ' the next click gets a fresh instance with empty fields.
        With frmLegajosConceptosFijosPorConceptoVigencia
            ' The concept code is handed over before ShowDialog so the dialog works with the same
            ' concept as this form.
            .codigo = Integer.Parse(txtCodigo.Text)
            .ShowDialog()
            ' The dialog reports a confirmed entry by leaving cancelado False; on cancel nothing
            ' is written, but the dialog is still closed and disposed.
            If .cancelado = False Then
                Try
                    Dim fechaAlta As Date
                    ' One timestamp feeds both the database insert and the local row, so f_alta
                    ' matches in both places without a reload.
                    fechaAlta = Date.Now
                    ' The insert runs before the local row is built, so if it throws, the table is
                    ' unchanged and only the error message is shown.
                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), .txtDesde.Text, .txtHasta.Text, .txtMensaje.Text, .txtComentarios.Text, fechaAlta)
                    ' The row is built by hand from the dialog fields, with f_modi set to DBNull
                    ' because a new record has not been modified yet.
                    Dim dr As DataRow = dtVigencia.NewRow()
                    dr("legajo") = Long.Parse(.txtLegajo.Text)
                    dr("nombre") = .txtNombre.Text
                    dr("desde") = .txtDesde.Text
                    dr("hasta") = .txtHasta.Text
                    dr("mensaje") = .txtMensaje.Text
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_alta") = fechaAlta
                    dr("f_modi") = DBNull.Value
                    dtVigencia.Rows.Add(dr)
                    ' Find returns the index of the first row whose LEGAJO matches, which moves
                    ' the grid to the new record.
                    bsVigencia.Position = bsVigencia.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    ' At least one row now exists, so the caption always carries the count here.
                    TabControl1.TabPages.Item("TabPageVigencia").Text = "Vigencia (" & dtVigencia.Rows.Count & ")"
                    System.Windows.Forms.MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            ' Close and Dispose run on both the confirm and cancel paths.
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Adds an amount-type record using the same flow as the validity handler and then refreshes
    ''' the totals.
    ''' </summary>
    Private Sub cmdNuevoImporte_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuevoImporte.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        With frmLegajosConceptosFijosPorConceptoImporte
            .codigo = Integer.Parse(txtCodigo.Text)
            .ShowDialog()
            If .cancelado = False Then
                Try
                    Dim fechaAlta As Date
                    fechaAlta = Date.Now
                    ' Decimal.Parse uses the current culture; text it cannot read throws before
                    ' the insert, and the Catch shows that message.
                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE(Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtImporte.Text), .txtComentarios.Text, fechaAlta)
                    Dim dr As DataRow = dtImporte.NewRow()
                    dr("legajo") = Long.Parse(.txtLegajo.Text)
                    dr("nombre") = .txtNombre.Text
                    dr("importe") = Decimal.Parse(.txtImporte.Text)
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_alta") = fechaAlta
                    dr("f_modi") = DBNull.Value
                    dtImporte.Rows.Add(dr)
                    bsImporte.Position = bsImporte.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    TabControl1.TabPages.Item("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
                    ' Totals are recalculated because the new importe changes them.
                    Me.MuestraTotalesImporte()
                    System.Windows.Forms.MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Adds a percentage record using the same flow as the amount handler.
    ''' </summary>
    Private Sub cmdNuevoPorcentaje_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuevoPorcentaje.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        With frmLegajosConceptosFijosPorConceptoPorcentaje
            .codigo = Integer.Parse(txtCodigo.Text)
            .ShowDialog()
            If .cancelado = False Then
                Try
                    Dim fechaAlta As Date
                    fechaAlta = Date.Now
                    ' The percentage is stored as typed, so entering 12.5 stores 12.5 and not
                    ' 0.125.
                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE(Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtPorcentaje.Text), .txtComentarios.Text, fechaAlta)
                    Dim dr As DataRow = dtPorcentaje.NewRow()
                    dr("legajo") = Long.Parse(.txtLegajo.Text)
                    dr("nombre") = .txtNombre.Text
                    dr("porcentaje") = Decimal.Parse(.txtPorcentaje.Text)
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_alta") = fechaAlta
                    dr("f_modi") = DBNull.Value
                    dtPorcentaje.Rows.Add(dr)
                    bsPorcentaje.Position = bsPorcentaje.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    TabControl1.TabPages.Item("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
                    Me.MuestraTotalesPorcentaje()
                    System.Windows.Forms.MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Adds a price record for the selected employee under the current concept, following the same
    ''' flow.
    ''' </summary>
    Private Sub cmdNuevoPrecio_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuevoPrecio.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        With frmLegajosConceptosFijosPorConceptoPrecio
            .codigo = Integer.Parse(txtCodigo.Text)
            .ShowDialog()
            If .cancelado = False Then
                Try
                    Dim fechaAlta As Date
                    fechaAlta = Date.Now
                    ' Parse failures on the employee number, the code or the price all throw
                    ' before anything is written.
                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_PRECIO(Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text, fechaAlta)
                    Dim dr As DataRow = dtPrecio.NewRow()
                    dr("legajo") = Long.Parse(.txtLegajo.Text)
                    dr("nombre") = .txtNombre.Text
                    dr("precio") = Decimal.Parse(.txtPrecio.Text)
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_alta") = fechaAlta
                    dr("f_modi") = DBNull.Value
                    dtPrecio.Rows.Add(dr)
                    bsPrecio.Position = bsPrecio.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    TabControl1.TabPages.Item("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
                    Me.MuestraTotalesPrecio()
                    System.Windows.Forms.MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Adds a quantity record; the quantity is parsed as Decimal, so fractional quantities are
    ''' accepted.
    ''' </summary>
    Private Sub cmdNuevoCantidad_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuevoCantidad.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        With frmLegajosConceptosFijosPorConceptoCantidad
            .codigo = Integer.Parse(txtCodigo.Text)
            .ShowDialog()
            If .cancelado = False Then
                Try
                    Dim fechaAlta As Date
                    fechaAlta = Date.Now
                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD(Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text, fechaAlta)
                    Dim dr As DataRow = dtCantidad.NewRow()
                    dr("legajo") = Long.Parse(.txtLegajo.Text)
                    dr("nombre") = .txtNombre.Text
                    dr("cantidad") = Decimal.Parse(.txtCantidad.Text)
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_alta") = fechaAlta
                    dr("f_modi") = DBNull.Value
                    dtCantidad.Rows.Add(dr)
                    bsCantidad.Position = bsCantidad.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    TabControl1.TabPages.Item("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
                    Me.MuestraTotalesCantidad()
                    System.Windows.Forms.MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Adds a monto record using the same flow, refreshing the amount totals afterward.
    ''' </summary>
    Private Sub cmdNuevoMonto_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuevoMonto.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        With frmLegajosConceptosFijosPorConceptoMonto
            .codigo = Integer.Parse(txtCodigo.Text)
            .ShowDialog()
            If .cancelado = False Then
                Try
                    Dim fechaAlta As Date
                    fechaAlta = Date.Now
                    ' Insert first; the local row, grid position, caption and totals are updated
                    ' only when the insert succeeds.
                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_MONTO(Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text, fechaAlta)
                    Dim dr As DataRow = dtMonto.NewRow()
                    dr("legajo") = Long.Parse(.txtLegajo.Text)
                    dr("nombre") = .txtNombre.Text
                    dr("monto") = Decimal.Parse(.txtMonto.Text)
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_alta") = fechaAlta
                    dr("f_modi") = DBNull.Value
                    dtMonto.Rows.Add(dr)
                    bsMonto.Position = bsMonto.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    TabControl1.TabPages.Item("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
                    Me.MuestraTotalesMonto()
                    System.Windows.Forms.MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Adds a valid-flag record whose value comes from the selected index of txtValido, not from
    ''' its text.
    ''' </summary>
    Private Sub cmdNuevoValido_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuevoValido.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub
        If ValidaDatos() = False Then Exit Sub

        With frmLegajosConceptosFijosPorConceptoValido
            .codigo = Integer.Parse(txtCodigo.Text)
            .ShowDialog()
            If .cancelado = False Then
                Try
                    Dim fechaAlta As Date
                    fechaAlta = Date.Now
                    ' Index 1 maps to True and any other index, including 0 or -1 for no
                    ' selection, maps to False.
                    oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_VALIDO(Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), CBool(IIf(.txtValido.SelectedIndex = 1, True, False)), .txtComentarios.Text, fechaAlta)
                    Dim dr As DataRow = dtValido.NewRow()
                    dr("legajo") = Long.Parse(.txtLegajo.Text)
                    dr("nombre") = .txtNombre.Text
                    ' The local row uses the same expression so it holds the same flag as the
                    ' stored record.
                    dr("valido") = CBool(IIf(.txtValido.SelectedIndex = 1, True, False))
                    dr("comentarios") = .txtComentarios.Text
                    dr("f_alta") = fechaAlta
                    dr("f_modi") = DBNull.Value
                    dtValido.Rows.Add(dr)
                    bsValido.Position = bsValido.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                    TabControl1.TabPages.Item("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
                    Me.MuestraTotalesValido()
                    System.Windows.Forms.MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Lets the user pick a concept from a search dialog and loads its code and description into
    ''' this form.
    ''' </summary>
    Private Sub cmdBuscarConcepto_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarConcepto.Click
        With frmBuscarConceptos1
            .ShowDialog()
            If .cancelado = False Then
                txtCodigo.Text = .codigo.ToString
                ' The description is read again by code through oCONCEPTOS rather than taken from
                ' the search dialog.
                txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                txtCodigo.Focus()
                ' Focus is set on the code box and a TAB keystroke is sent, so focus leaves it as
                ' if the user had tabbed out, running whatever reacts to leaving that box.
                SendKeys.Send("{TAB}")
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Deletes the selected validity records for the current concept, one database call per
    ''' selected grid row.
    ''' </summary>
    Private Sub cmdBorrarVigencia_Click(sender As Object, e As EventArgs) Handles cmdBorrarVigencia.Click
        Dim i As Integer
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") Then Exit Sub
        ' ValidaDatos must pass, so the concept code in txtCodigo is checked before it is parsed
        ' for the deletes.
        If ValidaDatos() = False Then Exit Sub
        If dgVigencia.SelectedRows.Count = 0 Then
            System.Windows.Forms.MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The default button is No, so pressing Enter at the prompt cancels the delete.
        If MessageBox.Show("Está seguro que desea eliminar " & dgVigencia.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        ' The current row index is saved so the grid can return to about the same place after rows
        ' are removed.
        i = dgVigencia.CurrentRow.Index
        Try
            For Each row As DataGridViewRow In dgVigencia.SelectedRows
                ' Each record is identified by employee number and concept code; if one delete
                ' fails, the rows already deleted stay deleted and the loop stops.
                oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(CLng(row.Cells.Item("dgcVigenciaLegajo").Value), Integer.Parse(txtCodigo.Text))
                ' Rows.Find looks up by primary key, so dtVigencia must have its primary key set
                ' on the employee number or this call throws.
                dtVigencia.Rows.Remove(dtVigencia.Rows.Find(CLng(row.Cells.Item("dgcVigenciaLegajo").Value)))
            Next
            ' Example: with i = 4, if six rows remain, row 4 is selected again; if three remain
            ' (indexes 0 to 2), the last row, index 2, is selected instead.
            If dgVigencia.Rows.Count - 1 >= i Then
                dgVigencia.CurrentCell = dgVigencia.Rows(i).Cells(0)
            Else
                ' When every row was deleted no cell is set, because no row remains to select.
                If dgVigencia.Rows.Count > 0 Then
                    dgVigencia.CurrentCell = dgVigencia.Rows(dgVigencia.Rows.Count - 1).Cells(0)
                End If
            End If
            ' The caption drops the count when the table is empty, matching the convention used by
            ' the loaders.
            If dtVigencia.Rows.Count > 0 Then
                TabControl1.TabPages.Item("TabPageVigencia").Text = "Vigencia (" & dtVigencia.Rows.Count & ")"
            Else
                TabControl1.TabPages.Item("TabPageVigencia").Text = "Vigencia"
            End If
            System.Windows.Forms.MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' The exception text follows a fixed error line, so the user sees both what failed and
            ' why.
            System.Windows.Forms.MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
