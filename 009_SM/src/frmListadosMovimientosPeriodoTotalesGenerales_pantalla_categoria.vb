Imports BrimeLin

Public Class frmListadosMovimientosPeriodoTotalesGenerales_pantalla_categoria

    ''' <summary>
    ''' Set by the caller before the form is shown: the first and last period ("yyyy/mm") of the range.
    ''' </summary>
    Public desde As String
    Public hasta As String

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub frmListadosMovimientosPeriodoTotalesGenerales_pantalla_categoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Nothing is picked yet: the totals start at zero in the user's number format.
        lv_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Lists the totals per concept of the categoría picked in the list, each amount in the column
    ''' of its type, and the totals of every column below the grid.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged

        ' Emptied first, so that while nothing is picked the grid and the totals show nothing.
        dg.DataSource = Nothing
        MostrarTotalesConceptos(Nothing, txtTotal_remunerativo, txtTotal_sac, txtTotal_noremunerativo, txtTotal_asignacionfamiliar, txtTotal_retencion, txtTotal_contribucion, txtTotal_provisionsac, txtTotal_neto)
        If lv.SelectedItems.Count = 0 Then Exit Sub

        Dim filtro As cFiltroRecibos = FiltroPeriodos(desde, hasta)
        filtro.AgregarCodigo("CODIGO_CATEGORIA", lv.SelectedItems(0).SubItems(1).Text)

        Dim dt As DataTable = TotalesPorConcepto(filtro)
        dg.AutoGenerateColumns = False
        dg.DataSource = dt.DefaultView

        MostrarTotalesConceptos(dt, txtTotal_remunerativo, txtTotal_sac, txtTotal_noremunerativo, txtTotal_asignacionfamiliar, txtTotal_retencion, txtTotal_contribucion, txtTotal_provisionsac, txtTotal_neto)
        RegistrosToolStripStatusLabel.Text = "Registros: " & dt.Rows.Count.ToString

    End Sub

End Class
