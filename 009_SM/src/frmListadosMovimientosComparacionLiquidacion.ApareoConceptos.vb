' Compares the payroll concept lines of one legajo between a reference period, parsed from
' txtPeriodo, and the active period held in the BrimeLin.Module1 globals, and sorts the
' differences into the added, removed and modified tables of dsCompara. ApareoConceptos does the
' comparison as a merge of two code-ordered readers and only ever appends rows, so dsCompara
' builds up across calls for several legajos. The SelectionChanged handlers chain the modification
' grids as master, detail and field-level detail by filtering the shared DefaultViews. The print
' buttons check the user's print permission, bind the whole dsCompara to a Crystal report, fill
' its header parameters and show the shared viewer modally. Grids and reports therefore only show
' what earlier ApareoConceptos calls have put into dsCompara.
Imports System.Windows.Forms.ToolTip
Imports System.Drawing.Drawing2D
Imports CrystalDecisions.CrystalReports.Engine
Imports SM.DSComparacionLiquidacion
Imports BrimeLin.Module1

Partial Public Class frmListadosMovimientosComparacionLiquidacion
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Walks two result sets in step, both sorted by concept code. A code found only in the
    ''' reference period is a baja, a code found only in the active period is an alta, and a code
    ''' found in both is checked field by field. Example: reference codes 100, 200, 300 and active
    ''' codes 100, 250, 300. 100 matches and is compared. 200 &lt; 250 makes 200 a baja and advances
    ''' only the reference reader. 300 &gt; 250 makes 250 an alta and advances only the active
    ''' reader. Then 300 matches. The merge depends on the SQL order agreeing with the CInt
    ''' comparison.
    ''' </summary>
    Private Sub ApareoConceptos(ByVal legajo As Long)
        ' Each flag goes True once its reader is exhausted. The merge loop runs only while both
        ' readers still have rows.
        Dim Fin1 As Boolean = False
        Dim Fin2 As Boolean = False

        ' Both readers are opened on this one connection and stay in use until this Using block
        ' ends.
        Using Cnn As SqlClient.SqlConnection = New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Cnn.Open()
            Dim sReader1 As SqlClient.SqlDataReader
            Using Cmd1 As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, LIQUIDACIONES_RECIBOS_CONCEPTOS.DESCRIPCION, TIPOS_CONCEPTO.DESCRIPCION AS TIPO, LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD " _
                                                    & "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN TIPOS_CONCEPTO ON TIPOS_CONCEPTO.TIPO = LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO " _
                                                    & "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO" _
                                                    & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES" _
                                                    & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION" _
                                                    & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO" _
                                                    & " ORDER BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO", Cnn)
                ' The reference period comes from txtPeriodo through GetAnioPeriodo, GetMesPeriodo
                ' and GetLiquidacionPeriodo. CInt throws if the text does not yield a number.
                Cmd1.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                Cmd1.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                Cmd1.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
                Cmd1.Parameters.AddWithValue("@LEGAJO", legajo)
                ' The reader is still read after the command's Using block has disposed the
                ' command. It remains valid until the connection is closed.
                sReader1 = Cmd1.ExecuteReader()
            End Using

            Dim sReader2 As SqlClient.SqlDataReader
            Using Cmd2 As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, LIQUIDACIONES_RECIBOS_CONCEPTOS.DESCRIPCION, TIPOS_CONCEPTO.DESCRIPCION AS TIPO, LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD " _
                                                    & "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN TIPOS_CONCEPTO ON TIPOS_CONCEPTO.TIPO = LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO " _
                                                    & "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO" _
                                                    & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES" _
                                                    & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION" _
                                                    & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO" _
                                                    & " ORDER BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO", Cnn)
                ' The second query is identical to the first, except that it is bound to the
                ' active period globals, so the two streams differ only in their period.
                Cmd2.Parameters.AddWithValue("@ANIO", CInt(ANIO_ACTIVADO))
                Cmd2.Parameters.AddWithValue("@MES", CInt(MES_ACTIVADO))
                Cmd2.Parameters.AddWithValue("@LIQUIDACION", CInt(LIQUIDACION_ACTIVADO))
                Cmd2.Parameters.AddWithValue("@LEGAJO", legajo)
                sReader2 = Cmd2.ExecuteReader()
            End Using

            ' Primes both readers. An empty result sets its flag at once, which skips the merge
            ' and leaves every row of the other reader to the drain loops below.
            If Not sReader1.Read() Then Fin1 = True
            If Not sReader2.Read() Then Fin2 = True

            Do While Not (Fin1 Or Fin2)
                ' A lower code in the reference stream means this concept has no counterpart in
                ' the active period, so it is recorded as a baja.
                If CInt(sReader1.Item("codigo")) < CInt(sReader2.Item("codigo")) Then
                    ' BAJAS_CONCEPTOS1 keeps one row per code, so a concept dropped by several
                    ' legajos is added only once. BAJAS_CONCEPTOS2 gets one row per occurrence.
                    If IsNothing(dsCompara.BAJAS_CONCEPTOS1.FindByCODIGO(sReader1.Item("codigo"))) Then
                        Dim r As BAJAS_CONCEPTOS1Row
                        r = dsCompara.BAJAS_CONCEPTOS1.NewBAJAS_CONCEPTOS1Row()
                        For i As Integer = 0 To dsCompara.BAJAS_CONCEPTOS1.Columns.Count - 1
                            ' Values are copied by column name, so every column of the DataTable
                            ' must also be a column of the SELECT, or Item throws.
                            r(i) = sReader1.Item(dsCompara.BAJAS_CONCEPTOS1.Columns(i).ColumnName)
                        Next
                        dsCompara.BAJAS_CONCEPTOS1.Rows.Add(r)
                    End If

                    Dim rb2 As BAJAS_CONCEPTOS2Row
                    rb2 = dsCompara.BAJAS_CONCEPTOS2.NewBAJAS_CONCEPTOS2Row()
                    For i As Integer = 0 To dsCompara.BAJAS_CONCEPTOS2.Columns.Count - 1
                        rb2(i) = sReader1.Item(dsCompara.BAJAS_CONCEPTOS2.Columns(i).ColumnName)
                    Next
                    dsCompara.BAJAS_CONCEPTOS2.Rows.Add(rb2)
                    ' Only the reference reader advances. The active row stays pending for the
                    ' next comparison.
                    If Not sReader1.Read() Then Fin1 = True
                ElseIf CInt(sReader1.Item("codigo")) > CInt(sReader2.Item("codigo")) Then
                    If IsNothing(dsCompara.ALTAS_CONCEPTOS1.FindByCODIGO(sReader2.Item("codigo"))) Then
                        Dim r As ALTAS_CONCEPTOS1Row
                        r = dsCompara.ALTAS_CONCEPTOS1.NewALTAS_CONCEPTOS1Row()
                        For i As Integer = 0 To dsCompara.ALTAS_CONCEPTOS1.Columns.Count - 1
                            r(i) = sReader2.Item(dsCompara.ALTAS_CONCEPTOS1.Columns(i).ColumnName)
                        Next
                        dsCompara.ALTAS_CONCEPTOS1.Rows.Add(r)
                    End If

                    Dim r2 As ALTAS_CONCEPTOS2Row
                    r2 = dsCompara.ALTAS_CONCEPTOS2.NewALTAS_CONCEPTOS2Row()
                    For i As Integer = 0 To dsCompara.ALTAS_CONCEPTOS2.Columns.Count - 1
                        r2(i) = sReader2.Item(dsCompara.ALTAS_CONCEPTOS2.Columns(i).ColumnName)
                    Next
                    dsCompara.ALTAS_CONCEPTOS2.Rows.Add(r2)

                    ' Only the active reader advances, which keeps the reference row pending.
                    If Not sReader2.Read() Then Fin2 = True
                Else
                    ' The codes are equal. Each field configured in CamposConcepto is compared,
                    ' and a row is logged for every field that differs.
                    Dim HuboModificacion As Boolean = False
                    For Each c As cCamposComparacion In CamposConcepto
                        ' VB's And evaluates both sides, so every Nombre in CamposConcepto must be
                        ' a query column, even where Comparar is False. Values are compared as
                        ' strings, so a DBNull on one side and an empty string on the other count
                        ' as equal.
                        If c.Comparar And sReader1(c.Nombre).ToString() <> sReader2(c.Nombre).ToString() Then
                            Dim r3 As MODIFICACIONES_CONCEPTOS3Row
                            r3 = dsCompara.MODIFICACIONES_CONCEPTOS3.NewMODIFICACIONES_CONCEPTOS3Row()
                            ' A MODIFICACIONES_CONCEPTOS3 row records one changed field for one
                            ' code and legajo. The new value comes from the active reader and the
                            ' old value from the reference reader.
                            r3.Item("codigo") = sReader2.Item("codigo")
                            r3.Item("legajo") = sReader2.Item("legajo")
                            r3.Item("campo") = c.Nombre
                            r3.Item("valor_actual") = sReader2.Item(c.Nombre).ToString()
                            r3.Item("valor_anterior") = sReader1.Item(c.Nombre).ToString()
                            dsCompara.MODIFICACIONES_CONCEPTOS3.Rows.Add(r3)
                            HuboModificacion = True
                        End If
                    Next
                    ' Summary rows are written only when at least one compared field differed.
                    ' MODIFICACIONES_CONCEPTOS1 is deduplicated by code, and
                    ' MODIFICACIONES_CONCEPTOS2 gets one row per legajo.
                    If HuboModificacion Then
                        If IsNothing(dsCompara.MODIFICACIONES_CONCEPTOS1.FindByCODIGO(sReader2.Item("codigo"))) Then
                            Dim rm1 As MODIFICACIONES_CONCEPTOS1Row
                            rm1 = dsCompara.MODIFICACIONES_CONCEPTOS1.NewMODIFICACIONES_CONCEPTOS1Row()
                            For i As Integer = 0 To dsCompara.MODIFICACIONES_CONCEPTOS1.Columns.Count - 1
                                rm1(i) = sReader2.Item(dsCompara.MODIFICACIONES_CONCEPTOS1.Columns(i).ColumnName)
                            Next
                            dsCompara.MODIFICACIONES_CONCEPTOS1.Rows.Add(rm1)
                        End If

                        Dim rm2 As MODIFICACIONES_CONCEPTOS2Row
                        rm2 = dsCompara.MODIFICACIONES_CONCEPTOS2.NewMODIFICACIONES_CONCEPTOS2Row()
                        For i As Integer = 0 To dsCompara.MODIFICACIONES_CONCEPTOS2.Columns.Count - 1
                            rm2(i) = sReader2.Item(dsCompara.MODIFICACIONES_CONCEPTOS2.Columns(i).ColumnName)
                        Next
                        dsCompara.MODIFICACIONES_CONCEPTOS2.Rows.Add(rm2)

                    End If
                    ' Both readers advance together because this code has now been handled on both
                    ' sides.
                    If Not sReader1.Read() Then Fin1 = True
                    If Not sReader2.Read() Then Fin2 = True
                End If
            Loop

            ' After the merge, at most one reader still has rows. Any remaining reference rows
            ' have no active counterpart and all become bajas.
            If Not Fin1 Then
                Do While Not Fin1
                    'Asienta conceptos de bajas
                    If IsNothing(dsCompara.BAJAS_CONCEPTOS1.FindByCODIGO(sReader1.Item("codigo"))) Then
                        Dim r As BAJAS_CONCEPTOS1Row
                        r = dsCompara.BAJAS_CONCEPTOS1.NewBAJAS_CONCEPTOS1Row()
                        For i As Integer = 0 To dsCompara.BAJAS_CONCEPTOS1.Columns.Count - 1
                            r(i) = sReader1.Item(dsCompara.BAJAS_CONCEPTOS1.Columns(i).ColumnName)
                        Next
                        dsCompara.BAJAS_CONCEPTOS1.Rows.Add(r)
                    End If

                    Dim r2 As BAJAS_CONCEPTOS2Row
                    r2 = dsCompara.BAJAS_CONCEPTOS2.NewBAJAS_CONCEPTOS2Row()
                    For i As Integer = 0 To dsCompara.BAJAS_CONCEPTOS2.Columns.Count - 1
                        r2(i) = sReader1.Item(dsCompara.BAJAS_CONCEPTOS2.Columns(i).ColumnName)
                    Next
                    dsCompara.BAJAS_CONCEPTOS2.Rows.Add(r2)

                    If Not sReader1.Read() Then Fin1 = True
                Loop
            End If

            ' Any remaining active rows have no reference counterpart and all become altas.
            If Not Fin2 Then
                Do While Not Fin2
                    'Asienta conceptos de altas
                    If IsNothing(dsCompara.ALTAS_CONCEPTOS1.FindByCODIGO(sReader2.Item("codigo"))) Then
                        Dim r As ALTAS_CONCEPTOS1Row
                        r = dsCompara.ALTAS_CONCEPTOS1.NewALTAS_CONCEPTOS1Row()
                        For i As Integer = 0 To dsCompara.ALTAS_CONCEPTOS1.Columns.Count - 1
                            r(i) = sReader2.Item(dsCompara.ALTAS_CONCEPTOS1.Columns(i).ColumnName)
                        Next
                        dsCompara.ALTAS_CONCEPTOS1.Rows.Add(r)
                    End If

                    Dim r2 As ALTAS_CONCEPTOS2Row
                    r2 = dsCompara.ALTAS_CONCEPTOS2.NewALTAS_CONCEPTOS2Row()
                    For i As Integer = 0 To dsCompara.ALTAS_CONCEPTOS2.Columns.Count - 1
                        r2(i) = sReader2.Item(dsCompara.ALTAS_CONCEPTOS2.Columns(i).ColumnName)
                    Next
                    dsCompara.ALTAS_CONCEPTOS2.Rows.Add(r2)

                    If Not sReader2.Read() Then Fin2 = True
                Loop
            End If

        End Using


    End Sub

    Private Sub dgConceptos_altas1_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgConceptos_altas1.SelectionChanged
        Try

            ' Each selection change re-sorts the detail grid ascending by its second column. Any
            ' exception raised by the sort is discarded.
            dgConceptos_altas2.Sort(dgConceptos_altas2.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub dgConceptos_bajas1_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgConceptos_bajas1.SelectionChanged
        Try
            ' Same re-sort for the bajas detail grid. Exceptions are discarded here as well.
            dgConceptos_bajas2.Sort(dgConceptos_bajas2.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgConceptos_modificaciones1_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgConceptos_modificaciones1.SelectionChanged
        ' The detail grid is unbound first, so it stays empty when the master has no current row
        ' or no code value.
        dgConceptos_modificaciones2.DataSource = Nothing

        If Not IsNothing(dgConceptos_modificaciones1.CurrentRow) Then

            If Not IsNothing(dgConceptos_modificaciones1.CurrentRow.Cells(0)) Then
                If Not IsNothing(dgConceptos_modificaciones1.CurrentRow.Cells(0).Value) Then
                    ' The code is concatenated without quotes, so it is treated as a numeric
                    ' literal; code 150 gives "CODIGO = 150". The filter is set on the table's
                    ' DefaultView, so it also applies anywhere else that view is bound.
                    dsCompara.MODIFICACIONES_CONCEPTOS2.DefaultView.RowFilter = "CODIGO = " & dgConceptos_modificaciones1.CurrentRow.Cells(0).Value.ToString
                    dgConceptos_modificaciones2.AutoGenerateColumns = False
                    ' AutoGenerateColumns is turned off before binding so that only the columns
                    ' already designed in the grid are shown.
                    dgConceptos_modificaciones2.DataSource = dsCompara.MODIFICACIONES_CONCEPTOS2.DefaultView
                    ' The sort is applied after binding because Sort needs a bound data source.
                    dgConceptos_modificaciones2.Sort(dgConceptos_modificaciones2.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

                End If
            End If
        End If

    End Sub

    Private Sub dgConceptos_modificaciones2_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgConceptos_modificaciones2.SelectionChanged

        ' The field-level grid is cleared first, so a missing selection in either parent grid
        ' leaves it empty.
        dgConceptos_modificaciones3.DataSource = Nothing

        If Not IsNothing(dgConceptos_modificaciones1.CurrentRow) Then
            If Not IsNothing(dgConceptos_modificaciones2.CurrentRow) AndAlso Not IsNothing(dgConceptos_modificaciones1.CurrentRow.Cells(0).Value) AndAlso Not IsNothing(dgConceptos_modificaciones2.CurrentRow.Cells(0).Value) Then
                ' The filter combines the code from the first grid with the first cell of the
                ' second grid as the legajo, for example "CODIGO = 150 AND LEGAJO = 1234". This
                ' selects only the field changes of that pair in MODIFICACIONES_CONCEPTOS3.
                dsCompara.MODIFICACIONES_CONCEPTOS3.DefaultView.RowFilter = "CODIGO = " & dgConceptos_modificaciones1.CurrentRow.Cells(0).Value.ToString & " AND LEGAJO = " & dgConceptos_modificaciones2.CurrentRow.Cells(0).Value.ToString
                dgConceptos_modificaciones3.AutoGenerateColumns = False
                dgConceptos_modificaciones3.DataSource = dsCompara.MODIFICACIONES_CONCEPTOS3.DefaultView
            End If
        End If

    End Sub

    ''' <summary>
    ''' Closes the comparison form.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Exits silently, with no message, when the user lacks print permission for this listing.
    ''' </summary>
    Private Sub cmdPadronImprimirAltas_Click(sender As Object, e As System.EventArgs) Handles cmdPadronImprimirAltas.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(BrimeLin.Module1.USUARIO, "SUELDOS", "LISTADOS", "COMPARACION DE LIQUIDACIONES") = False Then Exit Sub


        Dim cReporte As New crComparacionLiquidacionAltaLegajos
        ' The description and comments of the active liquidación are looked up once here and go
        ' into the PERIODO_ACTUAL header.
        Dim strDescripcionLiquidacion As String = BrimeLin.oLIQUIDACIONES.SELECT_DESCRIPCION(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)
        Dim strComentariosLiquidacion As String = BrimeLin.oLIQUIDACIONES.SELECT_COMENTARIOS(BrimeLin.Module1.ANIO_ACTIVADO, BrimeLin.Module1.MES_ACTIVADO, BrimeLin.Module1.LIQUIDACION_ACTIVADO)

        ' The whole dsCompara is handed to the report, and the report reads whichever of its
        ' tables it uses. The data must be loaded before the report is printed.
        cReporte.SetDataSource(dsCompara)
        cReporte.Refresh()

        ' Organization name and address are filled in as report parameters after the data is set.
        cReporte.SetParameterValue("NOMBRE_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        cReporte.SetParameterValue("DIRECCION_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        ' The reference period header is built from the text of the two textboxes exactly as the
        ' user sees them.
        cReporte.SetParameterValue("PERIODO_REFERENCIA", txtPeriodo.Text & " - " & txtDescripcion.Text)
        ' The liquidación number is padded to two digits, so 3 becomes "03". Period, description
        ' and comments are joined with " - ".
        cReporte.SetParameterValue("PERIODO_ACTUAL", PERIODO_ACTIVO() & " - " & Format(LIQUIDACION_ACTIVADO, "00") & " - " & strDescripcionLiquidacion & " - " & strComentariosLiquidacion)
        ' Uses the shared viewer form. ShowDialog blocks until the user closes it.
        frmReportesViewer.crv.ReportSource = cReporte
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = "Alta de legajos"
        frmReportesViewer.ShowDialog()

    End Sub

    ''' <summary>
    ''' Same flow as the altas report, but it uses the bajas report and also calls VerifyDatabase
    ''' after Refresh.
    ''' </summary>
    Private Sub cmdPadronImprimirBajas_Click(sender As Object, e As System.EventArgs) Handles cmdPadronImprimirBajas.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(BrimeLin.Module1.USUARIO, "SUELDOS", "LISTADOS", "COMPARACION DE LIQUIDACIONES") = False Then Exit Sub

        Dim cReporte As New crComparacionLiquidacionBajaLegajos
        Dim strDescripcionLiquidacion As String = BrimeLin.oLIQUIDACIONES.SELECT_DESCRIPCION(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)
        Dim strComentariosLiquidacion As String = BrimeLin.oLIQUIDACIONES.SELECT_COMENTARIOS(BrimeLin.Module1.ANIO_ACTIVADO, BrimeLin.Module1.MES_ACTIVADO, BrimeLin.Module1.LIQUIDACION_ACTIVADO)

        cReporte.SetDataSource(dsCompara)
        cReporte.Refresh()
        ' VerifyDatabase is called here after Refresh, which the altas legajos report does not do.
        cReporte.VerifyDatabase()

        cReporte.SetParameterValue("NOMBRE_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        cReporte.SetParameterValue("DIRECCION_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        cReporte.SetParameterValue("PERIODO_REFERENCIA", txtPeriodo.Text & " - " & txtDescripcion.Text)
        cReporte.SetParameterValue("PERIODO_ACTUAL", PERIODO_ACTIVO() & " - " & Format(LIQUIDACION_ACTIVADO, "00") & " - " & strDescripcionLiquidacion & " - " & strComentariosLiquidacion)
        frmReportesViewer.crv.ReportSource = cReporte
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = "Bajas de legajos"
        frmReportesViewer.ShowDialog()

    End Sub

    ''' <summary>
    ''' Same flow for the modifications report. It also calls VerifyDatabase after Refresh.
    ''' </summary>
    Private Sub cmdPadronImprimirModificaciones_Click(sender As Object, e As System.EventArgs) Handles cmdPadronImprimirModificaciones.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(BrimeLin.Module1.USUARIO, "SUELDOS", "LISTADOS", "COMPARACION DE LIQUIDACIONES") = False Then Exit Sub

        Dim cReporte As New crComparacionLiquidacionModificacionesLegajos
        Dim strDescripcionLiquidacion As String = BrimeLin.oLIQUIDACIONES.SELECT_DESCRIPCION(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)
        Dim strComentariosLiquidacion As String = BrimeLin.oLIQUIDACIONES.SELECT_COMENTARIOS(BrimeLin.Module1.ANIO_ACTIVADO, BrimeLin.Module1.MES_ACTIVADO, BrimeLin.Module1.LIQUIDACION_ACTIVADO)

        cReporte.SetDataSource(dsCompara)
        cReporte.Refresh()
        cReporte.VerifyDatabase()

        cReporte.SetParameterValue("NOMBRE_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        cReporte.SetParameterValue("DIRECCION_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        cReporte.SetParameterValue("PERIODO_REFERENCIA", txtPeriodo.Text & " - " & txtDescripcion.Text)
        cReporte.SetParameterValue("PERIODO_ACTUAL", PERIODO_ACTIVO() & " - " & Format(LIQUIDACION_ACTIVADO, "00") & " - " & strDescripcionLiquidacion & " - " & strComentariosLiquidacion)
        frmReportesViewer.crv.ReportSource = cReporte
        frmReportesViewer.WindowState = FormWindowState.Maximized
        ' The viewer caption identifies the report as the modifications of legajos.
        frmReportesViewer.Text = "Modificaciones de legajos"
        frmReportesViewer.ShowDialog()

    End Sub

    ''' <summary>
    ''' Concept-level altas report. It reads the same dsCompara that ApareoConceptos fills with
    ''' concept altas.
    ''' </summary>
    Private Sub cmdConceptosImprimirAltas_Click(sender As Object, e As System.EventArgs) Handles cmdConceptosImprimirAltas.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(BrimeLin.Module1.USUARIO, "SUELDOS", "LISTADOS", "COMPARACION DE LIQUIDACIONES") = False Then Exit Sub

        Dim cReporte As New crComparacionLiquidacionAltaConceptos
        Dim strDescripcionLiquidacion As String = BrimeLin.oLIQUIDACIONES.SELECT_DESCRIPCION(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)
        Dim strComentariosLiquidacion As String = BrimeLin.oLIQUIDACIONES.SELECT_COMENTARIOS(BrimeLin.Module1.ANIO_ACTIVADO, BrimeLin.Module1.MES_ACTIVADO, BrimeLin.Module1.LIQUIDACION_ACTIVADO)

        cReporte.SetDataSource(dsCompara)
        cReporte.Refresh()
        ' VerifyDatabase follows Refresh, as in the bajas and modifications reports.
        cReporte.VerifyDatabase()

        cReporte.SetParameterValue("NOMBRE_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        cReporte.SetParameterValue("DIRECCION_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        cReporte.SetParameterValue("PERIODO_REFERENCIA", txtPeriodo.Text & " - " & txtDescripcion.Text)
        cReporte.SetParameterValue("PERIODO_ACTUAL", PERIODO_ACTIVO() & " - " & Format(LIQUIDACION_ACTIVADO, "00") & " - " & strDescripcionLiquidacion & " - " & strComentariosLiquidacion)
        frmReportesViewer.crv.ReportSource = cReporte
        frmReportesViewer.WindowState = FormWindowState.Maximized
        ' The viewer caption is set to the same text as the legajo altas report.
        frmReportesViewer.Text = "Alta de legajos"
        frmReportesViewer.ShowDialog()

    End Sub

End Class
