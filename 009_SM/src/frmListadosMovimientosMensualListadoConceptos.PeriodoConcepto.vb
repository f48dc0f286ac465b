' Shows, for one pay concept code and one period, which pay runs, areas, partition sheets,
' categories and employment situations have receipts that carry that concept, and can export the
' matching receipt lines to an Excel workbook. Leaving the period box or the code box triggers a
' reload. Each LostFocus handler compares the box with the last value shown (periodo_mostrado,
' codigo_mostrado), clears the five list views and calls CargarLV, which runs five queries on one
' connection and fills the lists. The concept search dialog only writes the code and description,
' and the reload happens when the code box loses focus. GrabarExcel lays out the sheet from the
' column description table dtEncabezadoXLSX, and its Finally block closes the workbook and quits
' Excel whether or not the save succeeds.
Imports BrimeLin.Module1


Imports System.Data
Imports System.Data.SqlClient


Imports BrimeLin.Entidades
Imports BrimeLin
Imports QuaneVan
Imports Sylania
Imports Sylania.FuncionesComunes


Partial Public Class frmListadosMovimientosMensualListadoConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the five list views for the period in txtPeriodo and the concept code in txtCodigo.
    ''' Every query keeps only rows of that year and month that have at least one
    ''' LIQUIDACIONES_RECIBOS_CONCEPTOS line with the code, so each list shows only values touched
    ''' by the concept.
    ''' </summary>
    Private Sub CargarLV()

        ' Lists are cleared first so that every early exit below, including a failed query, leaves
        ' them empty rather than showing data from an earlier period or code.
        lvAreas.Items.Clear()
        lvPlanillas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()
        lvLiquidacion.Items.Clear()

        ' Guards run in order: a valid period, a non-empty code, then a concept that exists.
        ' Integer.Parse is reached only after the empty check.
        If Not PeriodoOk(txtPeriodo.Text) Then Exit Sub
        If txtCodigo.Text = "" Then Exit Sub

        'Cargo item
        If Not oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then Exit Sub


        Dim dtAreas As New DataTable
        Dim dtCategorias As New DataTable
        Dim dtSituacion As New DataTable
        Dim dtLiquidaciones As New DataTable

        Dim dtPlanillas As New DataTable

        ' Set in the Catch so the cursor is still reset before the method leaves. On any query
        ' failure the lists stay empty, even if some tables were already filled.
        Dim hubo_error As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        Try


            ' The connection is opened once here and the five adapters share it. Fill uses an
            ' already open connection and leaves it open, and the Using closes it after the last
            ' query.
            Using sqlconn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                sqlconn.Open()

                ' Returns the distinct combinations of pay run, area and partition, with their
                ' sheet number. Both inner joins must match, so a receipt whose area, or whose
                ' area and partition pair, has no row in AREAS or AREAS_PARTICIONES is left out.
                Dim strSQLPer2 As String = "SELECT LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION AS DESCRIPCION_AREA, LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, AREAS_PARTICIONES.DESCRIPCION AS DESCRIPCION_PARTICION, NUMERO_PLANILLA " &
                                            "FROM LIQUIDACIONES_RECIBOS INNER JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA " &
                                            "INNER JOIN AREAS_PARTICIONES ON AREAS_PARTICIONES.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA AND AREAS_PARTICIONES.CODIGO_PARTICION = LIQUIDACIONES_RECIBOS.CODIGO_PARTICION " & _
                                            "WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                            " AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO)" & _
                                            " GROUP BY LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION, LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, AREAS_PARTICIONES.DESCRIPCION, NUMERO_PLANILLA ORDER BY LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION, LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, AREAS_PARTICIONES.DESCRIPCION, NUMERO_PLANILLA"
                ' The code goes in as a parameter, while year and month are written into the query
                ' text from GetAnioPeriodo and GetMesPeriodo.
                Using sqlcomPlanillas As New SqlDataAdapter(strSQLPer2, sqlconn)
                    sqlcomPlanillas.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                    sqlcomPlanillas.Fill(dtPlanillas)
                End Using


                ' Returns one row per area code. A receipt whose area has no AREAS row is dropped
                ' by the inner join.
                Dim strSQLPer As String = "SELECT LIQUIDACIONES_RECIBOS.CODIGO_AREA AS CODIGO, AREAS.DESCRIPCION " & _
                                            "FROM LIQUIDACIONES_RECIBOS INNER JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
                                            "WHERE LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                            " AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO)" & _
                                            " GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_AREA"
                Using sqlcomAreas As New SqlDataAdapter(strSQLPer, sqlconn)
                    sqlcomAreas.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                    sqlcomAreas.Fill(dtAreas)
                End Using

                ' Same shape as the area query, grouped by category code and joined to CATEGORIAS.
                Dim strSQLCat As String = "SELECT LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA AS CODIGO, CATEGORIAS.DESCRIPCION " & _
                                            "FROM LIQUIDACIONES_RECIBOS INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA " & _
                                            "WHERE LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                            " AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO)" & _
                                            " GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, CATEGORIAS.DESCRIPCION ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA"
                Using sqlcomCategorias As New SqlDataAdapter(strSQLCat, sqlconn)
                    sqlcomCategorias.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                    sqlcomCategorias.Fill(dtCategorias)
                End Using

                ' Same shape again for the situation code, joined to SITUACIONES_REVISTA.
                Dim strSQLSit As String = "SELECT LIQUIDACIONES_RECIBOS.CODIGO_SITUACION AS CODIGO, SITUACIONES_REVISTA.DESCRIPCION " & _
                                            "FROM LIQUIDACIONES_RECIBOS INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_SITUACION " & _
                                            "WHERE LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                            " AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO)" & _
                                            " GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SITUACIONES_REVISTA.DESCRIPCION ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_SITUACION"
                Using sqlcomSituacion As New SqlDataAdapter(strSQLSit, sqlconn)
                    sqlcomSituacion.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                    sqlcomSituacion.Fill(dtSituacion)
                End Using

                ' Reads LIQUIDACIONES rather than receipts, so the EXISTS test matches on year,
                ' month and pay run only. Any receipt line of that run with the code is enough.
                Dim strSQLLiq As String = "SELECT LIQUIDACIONES.LIQUIDACION, LIQUIDACIONES.DESCRIPCION, LIQUIDACIONES.GRUPO " & _
                                          "FROM LIQUIDACIONES " & _
                                          "WHERE LIQUIDACIONES.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES.MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                          " AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO)" & _
                                          " ORDER BY LIQUIDACIONES.LIQUIDACION"
                Using sqlcomLquidaciones As New SqlDataAdapter(strSQLLiq, sqlconn)
                    sqlcomLquidaciones.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                    sqlcomLquidaciones.Fill(dtLiquidaciones)
                End Using


            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            hubo_error = True
        End Try
        ' Restored after the Try, so the wait cursor is cleared on success and on failure alike.
        Me.Cursor = Cursors.Default

        If hubo_error Then Exit Sub


        ' Each item gets an empty first column and carries the data in subitems, so the list
        ' view's column order must match the order of these Add calls.
        For Each dr As DataRow In dtPlanillas.Rows
            Dim lvItem As ListViewItem = lvPlanillas.Items.Add("")
            lvItem.SubItems.Add(dr("liquidacion").ToString)
            lvItem.SubItems.Add(dr("codigo_area").ToString)
            lvItem.SubItems.Add(dr("descripcion_area").ToString)
            lvItem.SubItems.Add(dr("codigo_particion").ToString)
            lvItem.SubItems.Add(dr("descripcion_particion").ToString)
            ' Pads the sheet number to six digits: 42 becomes 000042.
            lvItem.SubItems.Add(Format(dr("numero_planilla"), "000000"))
        Next

        For Each dr As DataRow In dtAreas.Rows
            Dim lvItem As ListViewItem = lvAreas.Items.Add("")
            lvItem.SubItems.Add(dr("codigo").ToString)
            lvItem.SubItems.Add(dr("descripcion").ToString)
        Next

        For Each dr As DataRow In dtCategorias.Rows
            Dim lvItem As ListViewItem = lvCategorias.Items.Add("")
            lvItem.SubItems.Add(dr("codigo").ToString)
            lvItem.SubItems.Add(dr("descripcion").ToString)
        Next

        For Each dr As DataRow In dtSituacion.Rows
            Dim lvItem As ListViewItem = lvSituacion.Items.Add("")
            lvItem.SubItems.Add(dr("codigo").ToString)
            lvItem.SubItems.Add(dr("descripcion").ToString)
        Next

        For Each dr As DataRow In dtLiquidaciones.Rows
            Dim lvItem As ListViewItem = lvLiquidacion.Items.Add("")
            lvItem.SubItems.Add(dr("liquidacion").ToString)
            lvItem.SubItems.Add(dr("descripcion").ToString)
            lvItem.SubItems.Add(dr("grupo").ToString)
        Next


    End Sub

    ''' <summary>
    ''' Selecting all text on entry lets typing replace the whole period.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus

        ' Nothing reloads when the period has not changed. A change clears periodo_mostrado, which is
        ' set again only when a valid period is loaded.
        If txtPeriodo.Text = periodo_mostrado Then Exit Sub
        ' A new period makes the shown concept data stale, so the lists, code, description and
        ' codigo_mostrado are all reset. Clearing codigo_mostrado makes the next code entry reload
        ' even if it repeats the old code.
        lvAreas.Items.Clear()
        lvPlanillas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()
        lvLiquidacion.Items.Clear()
        periodo_mostrado = ""

        txtCodigo.Text = ""
        txtDescripcion.Text = ""
        codigo_mostrado = ""

        ' txtCodigo was just emptied, so CargarLV here clears the lists and returns at its
        ' empty-code check; the lists fill once a code is entered. periodo_mostrado is set only
        ' for a valid period, so an invalid one is checked again on the next LostFocus.
        If PeriodoOk(txtPeriodo.Text) Then
            CargarLV()

            periodo_mostrado = txtPeriodo.Text
        End If
    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        ' F3 opens the same concept search as the button.
        If e.KeyCode = Keys.F3 Then
            cmdBuscarConcepto_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        ' Trimming before the comparison means " 12 " and "12" count as the same code and cause no
        ' reload.
        txtCodigo.Text = LTrim(RTrim(txtCodigo.Text))
        If codigo_mostrado = txtCodigo.Text Then Exit Sub

        lvAreas.Items.Clear()
        lvPlanillas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()
        lvLiquidacion.Items.Clear()

        txtDescripcion.Text = ""

        ' A non-numeric or empty code leaves the lists and description blank and keeps
        ' codigo_mostrado unchanged.
        If IsNumeric(txtCodigo.Text) Then
            txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))

            ' CargarLV needs a valid period. Without one it returns with the lists empty while the
            ' description is still shown.
            CargarLV()
            SeleccionarTodoToolStripButton_Click(sender, e)

            ' Recorded only after loading, so a later LostFocus with the same text does nothing.
            codigo_mostrado = txtCodigo.Text
        End If


    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        With frmBuscarConceptos1
            .ShowDialog()
            If Not .cancelado Then
                ' Only fills the boxes. The lists are reloaded by txtCodigo_LostFocus when focus
                ' leaves the code box, because the new text differs from codigo_mostrado.
                txtCodigo.Text = .codigo.ToString
                txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                txtCodigo.Focus()
            End If

            ' The dialog is closed and disposed after each use, whether or not a concept was
            ' chosen.
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    
    ''' <summary>
    ''' Writes the receipt lines for the current period and concept to a new workbook at
    ''' PathArchivoXLSX. Rows 1 to 7 hold a fixed heading, row 9 the column titles, and data starts
    ''' at row 10. Each row of dtEncabezadoXLSX gives one sheet column: leyenda is the title, campo
    ''' the result column, formato the number format (blank for none) and alineado the alignment.
    ''' </summary>
    Private Sub GrabarExcel(ByVal PathArchivoXLSX As String)

        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBooks As Microsoft.Office.Interop.Excel.Workbooks
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Try
        oBooks = oExcel.Workbooks

        oBook = oBooks.Add
        oSheet = oBook.Worksheets(1)
        oSheet.Name = "Hoja1"

        oSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
        oSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
        ' The leading apostrophe makes Excel store the tax number as text instead of converting it
        ' to a number.
        oSheet.Cells(3, 1) = "'" + oORGANIZACION.SELECT_PARAMETROS_CUIT
        oSheet.Cells(5, 1) = "LISTADO POR CONCEPTO"
        oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

        oSheet.Cells(6, 1) = "CODIGO: " & txtCodigo.Text & " - " & txtDescripcion.Text
        oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

        ' Labels the list as alphabetical, which matches the ORDER BY NOMBRE of the data query.
        oSheet.Cells(7, 1) = "ALFABETICO"
        oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle


        Dim fila As Integer = 9
        ' Row j of dtEncabezadoXLSX becomes sheet column j + 1. With 4 header rows, the titles
        ' fill A9 to D9.
        For columna As Integer = 0 To dtEncabezadoXLSX.Rows.Count - 1
            oSheet.Cells(fila, columna + 1) = dtEncabezadoXLSX.Rows(columna)("leyenda")
        Next
        With oSheet.Range(oSheet.Cells(fila, 1), oSheet.Cells(fila, dtEncabezadoXLSX.Rows.Count))
            .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
        End With


        Dim dtDatos As New DataTable
        Using sqlconn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
            ' Returns one row per matching concept line joined to its receipt, with no grouping,
            ' so an employee with the concept in two pay runs of the month appears twice. The
            ' connection is not opened beforehand, so Fill opens and closes it itself.
            Using sqlcom As SqlDataAdapter = New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.CUIL, " & _
                                                                "LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, " & _
                                                                "LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, " & _
                                                                "LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, " & _
                                                                "LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, " & _
                                                                "LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, " & _
                                                                "LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, " & _
                                                                "LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " & _
                                                                "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                                                "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE", sqlconn)

                sqlcom.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                sqlcom.Fill(dtDatos)
            End Using
        End Using


        ' fila now counts data rows from 0, so row i of dtDatos goes to sheet row 10 + i. With 3
        ' rows, the data fills rows 10 to 12.
        For fila = 0 To dtDatos.Rows.Count - 1
            For columna = 0 To dtEncabezadoXLSX.Rows.Count - 1
                ' Each value is looked up by its campo name, so every campo must name a column
                ' returned by the query above, or the indexer throws.
                oSheet.Cells((9 + 1) + fila, columna + 1) = dtDatos.Rows(fila)(dtEncabezadoXLSX.Rows(columna)("campo").ToString)
            Next
        Next

        For columna = 0 To dtEncabezadoXLSX.Rows.Count - 1
            If dtEncabezadoXLSX.Rows(columna)("formato").ToString <> "" Then
                ' The number format covers the data rows from 10 to 9 + row count; with 3 rows
                ' that is rows 10 to 12.
                oSheet.Range(oSheet.Cells(9 + 1, columna + 1), oSheet.Cells(9 + dtDatos.Rows.Count, columna + 1)).NumberFormat = dtEncabezadoXLSX.Rows(columna)("formato").ToString
            End If
        Next
        For columna = 0 To dtEncabezadoXLSX.Rows.Count - 1
            If dtEncabezadoXLSX.Rows(columna)("alineado").ToString = "DERECHA" Then
                ' Right alignment starts at row 9 so that each title lines up with its figures.
                oSheet.Range(oSheet.Cells(9, columna + 1), oSheet.Cells(9 + dtDatos.Rows.Count, columna + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
            End If
        Next

        ' Draws the bottom border under the last data row, 9 + row count. With no data rows it
        ' falls on the title row 9.
        With oSheet.Range(oSheet.Cells(9 + dtDatos.Rows.Count, 1), oSheet.Cells(9 + dtDatos.Rows.Count, dtEncabezadoXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
        End With

        ' AutoFit covers every sheet column from row 9 down, so heading rows 1 to 7 do not set the
        ' widths.
        oSheet.Range(oSheet.Cells(9, 1), oSheet.Cells(9 + dtDatos.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()

        Me.Cursor = Cursors.Default
        Try
            oBook.SaveAs(PathArchivoXLSX)
        Catch ex As Exception
            ' A failed save goes to the caller after Close and Quit run.
            Throw ex
        End Try
        Finally
        ' oBook is Nothing only if the failure came before oBooks.Add returned. Close(False)
        ' discards unsaved changes instead of prompting.
        If oBook IsNot Nothing Then oBook.Close(False)

        ' Asks the Excel instance created at the top of the method to exit.
        oExcel.Quit()
        oExcel = Nothing
        End Try
    End Sub


End Class
