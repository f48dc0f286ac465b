' Sets up a screen that shows the fixed concepts recorded for one legajo, split across eight
' grids. At load it gives eight in-memory tables their columns and a primary key on CODIGO, then
' binds each table to its grid through a binding source sorted by CODIGO. Leaving the legajo box
' drives the data flow: the form is cleared, the name is looked up, and, if the entry is a valid
' integer, the eight Fill methods run. F3 on the form or on the box runs the legajo search
' handler, and ValidaDatos checks that the entry is numeric and that the legajo exists.
Option Explicit On

Imports SM
Partial Public Class frmPersonalConceptosFijosPorLegajo
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The tables start with no columns. This handler must finish building them before any row is
    ''' added to them using these column names.
    ''' </summary>
    Private Sub frmPersonalConceptosFijos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts the form at the top-left corner of the screen, whatever start position the designer
        ' set.
        Me.Top = 0
        Me.Left = 0


        ' Each variable is reassigned to a new DataColumn before every Add. ADO.NET lets a
        ' DataColumn belong to only one table, so adding the same instance twice throws an
        ' ArgumentException.
        Dim columnVigencia As DataColumn
        Dim columnImporte As DataColumn
        Dim columnPorcentaje As DataColumn
        Dim columnValido As DataColumn
        Dim columnIncluir As DataColumn
        Dim columnPrecio As DataColumn
        Dim columnCantidad As DataColumn
        Dim columnMonto As DataColumn


        ' Column order sets the order shown by a generic row dump, not by the grids. The grids
        ' show only their designer columns because AutoGenerateColumns is turned off further down.
        columnVigencia = New DataColumn()
        columnVigencia.DataType = GetType(System.Int32)
        columnVigencia.ColumnName = "CODIGO"
        dtVigencia.Columns.Add(columnVigencia)

        columnVigencia = New DataColumn()
        columnVigencia.DataType = GetType(System.String)
        columnVigencia.ColumnName = "DESCRIPCION"
        dtVigencia.Columns.Add(columnVigencia)

        columnVigencia = New DataColumn()
        columnVigencia.DataType = GetType(System.String)
        ' DESDE and HASTA are typed as String rather than DateTime. Any sorting or comparison on
        ' them is text-based, so "10/01" comes before "9/01".
        columnVigencia.ColumnName = "DESDE"
        dtVigencia.Columns.Add(columnVigencia)

        columnVigencia = New DataColumn()
        columnVigencia.DataType = GetType(System.String)
        columnVigencia.ColumnName = "HASTA"
        dtVigencia.Columns.Add(columnVigencia)

        columnVigencia = New DataColumn()
        columnVigencia.DataType = GetType(System.String)
        columnVigencia.ColumnName = "MENSAJE"
        dtVigencia.Columns.Add(columnVigencia)

        columnVigencia = New DataColumn()
        columnVigencia.DataType = GetType(System.String)
        columnVigencia.ColumnName = "COMENTARIOS"
        dtVigencia.Columns.Add(columnVigencia)

        columnVigencia = New DataColumn()
        ' All eight tables end with the same four columns: COMENTARIOS, then the DateTime columns
        ' F_ALTA and F_MODI, then USUARIO. Code that copies these fields can treat all eight
        ' tables the same way.
        columnVigencia.DataType = GetType(System.DateTime)
        columnVigencia.ColumnName = "F_ALTA"
        dtVigencia.Columns.Add(columnVigencia)

        columnVigencia = New DataColumn()
        columnVigencia.DataType = GetType(System.DateTime)
        columnVigencia.ColumnName = "F_MODI"
        dtVigencia.Columns.Add(columnVigencia)

        columnVigencia = New DataColumn()
        columnVigencia.DataType = GetType(System.String)
        columnVigencia.ColumnName = "USUARIO"
        dtVigencia.Columns.Add(columnVigencia)

        ' Setting the primary key makes CODIGO unique and non-null. Adding a second row with code
        ' 5 throws a ConstraintException, and a row with no CODIGO is rejected. It also enables
        ' Rows.Find(code) lookups.
        dtVigencia.PrimaryKey = New DataColumn() {dtVigencia.Columns("CODIGO")}

        ' dtImporte, dtPorcentaje, dtPrecio, dtCantidad and dtMonto share one seven-column shape.
        ' Only the name of the third, Decimal column differs: IMPORTE, PORCENTAJE, PRECIO,
        ' CANTIDAD or MONTO.
        columnImporte = New DataColumn()
        columnImporte.DataType = GetType(System.Int32)
        columnImporte.ColumnName = "CODIGO"
        dtImporte.Columns.Add(columnImporte)

        columnImporte = New DataColumn()
        columnImporte.DataType = GetType(System.String)
        columnImporte.ColumnName = "DESCRIPCION"
        dtImporte.Columns.Add(columnImporte)

        columnImporte = New DataColumn()
        ' Decimal keeps values such as 1234.56 exact, with no binary rounding. This matters when
        ' values are summed or compared.
        columnImporte.DataType = GetType(System.Decimal)
        columnImporte.ColumnName = "IMPORTE"
        dtImporte.Columns.Add(columnImporte)

        columnImporte = New DataColumn()
        columnImporte.DataType = GetType(System.String)
        columnImporte.ColumnName = "COMENTARIOS"
        dtImporte.Columns.Add(columnImporte)

        columnImporte = New DataColumn()
        columnImporte.DataType = GetType(System.DateTime)
        columnImporte.ColumnName = "F_ALTA"
        dtImporte.Columns.Add(columnImporte)

        columnImporte = New DataColumn()
        columnImporte.DataType = GetType(System.DateTime)
        columnImporte.ColumnName = "F_MODI"
        dtImporte.Columns.Add(columnImporte)

        columnImporte = New DataColumn()
        columnImporte.DataType = GetType(System.String)
        columnImporte.ColumnName = "USUARIO"
        dtImporte.Columns.Add(columnImporte)

        dtImporte.PrimaryKey = New DataColumn() {dtImporte.Columns("CODIGO")}

        columnPorcentaje = New DataColumn()
        columnPorcentaje.DataType = GetType(System.Int32)
        columnPorcentaje.ColumnName = "CODIGO"
        dtPorcentaje.Columns.Add(columnPorcentaje)

        columnPorcentaje = New DataColumn()
        columnPorcentaje.DataType = GetType(System.String)
        columnPorcentaje.ColumnName = "DESCRIPCION"
        dtPorcentaje.Columns.Add(columnPorcentaje)

        columnPorcentaje = New DataColumn()
        columnPorcentaje.DataType = GetType(System.Decimal)
        columnPorcentaje.ColumnName = "PORCENTAJE"
        dtPorcentaje.Columns.Add(columnPorcentaje)

        columnPorcentaje = New DataColumn()
        columnPorcentaje.DataType = GetType(System.String)
        columnPorcentaje.ColumnName = "COMENTARIOS"
        dtPorcentaje.Columns.Add(columnPorcentaje)

        columnPorcentaje = New DataColumn()
        columnPorcentaje.DataType = GetType(System.DateTime)
        columnPorcentaje.ColumnName = "F_ALTA"
        dtPorcentaje.Columns.Add(columnPorcentaje)

        columnPorcentaje = New DataColumn()
        columnPorcentaje.DataType = GetType(System.DateTime)
        columnPorcentaje.ColumnName = "F_MODI"
        dtPorcentaje.Columns.Add(columnPorcentaje)

        columnPorcentaje = New DataColumn()
        columnPorcentaje.DataType = GetType(System.String)
        columnPorcentaje.ColumnName = "USUARIO"
        dtPorcentaje.Columns.Add(columnPorcentaje)

        dtPorcentaje.PrimaryKey = New DataColumn() {dtPorcentaje.Columns("CODIGO")}

        columnPrecio = New DataColumn()
        columnPrecio.DataType = GetType(System.Int32)
        columnPrecio.ColumnName = "CODIGO"
        dtPrecio.Columns.Add(columnPrecio)

        columnPrecio = New DataColumn()
        columnPrecio.DataType = GetType(System.String)
        columnPrecio.ColumnName = "DESCRIPCION"
        dtPrecio.Columns.Add(columnPrecio)

        columnPrecio = New DataColumn()
        columnPrecio.DataType = GetType(System.Decimal)
        columnPrecio.ColumnName = "PRECIO"
        dtPrecio.Columns.Add(columnPrecio)

        columnPrecio = New DataColumn()
        columnPrecio.DataType = GetType(System.String)
        columnPrecio.ColumnName = "COMENTARIOS"
        dtPrecio.Columns.Add(columnPrecio)

        columnPrecio = New DataColumn()
        columnPrecio.DataType = GetType(System.DateTime)
        columnPrecio.ColumnName = "F_ALTA"
        dtPrecio.Columns.Add(columnPrecio)

        columnPrecio = New DataColumn()
        columnPrecio.DataType = GetType(System.DateTime)
        columnPrecio.ColumnName = "F_MODI"
        dtPrecio.Columns.Add(columnPrecio)

        columnPrecio = New DataColumn()
        columnPrecio.DataType = GetType(System.String)
        columnPrecio.ColumnName = "USUARIO"
        dtPrecio.Columns.Add(columnPrecio)

        dtPrecio.PrimaryKey = New DataColumn() {dtPrecio.Columns("CODIGO")}

        columnCantidad = New DataColumn()
        columnCantidad.DataType = GetType(System.Int32)
        columnCantidad.ColumnName = "CODIGO"
        dtCantidad.Columns.Add(columnCantidad)

        columnCantidad = New DataColumn()
        columnCantidad.DataType = GetType(System.String)
        columnCantidad.ColumnName = "DESCRIPCION"
        dtCantidad.Columns.Add(columnCantidad)

        columnCantidad = New DataColumn()
        columnCantidad.DataType = GetType(System.Decimal)
        columnCantidad.ColumnName = "CANTIDAD"
        dtCantidad.Columns.Add(columnCantidad)

        columnCantidad = New DataColumn()
        columnCantidad.DataType = GetType(System.String)
        columnCantidad.ColumnName = "COMENTARIOS"
        dtCantidad.Columns.Add(columnCantidad)

        columnCantidad = New DataColumn()
        columnCantidad.DataType = GetType(System.DateTime)
        columnCantidad.ColumnName = "F_ALTA"
        dtCantidad.Columns.Add(columnCantidad)

        columnCantidad = New DataColumn()
        columnCantidad.DataType = GetType(System.DateTime)
        columnCantidad.ColumnName = "F_MODI"
        dtCantidad.Columns.Add(columnCantidad)

        columnCantidad = New DataColumn()
        columnCantidad.DataType = GetType(System.String)
        columnCantidad.ColumnName = "USUARIO"
        dtCantidad.Columns.Add(columnCantidad)

        dtCantidad.PrimaryKey = New DataColumn() {dtCantidad.Columns("CODIGO")}

        columnMonto = New DataColumn()
        columnMonto.DataType = GetType(System.Int32)
        columnMonto.ColumnName = "CODIGO"
        dtMonto.Columns.Add(columnMonto)

        columnMonto = New DataColumn()
        columnMonto.DataType = GetType(System.String)
        columnMonto.ColumnName = "DESCRIPCION"
        dtMonto.Columns.Add(columnMonto)

        columnMonto = New DataColumn()
        columnMonto.DataType = GetType(System.Decimal)
        columnMonto.ColumnName = "MONTO"
        dtMonto.Columns.Add(columnMonto)

        columnMonto = New DataColumn()
        columnMonto.DataType = GetType(System.String)
        columnMonto.ColumnName = "COMENTARIOS"
        dtMonto.Columns.Add(columnMonto)

        columnMonto = New DataColumn()
        columnMonto.DataType = GetType(System.DateTime)
        columnMonto.ColumnName = "F_ALTA"
        dtMonto.Columns.Add(columnMonto)

        columnMonto = New DataColumn()
        columnMonto.DataType = GetType(System.DateTime)
        columnMonto.ColumnName = "F_MODI"
        dtMonto.Columns.Add(columnMonto)

        columnMonto = New DataColumn()
        columnMonto.DataType = GetType(System.String)
        columnMonto.ColumnName = "USUARIO"
        dtMonto.Columns.Add(columnMonto)

        dtMonto.PrimaryKey = New DataColumn() {dtMonto.Columns("CODIGO")}

        ' dtIncluir and dtValido replace the Decimal column with a Boolean one. A row that never
        ' sets INCLUIR holds DBNull, not False, so readers must check for DBNull before casting.
        columnIncluir = New DataColumn()
        columnIncluir.DataType = GetType(System.Int32)
        columnIncluir.ColumnName = "CODIGO"
        dtIncluir.Columns.Add(columnIncluir)

        columnIncluir = New DataColumn()
        columnIncluir.DataType = GetType(System.String)
        columnIncluir.ColumnName = "DESCRIPCION"
        dtIncluir.Columns.Add(columnIncluir)

        columnIncluir = New DataColumn()
        columnIncluir.DataType = GetType(System.Boolean)
        columnIncluir.ColumnName = "INCLUIR"
        dtIncluir.Columns.Add(columnIncluir)

        columnIncluir = New DataColumn()
        columnIncluir.DataType = GetType(System.String)
        columnIncluir.ColumnName = "COMENTARIOS"
        dtIncluir.Columns.Add(columnIncluir)

        columnIncluir = New DataColumn()
        columnIncluir.DataType = GetType(System.DateTime)
        columnIncluir.ColumnName = "F_ALTA"
        dtIncluir.Columns.Add(columnIncluir)

        columnIncluir = New DataColumn()
        columnIncluir.DataType = GetType(System.DateTime)
        columnIncluir.ColumnName = "F_MODI"
        dtIncluir.Columns.Add(columnIncluir)

        columnIncluir = New DataColumn()
        columnIncluir.DataType = GetType(System.String)
        columnIncluir.ColumnName = "USUARIO"
        dtIncluir.Columns.Add(columnIncluir)

        dtIncluir.PrimaryKey = New DataColumn() {dtIncluir.Columns("CODIGO")}

        ' Same layout as dtIncluir, with the flag column named VALIDO.
        columnValido = New DataColumn()
        columnValido.DataType = GetType(System.Int32)
        columnValido.ColumnName = "CODIGO"
        dtValido.Columns.Add(columnValido)

        columnValido = New DataColumn()
        columnValido.DataType = GetType(System.String)
        columnValido.ColumnName = "DESCRIPCION"
        dtValido.Columns.Add(columnValido)

        columnValido = New DataColumn()
        columnValido.DataType = GetType(System.Boolean)
        columnValido.ColumnName = "VALIDO"
        dtValido.Columns.Add(columnValido)

        columnValido = New DataColumn()
        columnValido.DataType = GetType(System.String)
        columnValido.ColumnName = "COMENTARIOS"
        dtValido.Columns.Add(columnValido)

        columnValido = New DataColumn()
        columnValido.DataType = GetType(System.DateTime)
        columnValido.ColumnName = "F_ALTA"
        dtValido.Columns.Add(columnValido)

        columnValido = New DataColumn()
        columnValido.DataType = GetType(System.DateTime)
        columnValido.ColumnName = "F_MODI"
        dtValido.Columns.Add(columnValido)

        columnValido = New DataColumn()
        columnValido.DataType = GetType(System.String)
        columnValido.ColumnName = "USUARIO"
        dtValido.Columns.Add(columnValido)

        dtValido.PrimaryKey = New DataColumn() {dtValido.Columns("CODIGO")}

        ' Sorting the binding source by CODIGO fixes the display order. Rows added with codes 30,
        ' 10 and 20 appear as 10, 20, 30, whatever order the Fill methods add them in.
        bsVigencia.DataSource = dtVigencia
        bsVigencia.Sort = "CODIGO"
        ' AutoGenerateColumns is turned off before DataSource is assigned, because binding with it
        ' still on would add a grid column for every table column. A new table column therefore
        ' shows up only after a grid column with a matching DataPropertyName is added.
        dgVigencia.AutoGenerateColumns = False
        dgVigencia.DataSource = bsVigencia

        ' The same three steps repeat for each of the other seven tables. Each grid is bound
        ' through its own binding source, so each keeps its own current row and sort.
        bsImporte.DataSource = dtImporte
        bsImporte.Sort = "CODIGO"
        dgImporte.AutoGenerateColumns = False
        dgImporte.DataSource = bsImporte

        bsPorcentaje.DataSource = dtPorcentaje
        bsPorcentaje.Sort = "CODIGO"
        dgPorcentaje.AutoGenerateColumns = False
        dgPorcentaje.DataSource = bsPorcentaje

        bsPrecio.DataSource = dtPrecio
        bsPrecio.Sort = "CODIGO"
        dgPrecio.AutoGenerateColumns = False
        dgPrecio.DataSource = bsPrecio

        bsCantidad.DataSource = dtCantidad
        bsCantidad.Sort = "CODIGO"
        dgCantidad.AutoGenerateColumns = False
        dgCantidad.DataSource = bsCantidad

        bsMonto.DataSource = dtMonto
        bsMonto.Sort = "CODIGO"
        dgMonto.AutoGenerateColumns = False
        dgMonto.DataSource = bsMonto

        bsIncluir.DataSource = dtIncluir
        bsIncluir.Sort = "CODIGO"
        dgIncluir.AutoGenerateColumns = False
        dgIncluir.DataSource = bsIncluir

        bsValido.DataSource = dtValido
        bsValido.Sort = "CODIGO"
        dgValido.AutoGenerateColumns = False
        dgValido.DataSource = bsValido
    End Sub

    ''' <summary>
    ''' The handler passes the KeyEventArgs on as the EventArgs of the click handler. That handler
    ''' therefore receives the form, not a button, as sender.
    ''' </summary>
    Private Sub frmPersonalConceptosFijosPorLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Selecting the whole entry on focus means the next keystroke replaces the previous legajo
    ''' instead of adding to it.
    ''' </summary>
    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    ''' <summary>
    ''' Repeats the F3 check so the shortcut also works while the legajo box has the focus. Here the
    ''' sender passed on is the textbox.
    ''' </summary>
    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The filter works per key, so the LostFocus and ValidaDatos parse checks are still the final
    ''' test of the entry.
    ''' </summary>
    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        ' KeyPress is not raised for pasted text, so the entry is still tested with Long.TryParse
        ' before it is used.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Every time focus leaves the box, all grids and the name are cleared first, and all eight
    ''' tables are then reloaded. An empty or non-numeric entry leaves the form blank, and leaving
    ''' the box again with the same number reloads everything.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        Limpiar()
        txtNombre.Text = ""
        Dim legajo As Long
        ' Long.TryParse uses the default integer style, which allows surrounding spaces and a
        ' leading sign. " 123 " loads legajo 123, "-5" is accepted as -5, and "12a" or "" only
        ' clears the form.
        If Long.TryParse(txtLegajo.Text, legajo) Then
            ' The name is requested without first checking that the legajo exists. The existence
            ' check is done only in ValidaDatos.
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            ' The eight Fill methods run one after another, each after the name lookup. If one of
            ' them throws, the grids after it stay empty, because Limpiar has already cleared
            ' them.
            FillVigencia()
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
    ''' Runs two checks in order and stops at the first failure. That failure shows an error box,
    ''' returns focus to the legajo box and returns False. True is returned only when the entry
    ''' parses and the legajo exists.
    ''' </summary>
    Private Function ValidaDatos() As Boolean

        Dim legajo As Long
        ' The parse check comes first, so EXISTE is only ever called with a value that Long.Parse
        ' accepts.
        If Not Long.TryParse(txtLegajo.Text, legajo) Then
            MessageBox.Show("Legajo inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Focus raises GotFocus, which selects the bad entry ready to be retyped. The next
            ' time focus leaves the box, LostFocus clears the form and reloads it again.
            txtLegajo.Focus()
            ValidaDatos = False
            Exit Function
        End If
        ' A number can parse and still be unknown. For example, 99999 passes the first check but
        ' fails here if EXISTE returns False.
        If Not oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            ValidaDatos = False
            Exit Function
        End If

        ' Reached only when both checks have passed. The result is returned by assigning to the
        ' function name, with no Return statement.
        ValidaDatos = True
    End Function

End Class
