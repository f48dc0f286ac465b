' This form edits the monthly values of one concept for one legajo. The Load handler builds eight
' DataTables that share a layout keyed by PERIODO, and each one feeds a grid through its own
' BindingSource sorted by PERIODO. Leaving txtLegajo clears the concept and the tables and then
' looks up the name. Leaving txtCodigo clears the tables and refills all eight through the Fill
' methods, so the legajo has to be entered before the code. The Nuevo handlers check the add
' permission and ValidaDatos, then open a modal entry form. For each month in the chosen range
' they insert a database row, add the same row to the local table, and then refresh that tab's
' caption and totals.
Imports BrimeLin.Module1
Imports BrareTor.Comunes
Imports QuaneVan
Imports BrimeLin

Partial Public Class frmLegajosConceptosMensualesPorLegajo
    Inherits System.Windows.Forms.Form

    Private Sub frmLegajosConceptosMensualesPorLegajo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Places the form at the top-left corner of its container or screen each time it loads.
        Me.Top = 0
        Me.Left = 0

        ' The eight tables share one layout: PERIODO, DESCRIPCION, one value column, COMENTARIOS,
        ' F_ALTA, F_MODI and USUARIO. Only the name and type of the value column differ.
        dtActivo.Columns.Add("PERIODO", GetType(String))
        dtActivo.Columns.Add("DESCRIPCION", GetType(String))
        dtActivo.Columns.Add("ACTIVO", GetType(Boolean))
        dtActivo.Columns.Add("COMENTARIOS", GetType(String))
        dtActivo.Columns.Add("F_ALTA", GetType(DateTime))
        dtActivo.Columns.Add("F_MODI", GetType(DateTime))
        dtActivo.Columns.Add("USUARIO", GetType(String))
        ' With PERIODO as the primary key, a table holds at most one row per period. Adding a
        ' second row with the same period throws a ConstraintException, and the Nuevo handlers'
        ' Catch turns that into a message box.
        dtActivo.PrimaryKey = New DataColumn() {dtActivo.Columns("PERIODO")}

        dtImporte.Columns.Add("PERIODO", GetType(String))
        dtImporte.Columns.Add("DESCRIPCION", GetType(String))
        dtImporte.Columns.Add("IMPORTE", GetType(Decimal))
        dtImporte.Columns.Add("COMENTARIOS", GetType(String))
        dtImporte.Columns.Add("F_ALTA", GetType(DateTime))
        dtImporte.Columns.Add("F_MODI", GetType(DateTime))
        dtImporte.Columns.Add("USUARIO", GetType(String))
        dtImporte.PrimaryKey = New DataColumn() {dtImporte.Columns("PERIODO")}

        dtPorcentaje.Columns.Add("PERIODO", GetType(String))
        dtPorcentaje.Columns.Add("DESCRIPCION", GetType(String))
        dtPorcentaje.Columns.Add("PORCENTAJE", GetType(Decimal))
        dtPorcentaje.Columns.Add("COMENTARIOS", GetType(String))
        dtPorcentaje.Columns.Add("F_ALTA", GetType(DateTime))
        dtPorcentaje.Columns.Add("F_MODI", GetType(DateTime))
        dtPorcentaje.Columns.Add("USUARIO", GetType(String))
        dtPorcentaje.PrimaryKey = New DataColumn() {dtPorcentaje.Columns("PERIODO")}

        dtPrecio.Columns.Add("PERIODO", GetType(String))
        dtPrecio.Columns.Add("DESCRIPCION", GetType(String))
        dtPrecio.Columns.Add("PRECIO", GetType(Decimal))
        dtPrecio.Columns.Add("COMENTARIOS", GetType(String))
        dtPrecio.Columns.Add("F_ALTA", GetType(DateTime))
        dtPrecio.Columns.Add("F_MODI", GetType(DateTime))
        dtPrecio.Columns.Add("USUARIO", GetType(String))
        dtPrecio.PrimaryKey = New DataColumn() {dtPrecio.Columns("PERIODO")}

        dtCantidad.Columns.Add("PERIODO", GetType(String))
        dtCantidad.Columns.Add("DESCRIPCION", GetType(String))
        dtCantidad.Columns.Add("CANTIDAD", GetType(Decimal))
        dtCantidad.Columns.Add("COMENTARIOS", GetType(String))
        dtCantidad.Columns.Add("F_ALTA", GetType(DateTime))
        dtCantidad.Columns.Add("F_MODI", GetType(DateTime))
        dtCantidad.Columns.Add("USUARIO", GetType(String))
        dtCantidad.PrimaryKey = New DataColumn() {dtCantidad.Columns("PERIODO")}

        dtMonto.Columns.Add("PERIODO", GetType(String))
        dtMonto.Columns.Add("DESCRIPCION", GetType(String))
        dtMonto.Columns.Add("MONTO", GetType(Decimal))
        dtMonto.Columns.Add("COMENTARIOS", GetType(String))
        dtMonto.Columns.Add("F_ALTA", GetType(DateTime))
        dtMonto.Columns.Add("F_MODI", GetType(DateTime))
        dtMonto.Columns.Add("USUARIO", GetType(String))
        dtMonto.PrimaryKey = New DataColumn() {dtMonto.Columns("PERIODO")}

        dtIncluir.Columns.Add("PERIODO", GetType(String))
        dtIncluir.Columns.Add("DESCRIPCION", GetType(String))
        dtIncluir.Columns.Add("INCLUIR", GetType(Boolean))
        dtIncluir.Columns.Add("COMENTARIOS", GetType(String))
        dtIncluir.Columns.Add("F_ALTA", GetType(DateTime))
        dtIncluir.Columns.Add("F_MODI", GetType(DateTime))
        dtIncluir.Columns.Add("USUARIO", GetType(String))
        dtIncluir.PrimaryKey = New DataColumn() {dtIncluir.Columns("PERIODO")}

        dtValido.Columns.Add("PERIODO", GetType(String))
        dtValido.Columns.Add("DESCRIPCION", GetType(String))
        dtValido.Columns.Add("VALIDO", GetType(Decimal))
        dtValido.Columns.Add("COMENTARIOS", GetType(String))
        dtValido.Columns.Add("F_ALTA", GetType(DateTime))
        dtValido.Columns.Add("F_MODI", GetType(DateTime))
        dtValido.Columns.Add("USUARIO", GetType(String))
        dtValido.PrimaryKey = New DataColumn() {dtValido.Columns("PERIODO")}

        ' Sorting by PERIODO compares strings. Periods written as a four-digit year, the separator
        ' and a two-digit month therefore sort in time order.
        bsActivo.DataSource = dtActivo
        bsActivo.Sort = "PERIODO"
        ' With AutoGenerateColumns off, each grid shows only the columns defined on it. Columns
        ' added to a table here do not show up by themselves.
        dgActivo.AutoGenerateColumns = False
        dgActivo.DataSource = bsActivo

        bsImporte.DataSource = dtImporte
        bsImporte.Sort = "PERIODO"
        dgImporte.AutoGenerateColumns = False
        dgImporte.DataSource = bsImporte

        bsPorcentaje.DataSource = dtPorcentaje
        bsPorcentaje.Sort = "PERIODO"
        dgPorcentaje.AutoGenerateColumns = False
        dgPorcentaje.DataSource = bsPorcentaje

        bsPrecio.DataSource = dtPrecio
        bsPrecio.Sort = "PERIODO"
        dgPrecio.AutoGenerateColumns = False
        dgPrecio.DataSource = bsPrecio

        bsCantidad.DataSource = dtCantidad
        bsCantidad.Sort = "PERIODO"
        dgCantidad.AutoGenerateColumns = False
        dgCantidad.DataSource = bsCantidad

        bsMonto.DataSource = dtMonto
        bsMonto.Sort = "PERIODO"
        dgMonto.AutoGenerateColumns = False
        dgMonto.DataSource = bsMonto

        bsIncluir.DataSource = dtIncluir
        bsIncluir.Sort = "PERIODO"
        dgIncluir.AutoGenerateColumns = False
        dgIncluir.DataSource = bsIncluir

        bsValido.DataSource = dtValido
        bsValido.Sort = "PERIODO"
        dgValido.AutoGenerateColumns = False
        dgValido.DataSource = bsValido
    End Sub

    ''' <summary>
    ''' Selecting all the text on focus means the next typed number replaces the old legajo instead
    ''' of being appended to it.
    ''' </summary>
    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    ''' <summary>
    ''' F3 calls the legajo search button's Click handler directly and passes the KeyEventArgs along
    ''' as its EventArgs.
    ''' </summary>
    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Keystroke handling goes to the shared KeyPressed helper in its Entero mode.
    ''' </summary>
    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Any concept data shown belongs to the previous legajo, so leaving this box clears the code,
    ''' the description, the tables and the name. This happens even when the number did not change.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        Me.txtCodigo.Text = ""
        Me.txtDescripcion.Text = ""
        Limpiar()

        Me.txtNombre.Text = ""

        ' TryParse throws its result away here, so the text is parsed again on the next line.
        ' Empty or non-numeric text leaves txtNombre blank.
        If Long.TryParse(txtLegajo.Text, Nothing) Then
            Me.txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(Me.txtLegajo.Text))
        End If
    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarConcepto_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Leaving the code box always clears the tables first, so the grids never mix rows from two
    ''' concepts.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        Limpiar()
        Me.txtDescripcion.Text = ""

        ' The tables are refilled only when the code parses as an Integer. A value outside the
        ' Integer range, or empty text, leaves all eight tables empty and the description blank.
        If Integer.TryParse(Me.txtCodigo.Text, Nothing) Then
            Me.txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(Me.txtCodigo.Text))
            FillActivo()
            FillImporte()
            FillPorcentaje()
            FillPrecio()
            FillCantidad()
            FillMonto()
            FillIncluir()
            FillValido()
        End If
    End Sub

    ''' <summary>
    ''' Empties the eight tables and resets each tab caption to its plain name, dropping any row
    ''' count. It then recalculates every total, so the totals match the now-empty tables. The rows
    ''' must be cleared before the totals are computed.
    ''' </summary>
    Private Sub Limpiar()
        dtActivo.Rows.Clear()

        dtImporte.Rows.Clear()
        dtPorcentaje.Rows.Clear()
        dtPrecio.Rows.Clear()
        dtCantidad.Rows.Clear()
        dtMonto.Rows.Clear()
        dtIncluir.Rows.Clear()
        dtValido.Rows.Clear()

        Me.TabControl1.TabPages("TabPageActivo").Text = "Activo"
        Me.TabControl1.TabPages("TabPageImporte").Text = "Importe"
        Me.TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        Me.TabControl1.TabPages("TabPagePrecio").Text = "Precio"
        Me.TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
        Me.TabControl1.TabPages("TabPageMonto").Text = "Monto"
        Me.TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
        Me.TabControl1.TabPages("TabPageValido").Text = "Valido"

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
    ''' Adding needs the add permission for USUARIO on the shown module path, and ValidaDatos must
    ''' also pass. If either check fails, nothing is shown and nothing is saved.
    ''' </summary>
    Private Sub cmdNuevoImporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevoImporte.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            If ValidaDatos() Then
                ' Using the form's class name inside With refers to its Visual Basic default
                ' instance. The legajo and code are set on it before it is shown modally.
                With frmLegajosConceptosMensualesPorLegajoImporte
                    .legajo = Long.Parse(Me.txtLegajo.Text)
                    .codigo = Integer.Parse(Me.txtCodigo.Text)

                    .ShowDialog()

                    If Not .cancelado Then
                        Try
                            ' The timestamp is taken once, so every month saved by this click gets
                            ' the same F_ALTA.
                            Dim fechaAlta As DateTime = Date.Now
                            Dim desdeAnio As Short = GetAnioPeriodo(.txtDesde.Text)
                            Dim desdeMes As Short = GetMesPeriodo(.txtDesde.Text)
                            Dim hastaAnio As Short = GetAnioPeriodo(.txtHasta.Text)
                            Dim hastaMes As Short = GetMesPeriodo(.txtHasta.Text)

                            ' DateDiff counts calendar months between the first day of each
                            ' period, and adding 1 includes both ends. For example, from month 11
                            ' to month 2 of the next year gives 3, plus 1, so 4 months. If Hasta
                            ' comes before Desde the count is zero or negative, the loop does not
                            ' run, and the success message still appears.
                            Dim cantidadMeses As Integer = DateDiff(DateInterval.Month, DateSerial(desdeAnio, desdeMes, 1), DateSerial(hastaAnio, hastaMes, 1)) + 1

                            For i As Integer = 1 To cantidadMeses
                                ' DateSerial rolls extra months into the next year. With desdeMes
                                ' 11 and i = 3, month 13 becomes month 1 of the following year.
                                Dim anio As Short = DateSerial(desdeAnio, desdeMes + i - 1, 1).Year
                                Dim mes As Short = DateSerial(desdeAnio, desdeMes + i - 1, 1).Month

                                ' Each month is written to the database before its local row is
                                ' added. If a later month fails, the months already inserted stay
                                ' in the database and in the grid, and the Catch shows only the
                                ' error text.
                                oLEGAJOS_CONCEPTOS_MENSUALES_IMPORTE.INSERT_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE(Long.Parse(Me.txtLegajo.Text), _
                                                        anio, mes, _
                                                        Integer.Parse(Me.txtCodigo.Text), _
                                                        Decimal.Parse(.txtImporte.Text), _
                                                        .txtComentarios.Text, _
                                                        fechaAlta)

                                ' The new row is added to dtImporte by hand instead of reloading
                                ' the table, so the grid shows it straight away. USUARIO is left
                                ' unset on these rows.
                                Dim newRow As DataRow = dtImporte.NewRow()
                                ' The period is built with the same "yyyy/MM" pattern that the
                                ' Find call below uses, so the lookup matches these keys.
                                newRow("periodo") = Format(DateSerial(anio, mes, 1), "yyyy/MM")
                                newRow("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(Me.txtCodigo.Text))
                                newRow("importe") = Decimal.Parse(.txtImporte.Text)
                                newRow("comentarios") = .txtComentarios.Text
                                newRow("f_alta") = fechaAlta
                                ' A newly added row has no modification date, so F_MODI starts as
                                ' DBNull.
                                newRow("f_modi") = System.DBNull.Value
                                dtImporte.Rows.Add(newRow)
                            Next

                            ' Moves the grid's current row to the first month added. Find searches
                            ' the BindingSource on PERIODO, which is the sorted key.
                            bsImporte.Position = bsImporte.Find("PERIODO", Format(DateSerial(desdeAnio, desdeMes, 1), "yyyy/MM"))

                            ' The caption counts every row in dtImporte, including rows loaded
                            ' earlier, not only the months just added.
                            Me.TabControl1.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
                            MuestraTotalesImporte()

                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If

                    ' The entry form is closed and disposed whether the user saved or cancelled.
                    ' The next click then works with a fresh default instance instead of one
                    ' holding old field values.
                    .Close()
                    .Dispose()
                End With
            Else
                Return
            End If
        Else
            Return
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the Importe handler. The value is read from txtPorcentaje, sent to the
    ''' PORCENTAJE insert, and mirrored into dtPorcentaje.
    ''' </summary>
    Private Sub cmdNuevoPorcentaje_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevoPorcentaje.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            If ValidaDatos() Then
                With frmLegajosConceptosMensualesPorLegajoPorcentaje
                    .legajo = Long.Parse(Me.txtLegajo.Text)
                    .codigo = Integer.Parse(Me.txtCodigo.Text)

                    .ShowDialog()

                    If Not .cancelado Then
                        Try
                            ' One timestamp is shared by all months of this save.
                            Dim fechaAlta As DateTime = Date.Now
                            Dim desdeAnio As Short = GetAnioPeriodo(.txtDesde.Text)
                            Dim desdeMes As Short = GetMesPeriodo(.txtDesde.Text)
                            Dim hastaAnio As Short = GetAnioPeriodo(.txtHasta.Text)
                            Dim hastaMes As Short = GetMesPeriodo(.txtHasta.Text)

                            ' This uses the same inclusive month count as the Importe handler.
                            ' From month 11 to month 2 of the next year gives 3 + 1 = 4 rows.
                            Dim cantidadMeses As Integer = DateDiff(DateInterval.Month, DateSerial(desdeAnio, desdeMes, 1), DateSerial(hastaAnio, hastaMes, 1)) + 1

                            For i As Integer = 1 To cantidadMeses
                                ' DateSerial turns month 13 into month 1 of the next year, so a
                                ' range that crosses a year end yields the correct year and month
                                ' for each row.
                                Dim anio As Short = DateSerial(desdeAnio, desdeMes + i - 1, 1).Year
                                Dim mes As Short = DateSerial(desdeAnio, desdeMes + i - 1, 1).Month

                                ' Saving the database row first means that a failure partway
                                ' through keeps the earlier months both in the database and in
                                ' dtPorcentaje.
                                oLEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE.INSERT_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE(Long.Parse(Me.txtLegajo.Text), _
                                                        anio, mes, _
                                                        Integer.Parse(Me.txtCodigo.Text), _
                                                        Decimal.Parse(.txtPorcentaje.Text), _
                                                        .txtComentarios.Text, fechaAlta)

                                Dim newRow As DataRow = dtPorcentaje.NewRow()
                                ' The "yyyy/MM" key must match the format passed to Find below, or
                                ' the grid cannot locate the first new period.
                                newRow("periodo") = Format(DateSerial(anio, mes, 1), "yyyy/MM")
                                newRow("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(Me.txtCodigo.Text))
                                newRow("porcentaje") = Decimal.Parse(.txtPorcentaje.Text)
                                newRow("comentarios") = .txtComentarios.Text
                                newRow("f_alta") = fechaAlta
                                newRow("f_modi") = System.DBNull.Value
                                dtPorcentaje.Rows.Add(newRow)
                            Next

                            ' Selects the first saved month in the Porcentaje grid.
                            bsPorcentaje.Position = bsPorcentaje.Find("PERIODO", Format(DateSerial(desdeAnio, desdeMes, 1), "yyyy/MM"))

                            ' The count in the caption covers every row in dtPorcentaje.
                            Me.TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
                            MuestraTotalesPorcentaje()

                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If

                    ' Disposing the default instance means the next Porcentaje click opens the
                    ' entry form with empty fields.
                    .Close()
                    .Dispose()
                End With
            Else
                Return
            End If
        Else
            Return
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the Importe handler. The value comes from txtPrecio and goes to the
    ''' PRECIO insert and to dtPrecio.
    ''' </summary>
    Private Sub cmdNuevoPrecio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevoPrecio.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then
            If ValidaDatos() Then
                With frmLegajosConceptosMensualesPorLegajoPrecio
                    .legajo = Long.Parse(Me.txtLegajo.Text)
                    .codigo = Integer.Parse(Me.txtCodigo.Text)

                    .ShowDialog()

                    If Not .cancelado Then
                        Try
                            ' A single F_ALTA is used for every month saved in this pass.
                            Dim fechaAlta As DateTime = Date.Now
                            Dim desdeAnio As Short = GetAnioPeriodo(.txtDesde.Text)
                            Dim desdeMes As Short = GetMesPeriodo(.txtDesde.Text)
                            Dim hastaAnio As Short = GetAnioPeriodo(.txtHasta.Text)
                            Dim hastaMes As Short = GetMesPeriodo(.txtHasta.Text)

                            ' This is an inclusive month count. Equal Desde and Hasta give 0 + 1 =
                            ' 1 row, and a reversed range gives none.
                            Dim cantidadMeses As Integer = DateDiff(DateInterval.Month, DateSerial(desdeAnio, desdeMes, 1), DateSerial(hastaAnio, hastaMes, 1)) + 1

                            For i As Integer = 1 To cantidadMeses
                                ' Month overflow past 12 rolls into the next year through
                                ' DateSerial.
                                Dim anio As Short = DateSerial(desdeAnio, desdeMes + i - 1, 1).Year
                                Dim mes As Short = DateSerial(desdeAnio, desdeMes + i - 1, 1).Month

                                ' Each month is inserted on its own, so a failure leaves the
                                ' months already written in place.
                                oLEGAJOS_CONCEPTOS_MENSUALES_PRECIO.INSERT_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO(Long.Parse(Me.txtLegajo.Text), _
                                                        anio, mes, _
                                                        Integer.Parse(Me.txtCodigo.Text), _
                                                        Decimal.Parse(.txtPrecio.Text), _
                                                        .txtComentarios.Text, fechaAlta)

                                Dim newRow As DataRow = dtPrecio.NewRow()
                                ' This key format has to match the one used by bsPrecio.Find
                                ' below.
                                newRow("periodo") = Format(DateSerial(anio, mes, 1), "yyyy/MM")
                                newRow("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(Me.txtCodigo.Text))
                                newRow("precio") = Decimal.Parse(.txtPrecio.Text)
                                newRow("comentarios") = .txtComentarios.Text
                                newRow("f_alta") = fechaAlta
                                newRow("f_modi") = System.DBNull.Value
                                ' Adding a period that is already in dtPrecio breaks the PERIODO
                                ' key and lands in the Catch after its database insert has already
                                ' run.
                                dtPrecio.Rows.Add(newRow)
                            Next

                            ' Points the Precio grid at the first month of the saved range.
                            bsPrecio.Position = bsPrecio.Find("PERIODO", Format(DateSerial(desdeAnio, desdeMes, 1), "yyyy/MM"))

                            ' The caption count reflects the whole of dtPrecio after the
                            ' additions.
                            Me.TabControl1.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
                            MuestraTotalesPrecio()

                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If

                    ' The Precio entry form is closed and disposed after every use, whether the
                    ' user saved or cancelled.
                    .Close()
                    .Dispose()
                End With
            Else
                Return
            End If
        Else
            Return
        End If
    End Sub

End Class
