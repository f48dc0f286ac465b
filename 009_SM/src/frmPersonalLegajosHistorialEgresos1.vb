Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

''' <summary>
''' Shows the exit-and-rehire history rows of one employee file number (legajo) and opens a second
''' form to add or edit them. The caller must set legajo before the form loads, because the load
''' handler queries with it.
''' </summary>
Public Class frmPersonalLegajosHistorialEgresos1
    ''' <summary>
    ''' Used as the filter for the grid query and passed to the edit form and to the delete call.
    ''' </summary>
    Public legajo As Long

    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") Then Exit Sub
        With frmPersonalLegajosHistorialEgresos2
            .legajo = legajo
            ' New entries pass 0 as the record number, whereas cmdModificar passes the selected
            ' row's dgcRegistro value.
            .registro_historial = 0
            .ShowDialog()
            ' The grid is reloaded only when the dialog reports it was not cancelled.
            If .cancelado = False Then
                FillDataGrid()
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") Then Exit Sub
        If IsNothing(dg.CurrentRow) Then Exit Sub
        ' The row whose dgcVigente cell is true cannot be edited; cmdBorrar applies the same rule
        ' before deleting.
        If dg.CurrentRow.Cells("dgcVigente").Value Then
            MessageBox.Show("No puede modificar el registro vigente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        With frmPersonalLegajosHistorialEgresos2
            .legajo = legajo
            .registro_historial = dg.CurrentRow.Cells("dgcRegistro").Value
            ' Dates go into the text boxes as day/month/year, so 5 March 2020 becomes 05/03/2020.
            .txtEgreso.Text = Format(dg.CurrentRow.Cells("dgcEgreso").Value, "dd/MM/yyyy")
            .txtIngreso.Text = Format(dg.CurrentRow.Cells("dgcIngreso").Value, "dd/MM/yyyy")
            ' ToString on a DBNull comment gives an empty string rather than failing.
            .txtComentarios_baja.Text = dg.CurrentRow.Cells("dgcComentarios_baja").Value.ToString
            .ShowDialog()
            If .cancelado = False Then
                FillDataGrid()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub FillDataGrid()
        Using cnn As New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            ' Rows are sorted by INGRESO descending, so the most recent period is listed first.
            Using da As New SqlDataAdapter("SELECT * FROM LEGAJOS_EGRESOS WHERE LEGAJO = @LEGAJO ORDER BY INGRESO DESC", cnn)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim dt As New DataTable
                da.Fill(dt)
                ' Turning off column generation keeps the grid to its designer-defined columns
                ' instead of one column per table field.
                dg.AutoGenerateColumns = False
                dg.DataSource = dt
            End Using
        End Using
    End Sub

    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") Then Exit Sub
        If IsNothing(dg.CurrentRow) Then Exit Sub
        If dg.CurrentRow.Cells("dgcVigente").Value Then
            MessageBox.Show("No puede eliminar el registro vigente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Button2 (No) is the default button, so pressing Enter does not delete.
        If MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        ' The delete is keyed by both the file number and the selected record number, and the grid
        ' is then refreshed from the database.
        oLEGAJOS_EGRESOS.DELETE(legajo, dg.CurrentRow.Cells("dgcRegistro").Value)
        FillDataGrid()
        MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub frmPersonalLegajosHistorialEgresos1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillDataGrid()
    End Sub
End Class
