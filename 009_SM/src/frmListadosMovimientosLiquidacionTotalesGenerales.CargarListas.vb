' Fills the four checkable lists of planillas, areas, categories and situations for one
' liquidation period, and lets the user choose another period. On load, when a year is active,
' txtPeriodo is built from the active period and liquidation number, and CargarLV runs. CargarLV
' reads year, month and liquidation back out of txtPeriodo and runs four grouped queries on one
' connection. Only when all four succeed does it add every row to its list as a checked item.
' txtPeriodo is the state shared by every query, so it must hold a full period before CargarLV is
' called.
Imports BrimeLin
Imports System.Data.SqlClient

Partial Public Class frmListadosMovimientosLiquidacionTotalesGenerales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pins the form to the top-left corner. When no year is active, the period box and all four
    ''' lists stay empty.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionListadosPorConceptosAgrupadoPlanilla_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        If ANIO_ACTIVADO Then
            ' The result has the shape year/month-liquidation, the same shape cmdBuscarPeriodo
            ' writes. The liquidation is padded to two digits, so liquidation 3 becomes "-03".
            txtPeriodo.Text = PERIODO_ACTIVO() & "-" & Format(LIQUIDACION_ACTIVADO, "00")
            periodo_mostrado = txtPeriodo.Text
            CargarLV()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds all four lists from scratch for the period in txtPeriodo.
    ''' </summary>
    Private Sub CargarLV()
        ' The lists are cleared before any query runs, so after a failed load they stay empty
        ' rather than showing the previous period.
        lvPlanillas.Items.Clear()
        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        Dim dtPlanillas As New DataTable
        Dim dtCategorias As New DataTable
        Dim dtAreas As New DataTable
        Dim dtSituacion As New DataTable
        ' Set only by the Catch block. It keeps a partial load, where some tables filled and
        ' others did not, from reaching the lists.
        Dim error_al_cargar As Boolean = False

        ' The cursor is restored after the Try, so it returns to normal whether or not a query
        ' throws.
        Cursor = Cursors.WaitCursor

        Try
            ' One connection serves all four adapters, each disposed as soon as its table is
            ' filled.
            Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()
                ' Each distinct area and planilla number pair in the period's recibos becomes one
                ' row, joined to AREAS for its description. Unlike the other three queries, this
                ' one has no concepts filter.
                Using da = New SqlDataAdapter("SELECT LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) AS PERIODO, LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION AS DESCRIPCION_AREA, NUMERO_PLANILLA " _
                                              & "FROM LIQUIDACIONES_RECIBOS " _
                                              & "INNER JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA " _
                                              & "WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " " _
                                              & "GROUP BY LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2), LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION, NUMERO_PLANILLA " _
                                              & "ORDER BY LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2), LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION, NUMERO_PLANILLA", cn)
                    da.Fill(dtPlanillas)
                End Using

                ' Returns each area that has at least one recibo in the period with a concept of
                ' TIPO 9 or lower for the same legajo. Recibos without such a concept do not make
                ' their area appear.
                Using da = New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_AREA AS CODIGO, AREAS.DESCRIPCION " _
                                              & "FROM LIQUIDACIONES_RECIBOS " _
                                              & "INNER JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA " _
                                              & "WHERE LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND " _
                                              & "EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                                              & "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND " _
                                              & "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND " _
                                              & "LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND " _
                                              & "LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND TIPO <= 9) " _
                                              & "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION " _
                                              & "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_AREA", cn)
                    da.Fill(dtAreas)
                End Using
                ' The same filter as the areas query, applied to category codes joined to
                ' CATEGORIAS.
                Using da = New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA AS CODIGO, CATEGORIAS.DESCRIPCION " _
                                              & "FROM LIQUIDACIONES_RECIBOS " _
                                              & "INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA " _
                                              & "WHERE LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND " _
                                              & "EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                                              & "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND " _
                                              & "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND " _
                                              & "LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND " _
                                              & "LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND TIPO <= 9) " _
                                              & "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, CATEGORIAS.DESCRIPCION " _
                                              & "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA", cn)
                    da.Fill(dtCategorias)
                End Using

                ' The same filter again, this time grouping by situation code joined to
                ' SITUACIONES_REVISTA.
                Using da = New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_SITUACION AS CODIGO, SITUACIONES_REVISTA.DESCRIPCION " _
                                              & "FROM LIQUIDACIONES_RECIBOS " _
                                              & "INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_SITUACION " _
                                              & "WHERE LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND " _
                                              & "EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                                              & "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND " _
                                              & "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND " _
                                              & "LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND " _
                                              & "LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND TIPO <= 9) " _
                                              & "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SITUACIONES_REVISTA.DESCRIPCION " _
                                              & "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_SITUACION", cn)
                    da.Fill(dtSituacion)
                End Using
            End Using
        Catch ex As Exception
            ' Any failure in opening the connection or in any of the four fills ends up here, and
            ' the remaining queries are skipped.
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            error_al_cargar = True
        End Try

        Cursor = Cursors.Default

        ' The lists are filled in memory only after all queries have finished. Every item starts
        ' checked, so by default the selection covers everything in the period.
        If Not error_al_cargar Then
            ' Each item's text is empty; the code goes in the first subitem and the description in
            ' the second.
            For Each dr As DataRow In dtSituacion.Rows
                Dim lvi = lvSituacion.Items.Add("")
                lvi.SubItems.Add(dr("codigo").ToString)
                lvi.SubItems.Add(dr("descripcion").ToString)
                lvi.Checked = True
            Next
            For Each dr As DataRow In dtPlanillas.Rows
                Dim lvi = lvPlanillas.Items.Add("")
                lvi.SubItems.Add(dr("codigo_area").ToString)
                lvi.SubItems.Add(dr("descripcion_area").ToString)
                ' The planilla number is zero-padded to six digits, so 42 is shown as "000042".
                lvi.SubItems.Add(Format(dr("numero_planilla"), "000000"))
                lvi.Checked = True
            Next
            For Each dr As DataRow In dtAreas.Rows
                Dim lvi = lvAreas.Items.Add("")
                lvi.SubItems.Add(dr("codigo").ToString)
                lvi.SubItems.Add(dr("descripcion").ToString)
                lvi.Checked = True
            Next
            For Each dr As DataRow In dtCategorias.Rows
                Dim lvi = lvCategorias.Items.Add("")
                lvi.SubItems.Add(dr("codigo").ToString)
                lvi.SubItems.Add(dr("descripcion").ToString)
                lvi.Checked = True
            Next
        End If

    End Sub

    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the user pick any liquidation from a search dialog in place of the active one.
    ''' </summary>
    Private Sub cmdBuscarPeriodo_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarPeriodo.Click
        ' Refers to the project's default instance of frmBuscarLiquidacion, and ShowDialog blocks
        ' until that dialog closes.
        Dim f = frmBuscarLiquidacion
        f.ShowDialog()
        If Not f.cancelado Then
            ' The text is built in the same year/month-liquidation shape as on load. For example,
            ' year Y, month 7 and liquidation 1 give "Y/07-01".
            txtPeriodo.Text = f.anio.ToString + "/" + Format(f.mes, "00") + "-" + Format(f.liquidacion, "00")
            txtPeriodo.Focus()
            ' The text box's leave handler is called directly, so it runs on the new period at
            ' once instead of waiting for focus to move away.
            txtPeriodo_LostFocus(sender, e)
        End If
        ' Only the local reference is cleared.
        f = Nothing
    End Sub

End Class
