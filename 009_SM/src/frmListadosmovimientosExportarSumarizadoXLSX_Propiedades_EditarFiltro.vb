''' <summary>
''' Builds a filter condition as free text. On load, each row in arowsCamposSeleccionados is listed
''' in lv. Double-clicking an item, or using ToolStripMenuItem1, appends that row's campo to
''' txtCondicion, and Button1 to Button7 append their captions. The caller must set
''' arowsCamposSeleccionados before the form loads. Accept and cancel only hide the form, so the
''' caller can still read cancelado and txtCondicion afterwards.
''' </summary>
Public Class frmListadosmovimientosExportarSumarizadoXLSX_Propiedades_EditarFiltro
    ''' <summary>
    ''' Starts True, so any exit other than cmdAceptar reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    Public arowsCamposSeleccionados() As DataRow
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        cancelado = False
        Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.DoubleClick
        ' A nonzero Count converts to True; only the first selected item is used.
        If lv.SelectedItems.Count Then
            With lv.SelectedItems.Item(0)
                ' SubItems(1) holds campo because SubItems(0) is the item's own empty text.
                Me.txtCondicion.Text += .SubItems(1).Text
            End With
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each button inserts its own caption, so editing a button's Text changes what is
        ' appended.
        Me.txtCondicion.Text += Me.Button1.Text
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.txtCondicion.Text += Me.Button2.Text
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.txtCondicion.Text += Me.Button3.Text
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.txtCondicion.Text += Me.Button4.Text
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.txtCondicion.Text += Me.Button5.Text
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.txtCondicion.Text += Me.Button6.Text
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.txtCondicion.Text += Me.Button7.Text
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If lv.SelectedItems.Count Then
            With lv.SelectedItems.Item(0)
                Me.txtCondicion.Text += .SubItems(1).Text
            End With
        End If
    End Sub

    Private Sub frmListadosmovimientosExportarXLSX_Propiedades_EditarFiltro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If this is Nothing, the loop throws.
        For Each row As DataRow In arowsCamposSeleccionados
            ' Column 0 stays blank; campo goes in SubItems(1) and leyenda in SubItems(2).
            With lv.Items.Add("")
                .SubItems.Add(row("campo").ToString)
                .SubItems.Add(row("leyenda").ToString)
            End With
        Next
    End Sub
End Class
