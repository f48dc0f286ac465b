''' <summary>
''' Shows the legajos the group search found (dt) so the user confirms them before the
''' amounts are generated.
''' </summary>
Public Class frmMovimientosCrMacro_agregar_grupo2
    ''' <summary>
    ''' Set by the caller before the form is shown, because Load reads its rows at once; each row
    ''' needs NETO and SALDO columns, which are summed for the status bar.
    ''' </summary>
    Public dt As DataTable
    ''' <summary>
    ''' Starts True, so a window closed other than through Aceptar reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmMovimientosCrMacro_agregar_grupo2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dg.AutoGenerateColumns = False
        dg.DataSource = dt
        ' The totals skip DBNull cells. For example, NETO values 100, null and 50.5 add up to
        ' "Neto: 150.50".
        Dim neto As Decimal = 0
        Dim saldo As Decimal = 0
        For Each r As DataRow In dt.Rows
            If Not IsDBNull(r("NETO")) Then neto += CDec(r("NETO"))
            If Not IsDBNull(r("SALDO")) Then saldo += CDec(r("SALDO"))
        Next
        RegistrosToolStripStatusLabel.Text = "Legajos: " & dt.Rows.Count.ToString
        TotalToolStripStatusLabel.Text = "Neto: " & Format(neto, "#,##0.00") & "   Saldo: " & Format(saldo, "#,##0.00")
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
