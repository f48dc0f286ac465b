' Maintains the discount days recorded per employee for one year-and-month period typed into
' txtPeriodo. Leaving the period box reloads an in-memory table from SQL Server; the grid shows it
' through a binding source sorted by name. Add, modify and delete each check the user's
' permission, persist through mDescuentos, and then patch the same table so the grid refreshes
' without a reload. Export copies the grid into a new Excel workbook, and print passes year and
' month to a report that reads the database itself. Each action reads the period from txtPeriodo
' again rather than from stored state.
Option Explicit On
Option Strict On

Imports BrimeLin
Imports QuaneVan
Imports Microsoft.Office.Interop

Public Class frmMovimientosDescuentos
  ''' <summary>
  ''' Rows for the loaded period. After the fill, its primary key is LEGAJO, which is what Rows.Find
  ''' in modify and delete relies on, so it holds one row per employee.
  ''' </summary>
  Private dt As New DataTable
  ''' <summary>
  ''' Sits between dt and the grid, and supplies the sort by NOMBRE and the Find used to reposition
  ''' the selection.
  ''' </summary>
  Private bs As New BindingSource

  ''' <summary>
  ''' The order is permission, then a valid period, then the entry dialog, then the database insert,
  ''' and only then the local row.
  ''' </summary>
  Private Sub cmdNuevo_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuevo.Click
    If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "DIAS DE DESCUENTO") = False Then
      Exit Sub
    End If

    If PeriodoOk(txtPeriodo.Text) = False Then
      MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      txtPeriodo.Focus()
      Exit Sub
    End If

    ' The dialog receives year and month before it is shown. It is disposed at the end, so the
    ' next use starts with empty fields.
    With frmMovimientosDescuentosNuevo
      .anio = GetAnioPeriodo(txtPeriodo.Text)
      .mes = GetMesPeriodo(txtPeriodo.Text)
      .ShowDialog()

      If .cancelado = False Then
        Dim fecha_alta As Date = Date.Now
        Try
          ' If the insert throws, the catch shows the message and dt is left untouched, because
          ' the local row is only built after this call returns.
          mDescuentos.INSERT_LEGAJOS_DESCUENTOS(Long.Parse(.txtLegajo.Text), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Decimal.Parse(.txtDias.Text), CByte(.txtTipo.SelectedValue), .txtComentarios.Text, fecha_alta, _
                                                  USUARIO)
          Dim dr As DataRow = dt.NewRow()
          dr.Item("legajo") = Long.Parse(.txtLegajo.Text)
          dr.Item("nombre") = .txtNombre.Text
          dr.Item("dias") = Decimal.Parse(.txtDias.Text)
          dr.Item("tipo") = .txtTipo.SelectedValue
          dr.Item("descripcion_tipo") = mDescuentos.DESCRIPCION_TIPOS_DESCUENTO(CByte(.txtTipo.SelectedValue))
          dr.Item("comentarios") = .txtComentarios.Text
          dr.Item("f_alta") = fecha_alta
          dr.Item("f_modi") = DBNull.Value
          dr.Item("usuario") = USUARIO
          ' Because LEGAJO is the primary key, Rows.Add throws if this employee already has a row.
          ' The catch below reports that.
          dt.Rows.Add(dr)
          ' Find returns the index in the sorted view, so setting Position moves the grid's
          ' selection onto the newly added employee.
          bs.Position = bs.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
          MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
          MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
      End If

      .Dispose()
    End With
  End Sub

  Private Sub txtPeriodo_GotFocus(sender As Object, e As System.EventArgs) Handles txtPeriodo.GotFocus
    ' Selecting the whole text lets typing replace the period at once.
    txtPeriodo.SelectAll()
  End Sub

  Private Sub txtPeriodo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
    ' Keystrokes are filtered by KeyPressed in Entero mode.
    KeyPressed(e, KeyPressedEnum.Entero)
  End Sub

  Private Sub txtPeriodo_LostFocus(sender As Object, e As System.EventArgs) Handles txtPeriodo.LostFocus
    ' The table is cleared before validation, so an invalid period leaves an empty grid rather
    ' than the previous period's rows.
    dt.Rows.Clear()
    If PeriodoOk(txtPeriodo.Text) = False Then
      Exit Sub
    End If
    Using sqlConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      sqlConn.Open()
      ' The joins supply the employee name and the type description. The column aliases match the
      ' names the handlers write, and DataTable column lookup ignores case, so "nombre" reaches
      ' NOMBRE.
      Using adapter As New SqlClient.SqlDataAdapter("SELECT LEGAJOS_DESCUENTOS.LEGAJO, LEGAJOS.NOMBRE, LEGAJOS_DESCUENTOS.DIAS, LEGAJOS_DESCUENTOS.TIPO, TIPOS_DESCUENTO.DESCRIPCION AS DESCRIPCION_TIPO, LEGAJOS_DESCUENTOS.COMENTARIOS, LEGAJOS_DESCUENTOS.F_ALTA, LEGAJOS_DESCUENTOS.F_MODI, LEGAJOS_DESCUENTOS.USUARIO FROM LEGAJOS_DESCUENTOS INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LEGAJOS_DESCUENTOS.LEGAJO INNER JOIN TIPOS_DESCUENTO ON TIPOS_DESCUENTO.TIPO = LEGAJOS_DESCUENTOS.TIPO WHERE LEGAJOS_DESCUENTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LEGAJOS_DESCUENTOS.MES = " & GetMesPeriodo(txtPeriodo.Text), sqlConn)
        adapter.Fill(dt)
        ' The key can only be set after Fill, because the columns exist only once the first fill
        ' has created them.
        dt.PrimaryKey = New DataColumn() {dt.Columns("LEGAJO")}
        bs.DataSource = dt
        bs.Sort = "NOMBRE"
        ' The grid has predefined columns (dgcLegajo, dgcNombre and so on) bound by
        ' DataPropertyName, so auto-generation is turned off to avoid extra columns.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
      End Using
    End Using
  End Sub

  ''' <summary>
  ''' Fills the dialog from the selected row and locks the employee field and its search button.
  ''' This keeps the employee number fixed, because the local row is located by that number
  ''' afterwards.
  ''' </summary>
  Private Sub cmdModificar_Click(sender As System.Object, e As System.EventArgs) Handles cmdModificar.Click
    If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "DIAS DE DESCUENTO") = False Then
      Exit Sub
    End If

    If IsNothing(dg.CurrentRow) Then
      MessageBox.Show("No ha seleccionado un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    With frmMovimientosDescuentosNuevo
      .txtLegajo.Text = dg.CurrentRow.Cells("dgcLegajo").Value.ToString
      .txtNombre.Text = dg.CurrentRow.Cells("dgcNombre").Value.ToString
      .txtDias.Text = dg.CurrentRow.Cells("dgcDias").Value.ToString
      .txtTipo.SelectedValue = dg.CurrentRow.Cells("dgcTipo").Value
      .txtComentarios.Text = dg.CurrentRow.Cells("dgcComentarios").Value.ToString
      .anio = GetAnioPeriodo(txtPeriodo.Text)
      .mes = GetMesPeriodo(txtPeriodo.Text)
      .txtLegajo.Enabled = False
      .cmdBuscarLegajo.Enabled = False
      .ShowDialog()

      If .cancelado = False Then
        Dim fecha_modif As Date = Date.Now
        Try
          mDescuentos.UPDATE_LEGAJOS_DESCUENTOS(Long.Parse(.txtLegajo.Text), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Decimal.Parse(.txtDias.Text), CByte(.txtTipo.SelectedValue), .txtComentarios.Text, fecha_modif, _
                                                USUARIO)
          ' The row is found by its primary key. f_alta is not touched, so the original creation
          ' time is kept while f_modi records this change.
          Dim dr As DataRow = dt.Rows.Find(Long.Parse(.txtLegajo.Text))
          dr.Item("legajo") = Long.Parse(.txtLegajo.Text)
          dr.Item("nombre") = .txtNombre.Text
          dr.Item("dias") = Decimal.Parse(.txtDias.Text)
          dr.Item("tipo") = .txtTipo.SelectedValue
          dr.Item("descripcion_tipo") = mDescuentos.DESCRIPCION_TIPOS_DESCUENTO(CByte(.txtTipo.SelectedValue))
          dr.Item("comentarios") = .txtComentarios.Text
          dr.Item("f_modi") = fecha_modif
          dr.Item("usuario") = USUARIO

          MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
          MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
      End If

      .Dispose()
    End With
  End Sub

  Private Sub cmdBorrar_Click(sender As System.Object, e As System.EventArgs) Handles cmdBorrar.Click
    If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "DIAS DE DESCUENTO") = False Then
      Exit Sub
    End If

    If IsNothing(dg.CurrentRow) Then
      MessageBox.Show("No ha seleccionado un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    ' Button2 makes "No" the default answer, so pressing Enter does not delete.
    If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
      Exit Sub
    End If

    Try
      mDescuentos.DELETE_LEGAJOS_DESCUENTOS(CLng(dg.CurrentRow.Cells("dgcLegajo").Value), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
      ' The local row is removed only after the database delete has returned without error.
      dt.Rows.Remove(dt.Rows.Find(dg.CurrentRow.Cells("dgcLegajo").Value))
      MessageBox.Show("El registro ha sido borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    Catch ex As Exception
      MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
    Me.Close()
  End Sub

  Private Sub frmMovimientosDescuentos_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    ' Opens the form at the top-left corner of the screen.
    Me.Top = 0
    Me.Left = 0
  End Sub

  Private Sub cmdExportarExcelImporte_Click(sender As System.Object, e As System.EventArgs) Handles cmdExportarExcel.Click
    If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "DIAS DE DESCUENTO") = False Then
      Exit Sub
    End If

    Dim report_ok As Boolean = True

    If Me.dt.Rows.Count = 0 Then
      MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    Dim filename As String = ""
    ' "0000" and "00" pad the numbers, so month 7 appears as "07" in the suggested file name.
    filename = "DIAS DE DESCUENTO PERIODO " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & ".XLSX"

    SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
    SaveDlg.DefaultExt = "XLSX"
    SaveDlg.FileName = filename
    SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    If SaveDlg.ShowDialog() = DialogResult.Cancel Then Exit Sub
    filename = SaveDlg.FileName

    Me.Cursor = Cursors.WaitCursor

    ' Creo los objetos de excel
    Dim objExcel As New Microsoft.Office.Interop.Excel.Application    'creo el libro
    Dim objWorkBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
    Try
    objWorkBook = objExcel.Workbooks.Add

    ' With alerts off, SaveAs overwrites an existing file of the same name without Excel asking.
    objExcel.DisplayAlerts = False

    ' Me retorna la hoja 1 de mi libro
    Dim objWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = CType(objWorkBook.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
    objWorkSheet.Name = "Hoja1"

    objWorkSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
    objWorkSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
    ' The leading apostrophe makes Excel store the value as text instead of converting it to a
    ' number.
    objWorkSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT

    objWorkSheet.Cells(5, 1) = "DIAS DE DESCUENTO"

    objWorkSheet.Range(objWorkSheet.Cells(5, 1), objWorkSheet.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

    objWorkSheet.Cells(7, 1) = "PERIODO : " & txtPeriodo.Text

    ' Headers go in row 9 and data starts in row 10, so grid row n lands in sheet row 10 + n.
    Dim iExcelRow As Integer = 9
    For NroCol As Integer = 0 To dg.Columns.Count - 1
      objWorkSheet.Cells(iExcelRow, NroCol + 1) = dg.Columns(NroCol).HeaderText
    Next

    With objWorkSheet.Range(objWorkSheet.Cells(iExcelRow, 1), objWorkSheet.Cells(iExcelRow, dg.Columns.Count))
      .VerticalAlignment = Excel.XlVAlign.xlVAlignTop
      With .Borders(Excel.XlBordersIndex.xlEdgeTop)
        .LineStyle = Excel.XlLineStyle.xlContinuous
        .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
      End With
      With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
        .LineStyle = Excel.XlLineStyle.xlContinuous
        .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
      End With
    End With

    For NroRow As Integer = 0 To dg.Rows.Count - 1
      For NroCol As Integer = 0 To dg.Columns.Count - 1
        ' Values are copied from the grid, so the sheet follows the grid's column order and its
        ' name sort.
        objWorkSheet.Cells(iExcelRow + 1 + NroRow, NroCol + 1) = dg.Rows.Item(NroRow).Cells(NroCol).Value
      Next
    Next

    For NroCol As Integer = 0 To dg.Columns.Count - 1
      ' The column type is taken from dt through each grid column's DataPropertyName. Decimal,
      ' Double and Single columns get the grid's format string as number format and are
      ' right-aligned. Integer columns are only right-aligned.
      If (dt.Columns.Item(dg.Columns.Item(NroCol).DataPropertyName).DataType Is GetType(Decimal)) Or (dt.Columns.Item(dg.Columns.Item(NroCol).DataPropertyName).DataType Is GetType(Double)) Or (dt.Columns.Item(dg.Columns.Item(NroCol).DataPropertyName).DataType Is GetType(Single)) Then
        objWorkSheet.Range(objWorkSheet.Cells(iExcelRow + 1, NroCol + 1), objWorkSheet.Cells(iExcelRow + dt.Rows.Count, NroCol + 1)).NumberFormat = dg.Columns.Item(NroCol).DefaultCellStyle.Format()
        objWorkSheet.Range(objWorkSheet.Cells(iExcelRow, NroCol + 1), objWorkSheet.Cells(iExcelRow + dg.Rows.Count, NroCol + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
      ElseIf dt.Columns.Item(dg.Columns.Item(NroCol).DataPropertyName).DataType Is GetType(Integer) Then
        objWorkSheet.Range(objWorkSheet.Cells(iExcelRow, NroCol + 1), objWorkSheet.Cells(iExcelRow + dg.Rows.Count, NroCol + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
      End If
    Next

    ' Draws the closing line under the last data row. With 3 rows, that is row 9 + 3 = 12.
    With objWorkSheet.Range(objWorkSheet.Cells(iExcelRow + dt.Rows.Count, 1), objWorkSheet.Cells(iExcelRow + dg.Rows.Count, dg.Columns.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
      .LineStyle = Excel.XlLineStyle.xlContinuous
      .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
    End With

    ' Column widths are fitted over the span from the header row to the last data row.
    objWorkSheet.Range(objWorkSheet.Cells(iExcelRow, 1), _
                       objWorkSheet.Cells(iExcelRow + dt.Rows.Count, objWorkSheet.Columns.Count)).Columns.AutoFit()

    Me.Cursor = Cursors.Default

    ' A save error clears report_ok, so the file is not opened afterwards.
    Try
      objWorkBook.SaveAs(filename)
      report_ok = True
    Catch ex As Exception
      report_ok = False
      MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

    Finally
      ' Runs even if formatting throws, closing the workbook unsaved and quitting Excel. The outer
      ' Try has no Catch, so such an error still propagates after this cleanup.
      Me.Cursor = Cursors.Default
      If objWorkBook IsNot Nothing Then objWorkBook.Close(False)
      objExcel.Quit()
      objExcel = Nothing
    End Try

    ' Appears whether or not the save succeeded.
    MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    ' Mostrar el libro
    If report_ok = True Then
      ' The saved path is handed to AbrirArchivo.
      AbrirArchivo(filename)
    End If
  End Sub

  Private Sub cmdImprimir_Click(sender As System.Object, e As System.EventArgs) Handles cmdImprimir.Click
    If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "DIAS DE DESCUENTO") = False Then
      Exit Sub
    End If

    ' Checks the grid's row count, but the report itself queries the database for the period given
    ' below.
    If dg.Rows.Count = 0 Then
      MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    Dim reporte As New crMovimientosDiasDescuento
    ' Connection and logon come from configuration and must be set before Refresh and
    ' VerifyDatabase run.
    reporte.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
    reporte.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
    reporte.Refresh()
    reporte.VerifyDatabase()
    reporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
    ' ANIO and MES are taken from the current text of txtPeriodo.
    reporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
    reporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
    ' The viewer is shown modeless and maximized, under this form's title.
    frmReportesViewer.crv.ReportSource = reporte
    frmReportesViewer.WindowState = FormWindowState.Maximized
    frmReportesViewer.Text = Me.Text
    frmReportesViewer.Show()
  End Sub
End Class
