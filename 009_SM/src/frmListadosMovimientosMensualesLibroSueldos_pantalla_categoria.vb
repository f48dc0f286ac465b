Imports BrimeLin

Public Class frmListadosMovimientosMensualesLibroSueldos_pantalla_categoria

    ''' <summary>
    ''' Set by the caller before the form is shown: the month (year and month) whose liquidations are listed.
    ''' </summary>
    Public anio As Short
    Public mes As Short

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub frmListadosMovimientosMensualesLibroSueldos_pantalla_categoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Nothing is picked yet: the totals start at zero in the user's number format.
        lv_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Lists the receipts of the categoría picked in the list, with their amounts by type, and the totals.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged

        ' Emptied while nothing is picked, so no figures of an earlier pick stay on screen.
        If lv.SelectedItems.Count = 0 Then
            dg.DataSource = Nothing
            dgRecibo.DataSource = Nothing
            txtTotal_remunerativo.Text = Format(0, "#,###,##0.00")
            txtTotal_sac.Text = Format(0, "#,###,##0.00")
            txtTotal_noremunerativo.Text = Format(0, "#,###,##0.00")
            txtTotal_asignacionfamiliar.Text = Format(0, "#,###,##0.00")
            txtTotal_retencion.Text = Format(0, "#,###,##0.00")
            txtTotal_neto.Text = Format(0, "#,###,##0.00")
            RegistrosToolStripStatusLabel.Text = "Registros: 0"
            Exit Sub
        End If

        Dim filtro As cFiltroRecibos = FiltroMes(anio, mes)
        filtro.AgregarCodigo("CODIGO_CATEGORIA", lv.SelectedItems(0).SubItems(1).Text)

        Dim dt As DataTable = RecibosPorLegajo(filtro, False)
        txtTotal_remunerativo.Text = Format(Sumar(dt, "REMUNERATIVO"), "#,###,##0.00")
        txtTotal_sac.Text = Format(Sumar(dt, "SAC"), "#,###,##0.00")
        txtTotal_noremunerativo.Text = Format(Sumar(dt, "NO_REMUNERATIVO"), "#,###,##0.00")
        txtTotal_asignacionfamiliar.Text = Format(Sumar(dt, "ASIGNACION_FAMILIAR"), "#,###,##0.00")
        txtTotal_retencion.Text = Format(Sumar(dt, "RETENCION"), "#,###,##0.00")
        txtTotal_neto.Text = Format(Sumar(dt, "NETO"), "#,###,##0.00")
        RegistrosToolStripStatusLabel.Text = "Registros: " & dt.Rows.Count.ToString

        ' Binding moves the current cell, which loads the concepts of the first employee.
        dg.AutoGenerateColumns = False
        dg.DataSource = dt

    End Sub

    ''' <summary>
    ''' Shows the concepts of the receipt the cursor is on.
    ''' </summary>
    Private Sub dg_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg.CurrentCellChanged

        dgRecibo.DataSource = Nothing
        If dg.CurrentRow Is Nothing Then Exit Sub

        Dim fila As DataRowView = CType(dg.CurrentRow.DataBoundItem, DataRowView)
        Dim filtro As cFiltroRecibos = FiltroLiquidacion(CShort(fila("ANIO")), CShort(fila("MES")), CShort(fila("LIQUIDACION")))
        filtro.Agregar("LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO", "@LEGAJO", CLng(fila("LEGAJO")))

        Dim dt As DataTable = TotalesPorConcepto(filtro)
        dgRecibo.AutoGenerateColumns = False
        dgRecibo.DataSource = dt.DefaultView

    End Sub

End Class
