Partial Public Class frmListadosMovimientosMensualTotalesGenerales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unchecks every item in the list for the active tab, the reverse of Seleccionar todo.
    ''' </summary>
    Private Sub DeseleccionarTodoToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        ' This branches on the tab caption, as Seleccionar todo does.
        Select Case Me.tc.TabPages(Me.tc.SelectedIndex).Text
            Case "Agrupado por Planilla"
                For Each o As ListViewItem In Me.lvPlanillas.Items
                    o.Checked = False
                Next
            Case "Agrupado por Area"
                For Each o As ListViewItem In Me.lvAreas.Items
                    o.Checked = False
                Next
            Case "Agrupado por Categoria"
                For Each o As ListViewItem In Me.lvCategorias.Items
                    o.Checked = False
                Next
            Case "Agrupado por Situación de Revista"
                For Each o As ListViewItem In Me.lvSituacion.Items
                    o.Checked = False
                Next
        End Select
    End Sub

End Class
