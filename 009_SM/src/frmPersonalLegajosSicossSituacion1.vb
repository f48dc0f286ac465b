''' <summary>
''' Lists the SICOSS situation history of one employee record, the `legajo`, newest date first. It
''' lets the user add or delete entries in that history. After each change it copies the code of the
''' latest-dated entry into `SICOSS_CODIGO_SITUACION` on the `LEGAJOS` row. The caller must set
''' `legajo` before the form loads. Add and delete each run the row change and this sync on one
''' transaction, so both commit or both roll back. The grid reloads only after a commit.
''' </summary>
Public Class frmPersonalLegajosSicossSituacion1
    ''' <summary>
    ''' Key of the employee record that every query here filters on; it must be assigned before
    ''' `Load` runs `FillDG`.
    ''' </summary>
    Public legajo As Long

    Private Sub FillDG()
        Using cn As New Data.SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Descending date order puts the entry that drives the stored situation code in the
            ' top row.
            Using da As New Data.SqlClient.SqlDataAdapter("SELECT FECHA, CODIGO, DETALLE FROM LEGAJOS_SITUACION_SICOSS WHERE LEGAJO = @legajo ORDER BY FECHA DESC", cn)
                da.SelectCommand.Parameters.AddWithValue("@legajo", legajo)
                Dim dt As New DataTable
                da.Fill(dt)
                dg.DataSource = dt.DefaultView
            End Using
        End Using
    End Sub

    Private Sub cmdNuevoSituacion_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        ' ver permisos-seguridad
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") Then Exit Sub

        ' The dialog's text boxes are read after `ShowDialog` returns, so `Close` and `Dispose`
        ' must stay after the save.
        With frmPersonalLegajosSicossSituacion2
            .legajo = legajo
            .ShowDialog()

            If Not .Cancelado Then
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cn.Open()
                    Dim trs As SqlClient.SqlTransaction = cn.BeginTransaction
                    Try
                        ' Date or number parse failures throw inside the `Try`, so nothing is
                        ' written and the parse error is shown to the user.
                        oLEGAJOS_SITUACION_SICOSS.INSERT(trs, legajo, Date.Parse(.txtFecha.Text), Short.Parse(.txtCodigo.Text), .txtDetalle.Text)
                        ' Runs on the same transaction as the insert, so its queries already see
                        ' the new row.
                        UPDATE_SICOSS_Codigo_situacion(trs)
                        trs.Commit()
                        FillDG()
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        Try
                            ' A failed rollback is ignored so that the original error message is
                            ' still shown.
                            trs.Rollback()
                        Catch exr As Exception
                        End Try

                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End Using
            End If

            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub cmdBorrarSituacion_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        ' ver permisos-seguridad
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") Then Exit Sub
        If IsNothing(dg.CurrentRow) Then Exit Sub
        ' Keeps at least one situation per employee, so the later `MAX(FECHA)` lookup still finds
        ' a row after the delete.
        If dg.Rows.Count = 1 Then
            ' cuantas situaciones existen?
            MessageBox.Show("No puede eliminar todas las situaciones de revista.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro de borrar la situación señalada?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Dim trs As SqlClient.SqlTransaction = cn.BeginTransaction
            Try
                ' The row to delete is identified by the employee key and the value in the grid's
                ' `dgcFecha` column.
                oLEGAJOS_SITUACION_SICOSS.DELETE(trs, legajo, Date.Parse(dg.CurrentRow.Cells("dgcFecha").Value.ToString))
                UPDATE_SICOSS_Codigo_situacion(trs)
                trs.Commit()
                FillDG()
                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                Try
                    trs.Rollback()
                Catch exr As Exception
                End Try

                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Finds the latest date for the employee, reads the code stored on that date, and writes it to
    ''' the employee row. Every command joins the caller's transaction so it sees uncommitted
    ''' changes.
    ''' </summary>
    Private Sub UPDATE_SICOSS_Codigo_situacion(ByVal trs As SqlClient.SqlTransaction)
        ' buscamos la ultima fecha
        Dim fecha As Date
        Using cm As New SqlClient.SqlCommand("SELECT MAX(FECHA) FROM LEGAJOS_SITUACION_SICOSS WHERE LEGAJO = @legajo", trs.Connection)
            cm.Transaction = trs
            cm.Parameters.AddWithValue("@legajo", legajo)
            fecha = cm.ExecuteScalar
        End Using

        Dim codigo As Short
        Using cm As New SqlClient.SqlCommand("SELECT CODIGO FROM LEGAJOS_SITUACION_SICOSS WHERE LEGAJO = @legajo AND FECHA = @fecha", trs.Connection)
            cm.Transaction = trs
            cm.Parameters.AddWithValue("@legajo", legajo)
            ' The date is passed as an eight-digit year-month-day string rather than as a `Date`
            ' value.
            cm.Parameters.AddWithValue("@fecha", Format(fecha, "yyyyMMdd"))
            codigo = cm.ExecuteScalar
        End Using

        Using cm As New SqlClient.SqlCommand("UPDATE LEGAJOS SET SICOSS_CODIGO_SITUACION = @codigo WHERE LEGAJO = @legajo", trs.Connection)
            cm.Transaction = trs
            ' `CInt` widens the `Short` code before it is sent as a parameter.
            cm.Parameters.AddWithValue("@codigo", CInt(codigo))
            cm.Parameters.AddWithValue("@legajo", legajo)
            cm.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub frmPersonalLegajos41_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid is filled once on load and again after each committed change.
        FillDG()
    End Sub
End Class
