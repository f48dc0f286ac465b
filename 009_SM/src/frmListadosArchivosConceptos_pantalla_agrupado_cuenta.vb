Public Class frmListadosArchivosConceptos_pantalla_agrupado_cuenta

    Dim dt As New DataTable
    Dim bs As New BindingSource

    Private Sub frmListadosArchivosConceptos_pantalla_agrupado_cuenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        bs.DataSource = dt
        ' Only the designer columns are shown, matched by DataPropertyName.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
    End Sub

    ''' <summary>
    ''' Lists the concepts charged to the account picked in the list.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        ' Fill only appends rows, so the table is emptied first; with nothing picked it stays empty.
        dt.Rows.Clear()
        If lv.SelectedItems.Count = 0 Then
            RegistrosToolStripStatusLabel.Text = "Registros: 0"
            Exit Sub
        End If

        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT CONCEPTOS.CODIGO, CONCEPTOS.DESCRIPCION, CONCEPTOS.TIPO, TIPOS_CONCEPTO.DESCRIPCION AS DESCRIPCION_TIPO, CONCEPTOS.COMENTARIOS FROM CONCEPTOS INNER JOIN TIPOS_CONCEPTO ON TIPOS_CONCEPTO.TIPO = CONCEPTOS.TIPO WHERE CONCEPTOS.CODIGO_CUENTA = @CODIGO_CUENTA ORDER BY CONCEPTOS.CODIGO", cn)
                ' SubItems(1) is the account code.
                da.SelectCommand.Parameters.AddWithValue("@CODIGO_CUENTA", Long.Parse(lv.SelectedItems(0).SubItems(1).Text))
                da.Fill(dt)
                ' Bound again so that the grid maps its columns to the ones Fill has just added (Mono maps them only on binding).
                dg.DataSource = Nothing : dg.DataSource = bs
            End Using
        End Using

        RegistrosToolStripStatusLabel.Text = "Registros: " & dt.Rows.Count
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
