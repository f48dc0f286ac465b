''' <summary>
''' Lets the user build a filter condition as free text in txtCondicion, by typing, by adding a
''' field name from the list, or by adding the caption of one of the seven operator buttons. The
''' caller fills arowsCamposSeleccionados before the form loads, and Load turns each row into a list
''' entry. Accept and Cancel only hide the form, so the caller can still read cancelado and
''' txtCondicion afterwards.
''' </summary>
Public Class frmListadosmovimientosExportarLiquidacionXLSX_Propiedades_EditarFiltro
  'propiedades del formulario
  Public cancelado As Boolean = True


  'propiedades del que llama 
  Public arowsCamposSeleccionados() As DataRow


  Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
    cancelado = False
    Me.Hide()
  End Sub

  Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
    cancelado = True
    Me.Hide()
  End Sub

  Private Sub lv_DoubleClick(sender As Object, e As EventArgs) Handles lv.DoubleClick
    'inserta un campo en la condicion
    If lv.SelectedItems.Count = 0 Then Exit Sub
    With lv.SelectedItems.Item(0)
      ' SubItems(0) is the blank item text, so index 1 is the campo value, not the leyenda, and it
      ' is added with no separator.
      txtCondicion.Text = txtCondicion.Text + .SubItems(1).Text
    End With
  End Sub

  Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    ' Adds the button's own caption exactly as it is, with no spacing.
    txtCondicion.Text = txtCondicion.Text + Button1.Text
  End Sub

  Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
    txtCondicion.Text = txtCondicion.Text + Button2.Text
  End Sub

  Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
    txtCondicion.Text = txtCondicion.Text + Button3.Text
  End Sub

  Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
    txtCondicion.Text = txtCondicion.Text + Button4.Text
  End Sub

  Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
    txtCondicion.Text = txtCondicion.Text + Button5.Text
  End Sub

  Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
    txtCondicion.Text = txtCondicion.Text + Button6.Text
  End Sub

  Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
    txtCondicion.Text = txtCondicion.Text + Button7.Text
  End Sub

  Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
    If lv.SelectedItems.Count = 0 Then Exit Sub
    With lv.SelectedItems.Item(0)
      txtCondicion.Text = txtCondicion.Text + .SubItems(1).Text
    End With
  End Sub

  Private Sub frmListadosmovimientosExportarXLSX_Propiedades_EditarFiltro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' Each row needs "campo" and "leyenda" columns, and this array must be set before the form is
    ' shown.
    For Each rowCampo As DataRow In arowsCamposSeleccionados
      With lv.Items.Add("")
        .SubItems.Add(rowCampo("campo").ToString)
        .SubItems.Add(rowCampo("leyenda").ToString)
      End With
    Next
  End Sub
End Class
