''' <summary>
''' Shows a DataTable prepared by the caller in a grid and lets the user confirm saving it. The
''' caller sets dt before the form loads and reads cancelado after it is hidden. Grabar accepts only
''' when at least one row has its ok column set.
''' </summary>
Public Class frmLegajosConceptosFijosPorConcepto_importar_monto_xlsx

    Public dt As DataTable

    Public cancelado As Boolean = True

    Private Sub frmLegajosConceptosFijosPorConcepto_importar_monto_xlsx_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim bi As New BindingSource
        bi.DataSource = dt
        ' The sort orders the grid's view only, so dt keeps its rows as given and must have a
        ' NOMBRE column.
        bi.Sort = "NOMBRE"

        dg.AutoGenerateColumns = False
        dg.DataSource = bi

    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim alguno As Boolean = False
        For Each dr As DataRow In dt.Rows
            If dr("ok") Then
                alguno = True
                Exit For
            End If
        Next
        If Not alguno Then
            MessageBox.Show("No hay registros que puedan grabarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
