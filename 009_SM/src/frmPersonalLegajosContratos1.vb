' Shows the LEGAJOS_CONTRATOS rows of one legajo in a grid, each row holding a desde date, an
' optional hasta date and comentarios, and lets the user add, edit and delete them. Adding and
' editing use the frmPersonalLegajosContratos2 dialog. After a save, oLEGAJOS can optionally copy
' desde to the legajo's ingreso and hasta to its egreso. Every change reloads the grid through
' FillDataGrid. The add, edit and delete buttons first check the user's modify permission for
' SUELDOS / PERSONAL / LEGAJOS and do nothing if it is denied.
Option Strict Off
Option Explicit On

Imports SM
Public Class frmPersonalLegajosContratos1
    ''' <summary>
    ''' Filter key for every query and write on this form; it must be assigned before the form is
    ''' shown, because Load calls FillDataGrid with it.
    ''' </summary>
    Public legajo As Long
    ''' <summary>
    ''' The same BindingSource is kept across reloads; FillDataGrid only replaces its DataSource, so
    ''' the grid stays bound to one object.
    ''' </summary>
    Private bs As New BindingSource

    Private Sub frmPersonalLegajosContratos1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillDataGrid()
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "LEGAJOS") Then Exit Sub

        ' Uses the default instance. The Dispose at the end makes the next My.Forms access build a
        ' new dialog, so its fields start empty again.
        With My.Forms.frmPersonalLegajosContratos2
            .ShowDialog()

            If Not .cancelado Then
                Try
                    Dim hasta As Date
                    ' The literal "  /  /" means no hasta, and hasta keeps the Date default. Any
                    ' other text goes through Date.Parse with the current culture. A parse failure
                    ' jumps to the Catch, so nothing is written.
                    If .txtHasta.Text <> "  /  /" Then
                        hasta = Date.Parse(.txtHasta.Text)
                    Else
                        hasta = Nothing
                    End If

                    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cn.Open()

                        Dim T As SqlClient.SqlTransaction
                        ' The transaction wraps only the insert. The ingreso and egreso updates
                        ' below run after the commit, so a failure there leaves the new contract
                        ' row saved.
                        T = cn.BeginTransaction

                        oLEGAJOS_CONTRATOS.INSERT(T, Me.legajo, Date.Parse(.txtDesde.Text), hasta, .txtComentarios.Text)

                        T.Commit()
                    End Using

                    ' Optional side effect: copies this row's desde date onto the legajo's ingreso
                    ' date.
                    If .chkCambiarIngreso.Checked Then
                        oLEGAJOS.UPDATE_INGRESO(Me.legajo, Date.Parse(.txtDesde.Text))
                    End If

                    If .chkCambiarEgreso.Checked Then
                        oLEGAJOS.UPDATE_EGRESO(Me.legajo, hasta)
                    End If

                    FillDataGrid()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            .Dispose()
        End With
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "LEGAJOS") Then Exit Sub
        If IsNothing(dg.CurrentRow) Then Exit Sub

        ' registro together with legajo identifies the row; it is read before the dialog opens.
        Dim registro As Integer = dg.CurrentRow.Cells("dgcRegistro").Value

        With My.Forms.frmPersonalLegajosContratos2

            ' Prefills the dialog from the selected row. A DBNull hasta is shown as an empty mask
            ' instead of being formatted.
            .txtDesde.Text = Format(CDate(dg.CurrentRow.Cells("dgcDesde").Value), "dd/MM/yyyy")
            If dg.CurrentRow.Cells("dgcHasta").Value IsNot System.DBNull.Value Then
                .txtHasta.Text = Format(CDate(dg.CurrentRow.Cells("dgcHasta").Value), "dd/MM/yyyy")
            Else
                .txtHasta.Text = "__/__/____"
            End If
            .txtComentarios.Text = dg.CurrentRow.Cells("dgcComentarios").Value.ToString

            .ShowDialog()

            If Not .cancelado Then
                Try
                    Dim hasta As Date
                    If .txtHasta.Text <> "  /  /" Then
                        hasta = Date.Parse(.txtHasta.Text)
                    Else
                        hasta = Nothing
                    End If

                    ' Runs without an explicit transaction, unlike the insert path.
                    oLEGAJOS_CONTRATOS.UPDATE(legajo, registro, Date.Parse(.txtDesde.Text), hasta, .txtComentarios.Text)

                    If .chkCambiarIngreso.Checked Then
                        oLEGAJOS.UPDATE_INGRESO(Me.legajo, Date.Parse(.txtDesde.Text))
                    End If

                    If .chkCambiarEgreso.Checked Then
                        oLEGAJOS.UPDATE_EGRESO(Me.legajo, hasta)
                    End If

                    FillDataGrid()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            .Dispose()
        End With
    End Sub

    Private Sub FillDataGrid()
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            ' Parameterized query; all columns are loaded, but only the designer-defined grid
            ' columns are shown.
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM LEGAJOS_CONTRATOS WHERE LEGAJO = @LEGAJO", cn)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim dt As New DataTable
                da.Fill(dt)

                bs.DataSource = dt
                ' Newest desde first, so the most recent row appears at the top after every
                ' reload.
                bs.Sort = "DESDE DESC"

                ' Must be False so that the named columns (dgcRegistro, dgcDesde and others) keep
                ' their designer bindings.
                dg.AutoGenerateColumns = False
                dg.DataSource = bs
            End Using
        End Using
    End Sub

    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "LEGAJOS") Then Exit Sub
        If IsNothing(dg.CurrentRow) Then Exit Sub
        ' No is the default button, so pressing Enter does not delete.
        If MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' There is no Try here; a failure in DELETE propagates out of the click handler.
        oLEGAJOS_CONTRATOS.DELETE(legajo, CInt(dg.CurrentRow.Cells("dgcRegistro").Value))
        FillDataGrid()
        MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
