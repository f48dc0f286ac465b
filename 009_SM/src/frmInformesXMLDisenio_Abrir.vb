''' <summary>
''' Fills the list lv with every row of PLANTILLAS_REPORTE, sorted by name, when the form loads.
''' Each name is both the item text and its first subitem, with image index 0. Seleccionar clears
''' cancelado and hides the form only when a row is selected. Cancelar hides it and leaves cancelado
''' True. Because the form is hidden rather than closed, the caller can still read cancelado and the
''' selection in lv.
''' </summary>
Public Class frmInformesXMLDisenio_Abrir
    Public cancelado As Boolean = True

    Private Sub frmListadosMovimientosExportarLiquidacionXLSX_Abrir_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT * FROM PLANTILLAS_REPORTE ORDER BY NOMBRE", cn)
                Dim dr As SqlClient.SqlDataReader
                dr = cm.ExecuteReader
                While dr.Read
                    lv.Items.Add("", dr("nombre").ToString, 0).SubItems.Add(dr("nombre").ToString)
                End While
                dr.Close()
            End Using
        End Using
    End Sub

    Private Sub cmdSeleccionar_Click(sender As Object, e As EventArgs) Handles cmdSeleccionar.Click
        If lv.SelectedItems.Count <> 0 Then
            cancelado = False
            Me.Hide()
        End If
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
