''' <summary>
''' Caller assigns dt before showing the form. Load fills lv with one item per row, in row order.
''' Aceptar then reads the selected row's key columns into the public fields, clears cancelado and
''' hides. Callers check cancelado and the fields once the form is hidden.
''' </summary>
Public Class frmBuscarPlanilla
    Public cancelado As Boolean = True
    Public dt As DataTable 'tabla donde se encuentras las planillas
    Public drow As DataRow
    Public periodo As String
    Public liquidacion As Short
    Public codigo_area As Short
    Public codigo_particion As Short
    Public planilla As Integer

    Private Sub frmBuscarPlanillaLiquidacion_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        For Each row As DataRow In dt.Rows
            ' Text is the count before adding minus one, so the items read "-1", "0", "1", and so
            ' on.
            Dim element As ListViewItem = lv.Items.Add(CStr(lv.Items.Count - 1))
            element.SubItems.Add(row("periodo").ToString)
            element.SubItems.Add(row("liquidacion").ToString)
            element.SubItems.Add(row("descripcion_area").ToString)
            element.SubItems.Add(row("descripcion_particion").ToString)
            ' Pads the plan number to six digits, e.g. 42 becomes "000042".
            element.SubItems.Add(Format(row("numero_planilla"), "000000"))
        Next
    End Sub

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click
        If lv.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ' The list index maps straight to the table row because Load adds the items in row order.
        drow = Me.dt.Rows(lv.SelectedItems.Item(0).Index)
        periodo = Me.dt.Rows(lv.SelectedItems.Item(0).Index).Item("periodo").ToString()
        liquidacion = CType(Me.dt.Rows(Me.lv.SelectedItems.Item(0).Index).Item("liquidacion"), Short)
        codigo_area = CType(Me.dt.Rows(Me.lv.SelectedItems.Item(0).Index).Item("codigo_area"), Short)
        codigo_particion = CType(Me.dt.Rows(Me.lv.SelectedItems.Item(0).Index).Item("codigo_particion"), Short)
        planilla = CType(Me.dt.Rows(Me.lv.SelectedItems.Item(0).Index).Item("numero_planilla"), Integer)
        ' Set only after every conversion succeeds, so a failed cast leaves cancelado unchanged.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
