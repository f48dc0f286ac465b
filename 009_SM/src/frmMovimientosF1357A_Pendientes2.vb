Imports BrimeLin

''' <summary>
''' Lists the candidate legajos of PARAMETRO_LEGAJOS for the year PARAMETRO_EJERCICIO, all checked;
''' the caller computes the checked ones (legajo in SubItems(1)).
''' </summary>
Public Class frmMovimientosF1357A_Pendientes2
    ''' <summary>
    ''' Filled by the caller before the form is shown; each legajo becomes one row, in list order.
    ''' </summary>
    Public PARAMETRO_LEGAJOS As New List(Of Long)
    ''' <summary>
    ''' Used here only in the label.
    ''' </summary>
    Public PARAMETRO_EJERCICIO As Short
    ''' <summary>
    ''' Starts True, so closing the window any other way reads as cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub frmMovimientosF1357A_Pendientes2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblEjercicio.Text = "Ejercicio " & PARAMETRO_EJERCICIO.ToString
        lv.Items.Clear()
        For Each legajo As Long In PARAMETRO_LEGAJOS
            ' The item text is left empty, so the legajo lands in SubItems(1) and the name in
            ' SubItems(2), which is where the caller reads it.
            Dim it As ListViewItem = lv.Items.Add("")
            it.SubItems.Add(legajo.ToString)
            it.SubItems.Add(oLEGAJOS.SELECT_NOMBRE(legajo))
            ' Every candidate starts checked, so accepting at once computes the whole list.
            it.Checked = True
        Next
        lblCantidad.Text = "Legajos: " & lv.Items.Count.ToString
    End Sub

    Private Sub cmdTodos_Click(sender As Object, e As EventArgs) Handles cmdTodos.Click
        For Each it As ListViewItem In lv.Items
            it.Checked = True
        Next
    End Sub

    Private Sub cmdInvertir_Click(sender As Object, e As EventArgs) Handles cmdInvertir.Click
        For Each it As ListViewItem In lv.Items
            ' Each mark is flipped. For example, 3 checked out of 5 become the other 2.
            it.Checked = Not it.Checked
        Next
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' With nothing checked the form stays open, so after a non-cancelled close the caller has
        ' at least one legajo.
        If lv.CheckedItems.Count = 0 Then
            MessageBox.Show("Marque los legajos a liquidar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
