''' <summary>
''' Fills a checkable list with every column definition from cColeccionCamposReportesXMLX, and lets
''' the user check columns one by one or with the all, none and invert buttons. Cancelar and Aceptar
''' report the choice through the cancelado flag and hide the form rather than closing it, so the
''' form and its checked items still exist afterwards.
''' </summary>
Public Class frmInformesXMLDisenio_ColumnasCampos

    ''' <summary>
    ''' Starts True, so only Aceptar with at least one checked item clears it.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmReportesXMLDisenioCampos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim c As New cColeccionCamposReportesXMLX
        For Each col As cColumnaInformeXML In c.Coleccion
            ' The first column is left empty to hold the check box.
            Dim nuevoItem As ListViewItem = lv.Items.Add("")
            nuevoItem.SubItems.Add(col.Formula)
            nuevoItem.SubItems.Add(col.Titulo1)
            nuevoItem.SubItems.Add(col.Titulo2)
            nuevoItem.SubItems.Add(col.Titulo3)
            nuevoItem.SubItems.Add(col.Longitud.ToString)
            nuevoItem.SubItems.Add(col.Formato)
            nuevoItem.SubItems.Add(col.Alin.ToString)
            ' IIf returns Object, so CStr is needed.
            nuevoItem.SubItems.Add(CStr(IIf(col.Totaliza, "√", "")))
        Next
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' With nothing checked, Aceptar does nothing: the form stays open and cancelado keeps its
        ' value.
        If lv.CheckedItems.Count = 0 Then Exit Sub
        Me.cancelado = False
        Me.Hide()
    End Sub

    Private Sub TodosToolStripButton_Click(sender As Object, e As EventArgs) Handles TodosToolStripButton.Click
        For Each li As ListViewItem In Me.lv.Items
            li.Checked = True
        Next
    End Sub

    Private Sub NingunoToolStripButton_Click(sender As Object, e As EventArgs) Handles NingunoToolStripButton.Click
        For Each li As ListViewItem In Me.lv.Items
            li.Checked = False
        Next
    End Sub

    Private Sub InvertirToolStripButton_Click(sender As Object, e As EventArgs) Handles InvertirToolStripButton.Click
        For Each li As ListViewItem In Me.lv.Items
            li.Checked = Not li.Checked
        Next
    End Sub

End Class
