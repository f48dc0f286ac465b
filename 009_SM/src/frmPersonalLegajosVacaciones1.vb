' Lists the vacation periods of the legajo set by the caller, newest Desde first, and opens
' frmPersonalLegajosVacaciones2 to add or edit them. The grid reloads only when that dialog
' reports it was not cancelled. Add, modify and delete each first check the matching user
' permission for the same module path, and delete removes a row identified by legajo plus its
' Desde and Hasta.
Imports SM
Imports BrimeLin.Module1
Imports QuaneVan.oSeguridad
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataGridViewCellStyle
Public Class frmPersonalLegajosVacaciones1

    'Recibo un codigo de legajo antes de presentar este formulario
    Public legajo As Long

    Private Sub frmPersonalLegajosVacaciones1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillDG()
    End Sub

    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click

        If SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(BrimeLin.USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = False Then Exit Sub

        ' Uses the form's default instance, which is closed and disposed afterwards so the next
        ' use gets a fresh one; dates start as Nothing here, whereas Modificar fills them from the
        ' row.
        With frmPersonalLegajosVacaciones2
            .legajo = legajo
            .desde = Nothing
            .hasta = Nothing
            .ShowDialog()

            If .cancelado = False Then
                FillDG()
            End If

            .Close()
            .Dispose()
        End With

    End Sub

    Private Sub FillDG()

        ' A new connection is opened on each reload, and Using disposes it and the adapter even if
        ' Fill throws.
        Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using dap = New SqlDataAdapter("SELECT * FROM LEGAJOS_VACACIONES WHERE LEGAJO = @legajo ORDER BY DESDE DESC", cn)
                dap.SelectCommand.Parameters.AddWithValue("@legajo", legajo)
                Dim dt = New DataTable()
                dap.Fill(dt)

                ' With auto-generation off, only the columns already defined on the grid appear,
                ' so extra fields returned by SELECT * stay hidden.
                dg.AutoGenerateColumns = False
                dg.DataSource = dt
            End Using

        End Using

    End Sub


    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click

        If SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(BrimeLin.USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = False Then Exit Sub
        If IsNothing(dg.CurrentRow) Then Exit Sub

        With frmPersonalLegajosVacaciones2
            .legajo = legajo
            ' Cells are read by column name, so the grid columns must keep these dgc names;
            ' ToString turns a DBNull Resolucion or Comentarios into an empty string.
            .anio = dg.CurrentRow.Cells("dgcAnio").Value
            .dias_vacaciones = dg.CurrentRow.Cells("dgcDias_vacaciones").Value
            .desde = dg.CurrentRow.Cells("dgcDesde").Value
            .hasta = dg.CurrentRow.Cells("dgcHasta").Value
            .txtResolucion.Text = dg.CurrentRow.Cells("dgcResolucion").Value.ToString()
            .txtComentarios.Text = dg.CurrentRow.Cells("dgcComentarios").Value.ToString()
            .ShowDialog()

            If .cancelado = False Then
                FillDG()
            End If

            .Close()
            .Dispose()
        End With


    End Sub


    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click

        If SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(BrimeLin.USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = False Then Exit Sub
        If IsNothing(dg.CurrentRow) Then Exit Sub

        If MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Desde and Hasta round-trip through ToString and Date.Parse, so both use the current
        ' culture's date format.
        DELETE_LEGAJOS_VACACIONES(legajo, Date.Parse(dg.CurrentRow.Cells("dgcDesde").Value.ToString()), Date.Parse(dg.CurrentRow.Cells("dgcHasta").Value.ToString()))

        ' Reloading before the message means the grid already shows the row removed while the
        ' confirmation is displayed.
        FillDG()

        MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub


    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
