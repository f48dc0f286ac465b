' Lists the leave records of one employee file, joined to their cause description and sorted
' newest first, and lets the user add, edit or delete them. Each action first checks the user's
' permission. Add and edit open frmPersonalLegajosLicencias2 as a modal dialog and reload the grid
' unless that dialog reports it was cancelled. A delete identifies the record by file number plus
' its start and end dates.
Imports BrimeLin.Module1
Imports BrimeLin
Imports QuaneVan
Imports System.Data.SqlClient
Public Class frmPersonalLegajosLicencias1

    ''' <summary>
    ''' File number that filters the grid and is passed to the dialog and to the delete. Load
    ''' queries with whatever value it holds at that moment.
    ''' </summary>
    Public legajo As Long

    Private Sub frmPersonalLegajosLicencias1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FillDG()
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = True Then
            With frmPersonalLegajosLicencias2
                .legajo = legajo
                ' Clearing the dates opens the dialog with no period set, whereas modify fills
                ' them from the selected row.
                .desde = Nothing
                .hasta = Nothing
                .ShowDialog()
                ' Reloading only when the dialog was not cancelled avoids a needless query after
                ' an aborted add.
                If Not .cancelado Then Call FillDG()
                .Close()
                .Dispose()
            End With
        End If
    End Sub

    Private Sub FillDG()
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            ' The LEFT JOIN keeps leaves whose cause has no matching type; their
            ' DESCRIPCION_TIPO_CAUSAL is then null.
            Using da As New SqlClient.SqlDataAdapter("SELECT *, TIPOS_CAUSAL_LICENCIA.DESCRIPCION AS DESCRIPCION_TIPO_CAUSAL FROM LEGAJOS_LICENCIAS LEFT JOIN TIPOS_CAUSAL_LICENCIA ON TIPOS_CAUSAL_LICENCIA.TIPO = LEGAJOS_LICENCIAS.CAUSAL WHERE LEGAJO = @legajo ORDER BY DESDE DESC", cn)
                da.SelectCommand.Parameters.AddWithValue("@legajo", legajo)
                Dim dt As New DataTable
                da.Fill(dt)

                ' Only the designer columns show, and the handlers below read cells by those
                ' column names, such as dgcDesde.
                dg.AutoGenerateColumns = False
                dg.DataSource = dt
            End Using
        End Using
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = True Then
            ' With an empty grid there is no current row, so nothing happens.
            If Not IsNothing(dg.CurrentRow) Then
                With frmPersonalLegajosLicencias2
                    .legajo = legajo
                    .txtTipo_causal.SelectedValue = dg.CurrentRow.Cells("dgcCausal").Value
                    ' The dates pass through text, so Date.Parse reads them with the current
                    ' culture.
                    .desde = Date.Parse(dg.CurrentRow.Cells("dgcDesde").Value.ToString)
                    .hasta = Date.Parse(dg.CurrentRow.Cells("dgcHasta").Value.ToString)
                    .txtTipo.SelectedValue = dg.CurrentRow.Cells("dgcTipo").Value
                    .chkPresentismo.Checked = dg.CurrentRow.Cells("dgcPresentismo").Value
                    .txtComentarios.Text = dg.CurrentRow.Cells("dgcComentarios").Value.ToString
                    .ShowDialog()
                    If .cancelado = False Then Call FillDG()
                    .Close()
                    .Dispose()
                End With
            End If
        End If
    End Sub

    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = True Then
            If Not IsNothing(dg.CurrentRow) Then
                ' Button2 makes No the default, so pressing Enter does not delete.
                If MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub
                ' The start and end dates of the selected row, together with the file number, pick
                ' the record to remove.
                oLEGAJOS.DELETE_LICENCIAS(legajo, Date.Parse(dg.CurrentRow.Cells("dgcDesde").Value.ToString), Date.Parse(dg.CurrentRow.Cells("dgcHasta").Value.ToString))
                Call FillDG()
                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
