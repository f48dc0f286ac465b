' Lets the user set optional from/to ranges for category, situation and area codes, then loads the
' active LEGAJOS records inside those ranges. The matching records are shown, all checked, in
' frmBuscarGrupoLegajos2 so the user can confirm them. The checked legajo numbers are returned in
' dtLegajos, and cancelado is set to False. Each code box selects its text on focus, passes
' keystrokes to KeyPressed, and shows its description when it loses focus. F3 or the matching
' search button opens a lookup dialog. The form hides rather than closes, so the caller reads
' cancelado and dtLegajos after it returns.
Imports System.Data.SqlClient
Imports BrimeLin
Public Class frmBuscarGrupoLegajos1
    '============== PROPIEDADES 
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Holds one Long column, LEGAJO, with one row per checked record. cmdAceptar_Click clears it
    ''' and refills it only after the second form is confirmed.
    ''' </summary>
    Public dtLegajos As New DataTable
    Private Sub frmLegajosConceptosFijosPorConcepto_agregar_grupo1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The column exists only after Load has run, and the row writes in cmdAceptar_Click depend
        ' on it. Those writes use "legajo", which still resolves here because DataTable column
        ' lookup ignores case when there is no exact match.
        dtLegajos.Columns.Add("LEGAJO", GetType(Long))
    End Sub
    Private Sub txtCodigo_categoria_desde_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_categoria_desde.LostFocus
        ' Clearing the description first means a blank or unparseable code leaves it empty instead
        ' of showing the previous one.
        txtDescripcion_categoria_desde.Text = ""
        Dim codigo As Integer
        ' Category codes are parsed as Integer, matching the Integer keys of dcategorias. For
        ' example, "12" looks up category 12, while "" or "x" leaves the description blank.
        If Integer.TryParse(txtCodigo_categoria_desde.Text, codigo) Then
            txtDescripcion_categoria_desde.Text = oCATEGORIAS.SELECT_DESCRIPCION(codigo)
        End If
    End Sub
    Private Sub txtCodigo_categoria_hasta_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_categoria_hasta.LostFocus
        txtDescripcion_categoria_hasta.Text = ""
        Dim codigo As Integer
        If Integer.TryParse(txtCodigo_categoria_hasta.Text, codigo) Then
            txtDescripcion_categoria_hasta.Text = oCATEGORIAS.SELECT_DESCRIPCION(codigo)
        End If
    End Sub
    Private Sub txtCodigo_categoria_desde_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo_categoria_desde.GotFocus
        txtCodigo_categoria_desde.SelectAll()
    End Sub
    Private Sub txtCodigo_categoria_desde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_categoria_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtCodigo_categoria_hasta_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo_categoria_hasta.GotFocus
        txtCodigo_categoria_hasta.SelectAll()
    End Sub
    Private Sub txtCodigo_categoria_hasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_categoria_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtCodigo_categoria_hasta_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo_categoria_hasta.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' Marking the key handled stops the text box from processing F3 further. The search
            ' button's handler is then reused, with the KeyEventArgs passed as plain EventArgs.
            e.Handled = True
            cmdBuscarCategoriaHasta_Click(sender, e)
        End If
    End Sub
    Private Sub txtCodigo_categoria_desde_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo_categoria_desde.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarCategoriaDesde_Click(sender, e)
        End If
    End Sub
    Private Sub cmdBuscarCategoriaDesde_Click(sender As Object, e As EventArgs) Handles cmdBuscarCategoriaDesde.Click
        ' Uses the default instance of frmBuscarCategoria1. Because it is disposed afterwards, the
        ' next access creates a fresh instance.
        With frmBuscarCategoria1
            .ShowDialog()
            ' If the lookup is cancelled, the code box and its description keep their current
            ' values.
            If Not .Cancelado Then
                txtCodigo_categoria_desde.Text = .Codigo.ToString
                ' Setting Text in code does not fire LostFocus, so the description is looked up
                ' here directly.
                txtDescripcion_categoria_desde.Text = oCATEGORIAS.SELECT_DESCRIPCION(.Codigo)
                ' Moves focus back to the filled box so editing can continue from it.
                txtCodigo_categoria_desde.Focus()
            End If
            .Dispose()
        End With
    End Sub
    Private Sub cmdBuscarCategoriaHasta_Click(sender As Object, e As EventArgs) Handles cmdBuscarCategoriaHasta.Click
        With frmBuscarCategoria1
            .ShowDialog()
            If Not .Cancelado Then
                txtCodigo_categoria_hasta.Text = .Codigo.ToString
                txtDescripcion_categoria_hasta.Text = oCATEGORIAS.SELECT_DESCRIPCION(.Codigo)
                txtCodigo_categoria_hasta.Focus()
            End If
            ' Disposed on both the accepted and the cancelled path.
            .Dispose()
        End With
    End Sub
    Private Sub txtCodigo_situacion_desde_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_situacion_desde.LostFocus
        txtDescripcion_situacion_desde.Text = ""
        ' Situation codes are parsed as Short, matching the Short keys of dsituaciones. Text above
        ' 32767 fails the parse and leaves the description blank.
        Dim codigo As Short
        If Short.TryParse(txtCodigo_situacion_desde.Text, codigo) Then
            txtDescripcion_situacion_desde.Text = oSITUACIONES_REVISTA.SELECT_SITUACIONES_REVISTA_DESCRIPCION(codigo)
        End If
    End Sub
    Private Sub txtCodigo_situacion_hasta_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_situacion_hasta.LostFocus
        txtDescripcion_situacion_hasta.Text = ""
        Dim codigo As Short
        If Short.TryParse(txtCodigo_situacion_hasta.Text, codigo) Then
            txtDescripcion_situacion_hasta.Text = oSITUACIONES_REVISTA.SELECT_SITUACIONES_REVISTA_DESCRIPCION(codigo)
        End If
    End Sub
    Private Sub txtCodigo_situacion_desde_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo_situacion_desde.GotFocus
        txtCodigo_situacion_desde.SelectAll()
    End Sub
    Private Sub txtCodigo_situacion_desde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_situacion_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtCodigo_situacion_hasta_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo_situacion_hasta.GotFocus
        txtCodigo_situacion_hasta.SelectAll()
    End Sub
    Private Sub txtCodigo_situacion_hasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_situacion_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtCodigo_situacion_hasta_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo_situacion_hasta.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarSituacionHasta_Click(sender, e)
        End If
    End Sub
    Private Sub txtCodigo_situacion_desde_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo_situacion_desde.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarSituacionDesde_Click(sender, e)
        End If
    End Sub
    Private Sub cmdBuscarSituacionDesde_Click(sender As Object, e As EventArgs) Handles cmdBuscarSituacionDesde.Click
        ' Same flow as the category lookup, but it fills the situation "desde" box from
        ' frmBuscarSituacion1.
        With frmBuscarSituacion1
            .ShowDialog()
            If Not .Cancelado Then
                txtCodigo_situacion_desde.Text = .Codigo.ToString
                txtDescripcion_situacion_desde.Text = oSITUACIONES_REVISTA.SELECT_SITUACIONES_REVISTA_DESCRIPCION(.Codigo)
                txtCodigo_situacion_desde.Focus()
            End If
            .Dispose()
        End With
    End Sub
    Private Sub cmdBuscarSituacionHasta_Click(sender As Object, e As EventArgs) Handles cmdBuscarSituacionHasta.Click
        With frmBuscarSituacion1
            .ShowDialog()
            If Not .Cancelado Then
                txtCodigo_situacion_hasta.Text = .Codigo.ToString
                txtDescripcion_situacion_hasta.Text = oSITUACIONES_REVISTA.SELECT_SITUACIONES_REVISTA_DESCRIPCION(.Codigo)
                txtCodigo_situacion_hasta.Focus()
            End If
            .Dispose()
        End With
    End Sub
    Private Sub txtCodigo_area_desde_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo_area_desde.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            ' F3 in the area box opens the area lookup, the same as clicking its button.
            cmdBuscarAreaDesde_Click(sender, e)
        End If
    End Sub
    Private Sub txtCodigo_area_desde_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_area_desde.LostFocus
        txtDescripcion_area_desde.Text = ""
        Dim codigo As Short
        ' Area codes are also parsed as Short, matching the keys of dareas.
        If Short.TryParse(txtCodigo_area_desde.Text, codigo) Then
            txtDescripcion_area_desde.Text = oAREAS.SELECT_DESCRIPCION(codigo)
        End If
    End Sub
    Private Sub txtCodigo_area_hasta_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo_area_hasta.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarAreaHasta_Click(sender, e)
        End If
    End Sub
    Private Sub txtCodigo_area_hasta_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo_area_hasta.LostFocus
        txtDescripcion_area_hasta.Text = ""
        Dim codigo As Short
        If Short.TryParse(txtCodigo_area_hasta.Text, codigo) Then
            txtDescripcion_area_hasta.Text = oAREAS.SELECT_DESCRIPCION(codigo)
        End If
    End Sub
    Private Sub txtCodigo_area_desde_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo_area_desde.GotFocus
        txtCodigo_area_desde.SelectAll()
    End Sub
    ''' <summary>
    ''' Despite its name, this handler is attached to the area "desde" box.
    ''' </summary>
    Private Sub txtCodigo_desde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_area_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtCodigo_area_hasta_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo_area_hasta.GotFocus
        txtCodigo_area_hasta.SelectAll()
    End Sub
    Private Sub txtCodigo_area_hasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_area_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub cmdBuscarAreaDesde_Click(sender As Object, e As EventArgs) Handles cmdBuscarAreaDesde.Click
        ' Fills the area "desde" box and its description from frmBuscarArea1 unless that dialog is
        ' cancelled.
        With frmBuscarArea1
            .ShowDialog()
            If Not .Cancelado Then
                txtCodigo_area_desde.Text = .Codigo.ToString
                txtDescripcion_area_desde.Text = oAREAS.SELECT_DESCRIPCION(.Codigo)
                txtCodigo_area_desde.Focus()
            End If
            .Dispose()
        End With
    End Sub
    Private Sub cmdBuscarAreaHasta_Click(sender As Object, e As EventArgs) Handles cmdBuscarAreaHasta.Click
        With frmBuscarArea1
            .ShowDialog()
            If Not .Cancelado Then
                txtCodigo_area_hasta.Text = .Codigo.ToString
                txtDescripcion_area_hasta.Text = oAREAS.SELECT_DESCRIPCION(.Codigo)
                txtCodigo_area_hasta.Focus()
            End If
            .Dispose()
        End With
    End Sub
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' An empty box means no bound on that side. A non-empty box must pass IsNumeric; the first
        ' one that fails shows an error, takes focus and stops the search before any query runs.
        If txtCodigo_categoria_desde.Text <> "" Then
            If Not IsNumeric(txtCodigo_categoria_desde.Text) Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo_categoria_desde.Focus()
                Exit Sub
            End If
        End If
        If txtCodigo_categoria_hasta.Text <> "" Then
            If Not IsNumeric(txtCodigo_categoria_hasta.Text) Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo_categoria_hasta.Focus()
                Exit Sub
            End If
        End If
        If txtCodigo_situacion_desde.Text <> "" Then
            If Not IsNumeric(txtCodigo_situacion_desde.Text) Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo_situacion_desde.Focus()
                Exit Sub
            End If
        End If
        If txtCodigo_situacion_hasta.Text <> "" Then
            If Not IsNumeric(txtCodigo_situacion_hasta.Text) Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo_situacion_hasta.Focus()
                Exit Sub
            End If
        End If
        If txtCodigo_area_desde.Text <> "" Then
            If Not IsNumeric(txtCodigo_area_desde.Text) Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo_area_desde.Focus()
                Exit Sub
            End If
        End If
        If txtCodigo_area_hasta.Text <> "" Then
            If Not IsNumeric(txtCodigo_area_hasta.Text) Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo_area_hasta.Focus()
                Exit Sub
            End If
        End If

        ' The clause starts with ACTIVO = 1 so each bound can be appended with AND. For example,
        ' category desde 3 plus area hasta 10 gives " ACTIVO = 1 AND CODIGO_CATEGORIA >=
        ' @categoria_desde AND CODIGO_AREA <= @area_hasta" with two parameters.
        Dim sql As String = " ACTIVO = 1"
        Dim parametros As New List(Of SqlParameter)

        If txtCodigo_categoria_desde.Text <> "" Then
            sql = sql & " AND CODIGO_CATEGORIA >= @categoria_desde"
            ' Only the placeholder name goes into the SQL text; the typed value travels as a
            ' parameter. CDec converts the text that passed IsNumeric to Decimal, so "1.5" becomes
            ' 1.5.
            parametros.Add(New SqlParameter("@categoria_desde", CObj(CDec(txtCodigo_categoria_desde.Text))))
        End If
        If txtCodigo_categoria_hasta.Text <> "" Then
            sql = sql & " AND CODIGO_CATEGORIA <= @categoria_hasta"
            parametros.Add(New SqlParameter("@categoria_hasta", CObj(CDec(txtCodigo_categoria_hasta.Text))))
        End If
        If txtCodigo_situacion_desde.Text <> "" Then
            sql = sql & " AND CODIGO_SITUACION >= @situacion_desde"
            parametros.Add(New SqlParameter("@situacion_desde", CObj(CDec(txtCodigo_situacion_desde.Text))))
        End If
        If txtCodigo_situacion_hasta.Text <> "" Then
            sql = sql & " AND CODIGO_SITUACION <= @situacion_hasta"
            parametros.Add(New SqlParameter("@situacion_hasta", CObj(CDec(txtCodigo_situacion_hasta.Text))))
        End If
        If txtCodigo_area_desde.Text <> "" Then
            sql = sql & " AND CODIGO_AREA >= @area_desde"
            parametros.Add(New SqlParameter("@area_desde", CObj(CDec(txtCodigo_area_desde.Text))))
        End If
        If txtCodigo_area_hasta.Text <> "" Then
            sql = sql & " AND CODIGO_AREA <= @area_hasta"
            parametros.Add(New SqlParameter("@area_hasta", CObj(CDec(txtCodigo_area_hasta.Text))))
        End If

        Dim dt As New DataTable

        Cursor = Cursors.WaitCursor
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Records are ordered by NOMBRE, so the second form lists them alphabetically.
            Using da As New SqlDataAdapter("SELECT * FROM LEGAJOS WHERE " & sql & " ORDER BY NOMBRE", cn)
                ' The parameter list always matches the placeholders added above, because each one
                ' was added in the same branch as its condition.
                da.SelectCommand.Parameters.AddRange(parametros.ToArray)
                da.Fill(dt)
            End Using
        End Using
        Cursor = Cursors.Default

        ' When nothing matches, the message is shown, this form stays open to change the ranges,
        ' and dtLegajos is left as it was.
        If dt.Rows.Count > 0 Then
            With frmBuscarGrupoLegajos2
                Dim it As ListViewItem
                Cursor = Cursors.WaitCursor
                ' Each catalog is read once into a dictionary, so a row lookup is an in-memory
                ' search rather than a query per record. Each record's code must exist in its
                ' catalog, or the lookups below will not find a key.
                Dim dcategorias = oCATEGORIAS.SELECT_ALL.AsEnumerable.ToDictionary(Function(r As DataRow) CInt(r("codigo")), Function(r As DataRow) r("descripcion").ToString)
                Dim dsituaciones = oSITUACIONES_REVISTA.SELECT_ALL.AsEnumerable.ToDictionary(Function(r As DataRow) CShort(r("codigo")), Function(r As DataRow) r("descripcion").ToString)
                Dim dareas = oAREAS.SELECT_ALL.AsEnumerable.ToDictionary(Function(r As DataRow) CShort(r("codigo")), Function(r As DataRow) r("descripcion").ToString)
                For Each row As DataRow In dt.Rows
                    ' The item text is left empty, so the subitems line up as 1 legajo, 2 nombre,
                    ' 3 categoría, 4 situación and 5 área. Reading the selection back depends on
                    ' that layout.
                    it = frmBuscarGrupoLegajos2.lv.Items.Add("")
                    it.SubItems.Add(row("legajo").ToString)
                    it.SubItems.Add(row("nombre").ToString)
                    it.SubItems.Add(dcategorias(CInt(row("codigo_categoria"))))
                    it.SubItems.Add(dsituaciones(CShort(row("codigo_situacion"))))
                    it.SubItems.Add(dareas(CShort(row("codigo_area"))))
                    ' Every record starts checked, so confirming without changes returns the whole
                    ' result set.
                    it.Checked = True
                Next
                Cursor = Cursors.Default
                .ShowDialog()
                ' This checks the second form's cancelado, not this form's field.
                If Not .cancelado Then
                    ' Clearing first ensures repeated searches replace the earlier selection
                    ' instead of adding to it.
                    dtLegajos.Rows.Clear()
                    For Each item As ListViewItem In .lv.CheckedItems
                        Dim row As DataRow = dtLegajos.NewRow
                        'LEGAJO
                        row("legajo") = Long.Parse(item.SubItems(1).Text)
                        dtLegajos.Rows.Add(row)
                    Next
                    cancelado = False
                    ' Hiding keeps dtLegajos and cancelado readable by the caller after the dialog
                    ' returns.
                    Hide()
                End If
                ' If the second form was cancelled, this form stays visible so the ranges can be
                ' changed and searched again.
                .Dispose()
            End With
        Else
            MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Reports a cancel. dtLegajos is not cleared, so rows from an earlier confirmed search
        ' remain in it.
        cancelado = True
        Hide()
    End Sub
End Class
