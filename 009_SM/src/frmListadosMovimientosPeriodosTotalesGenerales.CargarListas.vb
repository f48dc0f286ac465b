' Fills three list views with the area, category and revista-situation codes found on payroll
' receipts whose year/month lies between the two period boxes, counting only receipts that have at
' least one concept row with TIPO at most 9. On load, both boxes are set to the active period, the
' lists are loaded, and then the select-all toolbar handler is called. After that, leaving either
' box with text that differs from the period last shown reloads all three lists. The fields
' periodo_desde_mostrado and periodo_hasta_mostrado record which range the lists reflect, and
' CargarLV blanks them on a query error so that the next exit from a box retries.
Imports System.Data.SqlClient
Imports System.Math
Imports BrimeLin.Module1
Imports BrareTor.Module1

Partial Public Class frmListadosMovimientosPeriodosTotalesGenerales
    Inherits System.Windows.Forms.Form

    Private Sub frmListadosMovimientosLiquidacionListadosPorConceptosAgrupadoPlanilla_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form is placed at the top-left corner of the screen before anything else is checked.
        Me.Top = 0
        Me.Left = 0

        '----------------------------------------------------------------------
        'CONTROL DE AÑO ACTIVADO
        '----------------------------------------------------------------------
        If ANIO_ACTIVADO = 0 Then
            ' Returning here leaves both period boxes empty and the lists unloaded, because
            ' nothing below runs when no year is activated.
            Exit Sub
        End If

        With Me
            .txtDesde.Text = PERIODO_ACTIVO()
            .txtHasta.Text = PERIODO_ACTIVO()
            ' Recording the shown periods to match the boxes means the first LostFocus on an
            ' unchanged box does not trigger a second load.
            .periodo_desde_mostrado = .txtDesde.Text
            .periodo_hasta_mostrado = .txtHasta.Text

            ' CargarLV reads both boxes, so both must be filled before this call.
            .CargarLV()
            ' This is called only after CargarLV, so the lists already hold the loaded rows when
            ' the handler runs.
            Call .SeleccionarTodoToolStripButton_Click(sender, e)
        End With

    End Sub

    Private Sub txtDesde_GotFocus(sender As Object, e As EventArgs) Handles txtDesde.GotFocus
        ' Selecting all the text on focus lets a new period be typed over the old one in a single
        ' pass.
        txtDesde.SelectAll()
    End Sub

    Private Sub txtDesde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDesde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDesde_LostFocus(sender As Object, e As EventArgs) Handles txtDesde.LostFocus
        With Me
            ' The comparison is against the last shown period, not the last typed text, so editing
            ' the box and then restoring the original value does nothing.
            If .txtDesde.Text <> .periodo_desde_mostrado Then

                ' The lists are cleared before validation, so an invalid period leaves them empty
                ' instead of showing rows for the previous range.
                Call .lvAreas.Items.Clear()
                Call .lvCategorias.Items.Clear()
                Call .lvSituacion.Items.Clear()

                ' On a failed check the shown period is not updated, so each later exit from the
                ' box with the same invalid text clears the lists and checks it again.
                If Not PeriodoOk(.txtDesde.Text) Then
                    Exit Sub
                End If

                ' CargarLV also reads txtHasta; if Desde sorts after Hasta, no receipt matches and
                ' the lists stay empty.
                ' Set before loading; on a query error CargarLV clears both shown periods, so
                ' leaving the box again with the same text retries the load.
                .periodo_desde_mostrado = .txtDesde.Text
                Call .CargarLV()

            End If

        End With

    End Sub

    Private Sub txtHasta_GotFocus(sender As Object, e As EventArgs) Handles txtHasta.GotFocus
        txtHasta.SelectAll()
    End Sub

    Private Sub txtHasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtHasta_LostFocus(sender As Object, e As EventArgs) Handles txtHasta.LostFocus
        With Me
            ' This mirrors the Desde handler, but it compares against periodo_hasta_mostrado.
            If .txtHasta.Text <> .periodo_hasta_mostrado Then

                Call .lvAreas.Items.Clear()
                Call .lvCategorias.Items.Clear()
                Call .lvSituacion.Items.Clear()

                ' An invalid Hasta also leaves all three lists empty and keeps the previous shown
                ' value, so the check repeats on the next LostFocus.
                If Not PeriodoOk(.txtHasta.Text) Then
                    Exit Sub
                End If

                ' As with Desde, this is set before loading and cleared on a load error.
                .periodo_hasta_mostrado = .txtHasta.Text
                Call .CargarLV()

            End If

        End With

    End Sub


    ''' <summary>
    ''' Runs three grouped queries on one connection and fills a DataTable for each. The list views
    ''' are filled only if all three queries succeed. Each receipt's period is built as text: STR
    ''' and LTRIM turn the year into digits, and RIGHT('00' + month, 2) pads MES 4 to '04'. The
    ''' result is joined as year/month and compared as a string against the box text. Because the
    ''' comparison is textual, the boxes must use the same year/two-digit-month form for the range
    ''' to be right.
    ''' </summary>
    Private Sub CargarLV()

        ' This flag lets the list filling below be skipped when any query throws.
        Dim ErrorAlCargar As Boolean = False
        Dim dtAreas As New DataTable
        Dim dtCategorias As New DataTable
        Dim dtSituacion As New DataTable
        Dim r As DataRow
        Dim lvi As ListViewItem

        ' Clearing here covers the Load path, which does not clear beforehand, and it guarantees
        ' empty lists if a query fails.
        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        ' The wait cursor and progress bar are restored after the Try block. The Catch handles
        ' every Exception, so they are reset whether or not the queries succeed.
        Cursor = Cursors.WaitCursor
        ProgressBarToolStripProgressBar1.Visible = True

        Try
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()

                ' The inner join drops receipts whose area code has no row in AREAS. The EXISTS
                ' subquery matches concept rows on year, month, liquidation and legajo, and GROUP
                ' BY collapses the remaining receipts to one row per area code and description,
                ' ordered by code.
                Using da As New SqlDataAdapter("SELECT " _
                                               & "LIQUIDACIONES_RECIBOS.CODIGO_AREA AS CODIGO, AREAS.DESCRIPCION " _
                                               & "FROM LIQUIDACIONES_RECIBOS " _
                                               & "INNER JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA " _
                                               & "WHERE " _
                                               & "LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE " _
                                               & "AND " _
                                               & "LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA " _
                                               & "AND " _
                                               & "EXISTS " _
                                               & "(" _
                                               & "SELECT * " _
                                               & "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                                               & "WHERE " _
                                               & "LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO " _
                                               & "AND " _
                                               & "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES " _
                                               & "AND " _
                                               & "LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION " _
                                               & "AND " _
                                               & "LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO " _
                                               & "AND " _
                                               & "TIPO <= 9 " _
                                               & ")" _
                                               & "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION " _
                                               & "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_AREA" _
                                               , cn)

                    ' The period bounds are sent as parameters, typed from the box strings, so the
                    ' comparison against the built year/month text stays a string comparison.
                    da.SelectCommand.Parameters.AddWithValue("@DESDE", txtDesde.Text)
                    da.SelectCommand.Parameters.AddWithValue("@HASTA", txtHasta.Text)
                    da.Fill(dtAreas)
                End Using

                ' This uses the same period and concept filter as the area query, grouped by
                ' category code joined with CATEGORIAS; categories missing from that table are
                ' dropped.
                Using da As New SqlDataAdapter("SELECT " _
                                               & "LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA AS CODIGO, CATEGORIAS.DESCRIPCION " _
                                               & "FROM LIQUIDACIONES_RECIBOS " _
                                               & "INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA " _
                                               & "WHERE " _
                                               & "LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE " _
                                               & "AND " _
                                               & "LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA " _
                                               & "AND " _
                                               & "EXISTS " _
                                               & "(" _
                                               & "SELECT * " _
                                               & "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                                               & "WHERE " _
                                               & "LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO " _
                                               & "AND " _
                                               & "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES " _
                                               & "AND " _
                                               & "LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION " _
                                               & "AND " _
                                               & "LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO " _
                                               & "AND " _
                                               & "TIPO <= 9 " _
                                               & ")" _
                                               & "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, CATEGORIAS.DESCRIPCION " _
                                               & "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA" _
                                               , cn)

                    da.SelectCommand.Parameters.AddWithValue("@DESDE", txtDesde.Text)
                    da.SelectCommand.Parameters.AddWithValue("@HASTA", txtHasta.Text)
                    da.Fill(dtCategorias)
                End Using

                ' This uses the same filter again, grouped by situation code joined with
                ' SITUACIONES_REVISTA; situations missing from that table are dropped.
                Using da As New SqlDataAdapter("SELECT " _
                                               & "LIQUIDACIONES_RECIBOS.CODIGO_SITUACION AS CODIGO, SITUACIONES_REVISTA.DESCRIPCION " _
                                               & "FROM LIQUIDACIONES_RECIBOS " _
                                               & "INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_SITUACION " _
                                               & "WHERE " _
                                               & "LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE " _
                                               & "AND " _
                                               & "LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA " _
                                               & "AND " _
                                               & "EXISTS " _
                                               & "(" _
                                               & "SELECT * " _
                                               & "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                                               & "WHERE " _
                                               & "LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO " _
                                               & "AND " _
                                               & "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES " _
                                               & "AND " _
                                               & "LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION " _
                                               & "AND " _
                                               & "LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO " _
                                               & "AND " _
                                               & "TIPO <= 9 " _
                                               & ")" _
                                               & "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SITUACIONES_REVISTA.DESCRIPCION " _
                                               & "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_SITUACION" _
                                               , cn)

                    da.SelectCommand.Parameters.AddWithValue("@DESDE", txtDesde.Text)
                    da.SelectCommand.Parameters.AddWithValue("@HASTA", txtHasta.Text)
                    da.Fill(dtSituacion)
                End Using

            End Using

        Catch ex As Exception
            ' A failure in any query leaves all three lists empty, since they were cleared above,
            ' and the error is shown to the user. The shown periods are cleared so the next
            ' LostFocus loads again.
            ErrorAlCargar = True
            periodo_desde_mostrado = String.Empty
            periodo_hasta_mostrado = String.Empty
            MessageBox.Show("Error al cargar los listados: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' This runs after success or failure alike, so the busy indicators never stay on.
        ProgressBarToolStripProgressBar1.Visible = False
        Cursor = Cursors.Default

        ' After an error the lists stay empty, because they were cleared at the start and nothing
        ' below runs.
        If Not ErrorAlCargar Then

            ' Each row becomes an item whose own text is empty, with the code and description
            ' added as the next two subitems. A null column yields an empty string through
            ' ToString.
            For Each r In dtAreas.Rows
                lvi = lvAreas.Items.Add("")
                lvi.SubItems.Add(r("codigo").ToString)
                lvi.SubItems.Add(r("descripcion").ToString)
            Next

            For Each r In dtCategorias.Rows
                lvi = lvCategorias.Items.Add("")
                lvi.SubItems.Add(r("codigo").ToString)
                lvi.SubItems.Add(r("descripcion").ToString)
            Next

            For Each r In dtSituacion.Rows
                lvi = lvSituacion.Items.Add("")
                lvi.SubItems.Add(r("codigo").ToString)
                lvi.SubItems.Add(r("descripcion").ToString)
            Next

        End If

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' Closing the form is the only action here; no state is saved.
        Me.Close()
    End Sub

End Class
