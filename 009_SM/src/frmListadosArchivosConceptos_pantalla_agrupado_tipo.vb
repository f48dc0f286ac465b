''' <summary>
''' Shows the concepts of the type picked in list view lv, each joined with its account and type
''' descriptions. On load, grid dg is bound through bs to the shared table dt. Each selection change
''' clears dt, refills it from SQL Server filtered by the selected item's type, and updates the
''' record count label.
''' </summary>
Public Class frmListadosArchivosConceptos_pantalla_agrupado_tipo

    Dim dt As New DataTable
    Dim bs As New BindingSource


    Private Sub frmListadosArchivosConceptos_pantalla_no_agrupado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        bs.DataSource = dt
        ' With column generation off, only the grid's own predefined columns appear.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
    End Sub
    Private Sub lvTipos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        ' Cleared before the selection check, so clearing the selection empties the grid while the
        ' count label keeps its last value.
        dt.Rows.Clear()
        If Not lv.SelectedItems.Count = 0 Then
            Dim lvi As ListViewItem
            lvi = lv.SelectedItems(0)

            Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()
                Using da As New SqlClient.SqlDataAdapter("SELECT *, CUENTAS.DESCRIPCION AS DESCRIPCION_CUENTA, TIPOS_CONCEPTO.DESCRIPCION AS DESCRIPCION_TIPO FROM CONCEPTOS INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA INNER JOIN TIPOS_CONCEPTO ON TIPOS_CONCEPTO.TIPO = CONCEPTOS.TIPO WHERE CONCEPTOS.TIPO = @TIPO ORDER BY CONCEPTOS.CODIGO", cn)
                    ' The type code comes from the selected item's second column (index 1), not
                    ' its main text.
                    da.SelectCommand.Parameters.AddWithValue("@TIPO", lvi.SubItems(1).Text)
                    da.Fill(dt)
                    ' Bound again so that the grid maps its columns to the ones Fill has just added (Mono maps them only on binding).
                    dg.DataSource = Nothing : dg.DataSource = bs
                End Using
            End Using

            ' The count is read from dt after Fill, so twelve matching concepts show "Registros:
            ' 12".
            RegistrosToolStripStatusLabel.Text = "Registros: " & dt.Rows.Count
        End If
    End Sub


End Class
