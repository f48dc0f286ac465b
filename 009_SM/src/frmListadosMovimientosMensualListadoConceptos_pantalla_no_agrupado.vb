Imports BrimeLin

Public Class frmListadosMovimientosMensualListadoConceptos_pantalla_no_agrupado

    ''' <summary>
    ''' Set by the caller before the form is shown: the month (year and month) and the concept
    ''' whose receipt lines are listed.
    ''' </summary>
    Public anio As Short
    Public mes As Short
    Public codigo As Integer

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lists every receipt line of the concept in the month, with the totals of quantity and amount.
    ''' </summary>
    Private Sub frmListadosMovimientosMensualListadoConceptos_pantalla_no_agrupado_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim filtro As cFiltroRecibos = FiltroMes(anio, mes)

        Dim dt As DataTable = RecibosConConcepto(filtro, codigo)
        dg.AutoGenerateColumns = False
        dg.DataSource = dt

        txtTotal_cantidad.Text = Format(Sumar(dt, "CANTIDAD"), "#,###,##0.00")
        txtTotal_monto.Text = Format(Sumar(dt, "MONTO"), "#,###,##0.00")
        RegistrosToolStripStatusLabel.Text = "Registros: " & dt.Rows.Count.ToString

    End Sub

End Class
