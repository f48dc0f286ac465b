''' <summary>
''' Shows the legajos the group search found (dtREGISTROS) so the user confirms them before the
''' amounts are generated.
''' </summary>
Public Class frmMovimientos_pagos_ventanilla_agregar_grupo2
    Public dtREGISTROS As DataTable
    ''' <summary>
    ''' Starts True, and only Aceptar sets it False.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub frmMovimientos_pagos_ventanilla_agregar_grupo2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dg.AutoGenerateColumns = False
        dg.DataSource = dtREGISTROS
        Dim neto As Decimal = 0
        Dim saldo As Decimal = 0
        For Each r As DataRow In dtREGISTROS.Rows
            ' Null NETO or SALDO cells are skipped, so they add nothing to the totals. Rows with
            ' NETO 100 and a null NETO show "Neto: 100.00".
            If Not IsDBNull(r("NETO")) Then neto += CDec(r("NETO"))
            If Not IsDBNull(r("SALDO")) Then saldo += CDec(r("SALDO"))
        Next
        RegistrosToolStripStatusLabel.Text = "Legajos: " & dtREGISTROS.Rows.Count.ToString
        TotalToolStripStatusLabel.Text = "Neto: " & Format(neto, "#,##0.00") & "   Saldo: " & Format(saldo, "#,##0.00")
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        CANCELADO = False
        ' Hide keeps the form alive, so the caller can still read CANCELADO and dtREGISTROS.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
