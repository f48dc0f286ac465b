''' <summary>
''' Identification of the Libro de Sueldos Digital file (two letters written in record 01):
''' "SJ" writes the liquidation records 02 and 03 as well; "RE" writes only the header and record 04.
''' </summary>
Public Class frmSJ_ListadosMovimientosGenerarLSDTipo
    Public CANCELADO As Boolean = True
    Public RESPUESTA As String = ""

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If optSJ.Checked Then
            RESPUESTA = "SJ"
        ElseIf optRE.Checked Then
            RESPUESTA = "RE"
        Else
            MessageBox.Show("Seleccione una opción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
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
