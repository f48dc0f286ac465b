' Lists the absence records for one `legajo` value in the grid `dg` and lets the user add, edit or
' delete them. `dt` is filled on load and bound to `dg` through `bs`. Each button first checks the
' user's permission, then opens a dialog form or asks for confirmation, and calls
' `mPersonalLegajosFaltas` to write the change. `ActualizaDataTable` then refills the same `dt`.
' `legajo` must be set before the form loads.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan
Public Class frmPersonalLegajosFaltas
    Public legajo As Long
    Public bs As New BindingSource
    ''' <summary>
    ''' Refilled in place rather than replaced, so `bs` and `dg` stay bound to the same object.
    ''' </summary>
    Public dt As New DataTable


    Private Sub frmPersonalLegajosFaltas1_Load(sender As Object, e As EventArgs) Handles Me.Load

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' `PERIODO` pads the month to two digits, so `MES` 3 shows as "03" after the year and
            ' a slash.
            Using da As New SqlDataAdapter("SELECT LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) AS PERIODO, TIPOS_FALTA.DESCRIPCION AS DESCRIPCION_TIPO_FALTA, * FROM LEGAJOS_FALTAS INNER JOIN TIPOS_FALTA ON TIPOS_FALTA.TIPO = LEGAJOS_FALTAS.TIPO WHERE LEGAJO = @LEGAJO ORDER BY FECHA DESC", cn)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                da.Fill(dt)
                bs.DataSource = dt
                ' Only the designer columns show, and their names (`dgcFecha`, `dgcTipo`, ...) are
                ' what the edit and delete handlers read.
                dg.AutoGenerateColumns = False
                dg.DataSource = bs
            End Using
        End Using


    End Sub


    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = False Then Exit Sub

        With frmPersonalLegajosFaltas_nuevo
            .legajo = legajo
            .ShowDialog()

            If .cancelado = False Then
                Try
                    Dim fecha As Date
                    ' Inserts one row per day from Desde to Hasta inclusive, so dates three days
                    ' apart give i = 0 to 3 and four rows. If Hasta is before Desde, the loop body
                    ' does not run.
                    For i As Integer = 0 To CInt(DateDiff(DateInterval.Day, CDate(.txtDesde.Text), CDate(.txtHasta.Text)))
                        ' `DateSerial` rolls an overflowing day into the next month, so day 30
                        ' plus 3 in a 31-day month becomes day 2 of the following month.
                        fecha = DateSerial(Year(CDate(.txtDesde.Text)), Month(CDate(.txtDesde.Text)), Microsoft.VisualBasic.Day(CDate(.txtDesde.Text)) + i)
                        mPersonalLegajosFaltas.INSERT_LEGAJOS_FALTAS(legajo, fecha, CShort(.txtTipo.SelectedValue), .chkPresentismo.Checked, GetAnioPeriodo(.txtPeriodo.Text), GetMesPeriodo(.txtPeriodo.Text), .txtComentarios.Text)
                    Next
                    ' If an insert throws partway through, the days already inserted stay and only
                    ' the error message is shown.
                    Call ActualizaDataTable()
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            End If

            ' Runs whether or not the dialog was cancelled, so the next use gets a fresh instance.
            .Close()
            .Dispose()
        End With
    End Sub


    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = False Then Exit Sub
        If IsNothing(dg.CurrentRow) Then Exit Sub

        With frmPersonalLegajosFaltas_modifica
            .legajo = legajo
            'llenar los controles
            .txtFecha.Text = dg.CurrentRow.Cells("dgcFecha").Value.ToString
            .txtTipo.SelectedValue = CShort(dg.CurrentRow.Cells("dgcTipo").Value)
            .chkPresentismo.Checked = CBool(dg.CurrentRow.Cells("dgcPresentismo").Value)
            .txtPeriodo.Text = dg.CurrentRow.Cells("dgcPeriodo").Value.ToString
            .txtComentarios.Text = dg.CurrentRow.Cells("dgcComentarios").Value.ToString

            'formato del formulario
            .txtFecha.Enabled = False

            .ShowDialog()

            If .cancelado = False Then
                Try
                    mPersonalLegajosFaltas.UPDATE_LEGAJOS_FALTAS(legajo, CDate(.txtFecha.Text), CShort(.txtTipo.SelectedValue), .chkPresentismo.Checked, GetAnioPeriodo(.txtPeriodo.Text), GetMesPeriodo(.txtPeriodo.Text), .txtComentarios.Text)
                    Call ActualizaDataTable()
                    ' After the refill, moves the selection back to the edited row by matching its
                    ' date.
                    bs.Position = bs.Find("FECHA", CDate(.txtFecha.Text))
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            End If

            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = False Then Exit Sub
        If IsNothing(dg.CurrentRow) Then Exit Sub

        ' Delete acts on whole-row selections only. Having a current cell without a selected row
        ' is not enough.
        If dg.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione la o las filas a eliminar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Each selected row is deleted by `legajo` and date. The refill comes after the loop so
        ' the `SelectedRows` indexes stay valid while deleting.
        For i As Integer = 0 To dg.SelectedRows.Count - 1
            mPersonalLegajosFaltas.DELETE_LEGAJOS_FALTAS(legajo, CDate(dg.SelectedRows(i).Cells("dgcFecha").Value))
        Next
        Call ActualizaDataTable()
        MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub ActualizaDataTable()
        ' Clears the rows and fills again rather than creating a new table, which keeps the `bs`
        ' binding, with the newest dates first.
        dt.Rows.Clear()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using da As New SqlDataAdapter("SELECT LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) AS PERIODO, TIPOS_FALTA.DESCRIPCION AS DESCRIPCION_TIPO_FALTA, * FROM LEGAJOS_FALTAS INNER JOIN TIPOS_FALTA ON TIPOS_FALTA.TIPO = LEGAJOS_FALTAS.TIPO WHERE LEGAJO = @LEGAJO ORDER BY FECHA DESC", cn)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                da.Fill(dt)
            End Using
        End Using

    End Sub

End Class
