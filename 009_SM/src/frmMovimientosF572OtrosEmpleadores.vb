Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

''' <summary>
''' Income from other employers declared in the F.572 of the legajo for the exercise; rows are
''' edited in frmMovimientosF572OtrosEmpleadoresEditar and stored through mMovimientosF572.
''' </summary>
Public Class frmMovimientosF572OtrosEmpleadores
    ''' <summary>
    ''' Set by the caller before the form is shown; Load uses it for the heading and for the query.
    ''' </summary>
    Public legajo As Long
    ''' <summary>
    ''' Kept as text and passed unchanged to the query and to every insert, update and delete.
    ''' </summary>
    Public ejercicio As String

    Private Sub frmMovimientosF572OtrosEmpleadores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtLegajo.Text = legajo.ToString & " - " & oLEGAJOS.SELECT_NOMBRE(legajo)
        ' The grid is loaded once here and then reloaded after each successful change.
        FillDataGrid()
    End Sub

    Private Sub FillDataGrid()
        ' A new connection is opened for each fill, and Using closes it even when the query
        ' throws.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' The newest period comes first, and rows within a period are ordered by CUIT; the
            ' values go in as parameters.
            Using da As New SqlDataAdapter("SELECT * FROM LEGAJOS_F572_OTROS_EMPLEADORES WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO ORDER BY PERIODO DESC, CUIT", cn)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                ' A Nothing exercise is sent as an empty string.
                da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", If(ejercicio, ""))
                Dim t As New DataTable
                ' A new table replaces the grid source on each fill, so the grid shows what the
                ' database holds after every change.
                da.Fill(t)
                ' Only the designer columns (dgcPeriodo, dgcCuit, ...) are shown; the amount
                ' fields stay reachable through DataBoundItem.
                dg.AutoGenerateColumns = False
                dg.DataSource = t
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Turns a null or DBNull cell into "0.00" and any other value into a fixed two-decimal text,
    ''' for example 1234.5 into "1234.50", with no group separators, so Decimal.Parse can read it
    ''' back on save.
    ''' </summary>
    Private Shared Function Valor(celda As Object) As String
        If celda Is Nothing OrElse IsDBNull(celda) Then Return Format(0, "0.00")
        Return Format(CDec(celda), "0.00")
    End Function

    Private Sub cmdAgregar_Click(sender As Object, e As EventArgs) Handles cmdAgregar.Click
        ' Without add permission the method returns before the editor is touched.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then Exit Sub
        ' Works on the editor's default instance; the Dispose at the end means the next With
        ' starts from a fresh form.
        With frmMovimientosF572OtrosEmpleadoresEditar
            .ejercicio = ejercicio
            .legajo = legajo
            ' All eleven amount boxes start at "0.00", so amounts the user leaves alone still
            ' parse in the insert below.
            For Each t As TextBox In New TextBox() {.txtBruto1, .txtBruto2, .txtRetencion_os1, .txtRetencion_os2, .txtRetencion_ju1, .txtRetencion_ju2, .txtRetencion_sv1, .txtRetencion_sv2, .txtRetencion_gr1, .txtRetencion_gr2, .txtRetencion_ga}
                t.Text = Format(0, "0.00")
            Next
            ' The editor only sets cancelado from its buttons, so a window closed any other way
            ' must read as cancelled.
            .cancelado = True
            ' Blocks until the editor hides itself from one of its buttons.
            .ShowDialog()
            If Not .cancelado Then
                Try
                    ' Ejercicio, period, legajo and CUIT identify the row, so a matching row is
                    ' reported and nothing is written or refreshed.
                    If EXISTE_LEGAJOS_F572_OTROS_EMPLEADORES(ejercicio, .txtPeriodo.Text, legajo, .txtCuit.Text) Then
                        MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        ' The insert takes the amounts in the order bruto, ju, os, sv, gr, ga,
                        ' which differs from the order of the zero-fill array above.
                        INSERT_LEGAJOS_F572_OTROS_EMPLEADORES(ejercicio, .txtPeriodo.Text, legajo, CDate(.txtFecha.Text), .txtNombre.Text, .txtCuit.Text, .txtDomicilio.Text,
                                                              Decimal.Parse(.txtBruto1.Text), Decimal.Parse(.txtBruto2.Text),
                                                              Decimal.Parse(.txtRetencion_ju1.Text), Decimal.Parse(.txtRetencion_ju2.Text),
                                                              Decimal.Parse(.txtRetencion_os1.Text), Decimal.Parse(.txtRetencion_os2.Text),
                                                              Decimal.Parse(.txtRetencion_sv1.Text), Decimal.Parse(.txtRetencion_sv2.Text),
                                                              Decimal.Parse(.txtRetencion_gr1.Text), Decimal.Parse(.txtRetencion_gr2.Text),
                                                              Decimal.Parse(.txtRetencion_ga.Text), .txtComentarios.Text)
                        FillDataGrid()
                    End If
                Catch ex As Exception
                    ' Parse and database errors are both shown here; the editor is still disposed
                    ' after this.
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            ' Runs whether the editor was accepted, cancelled or failed.
            .Dispose()
        End With
    End Sub

    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then Exit Sub
        ' With no row selected this returns silently, unlike Borrar, which shows a message.
        If IsNothing(dg.CurrentRow) Then Exit Sub
        Dim r As DataGridViewRow = dg.CurrentRow
        With frmMovimientosF572OtrosEmpleadoresEditar
            .ejercicio = ejercicio
            .legajo = legajo
            ' ToString turns a DBNull cell into an empty box rather than an error.
            .txtPeriodo.Text = r.Cells("dgcPeriodo").Value.ToString
            .txtCuit.Text = r.Cells("dgcCuit").Value.ToString
            .txtNombre.Text = r.Cells("dgcNombre").Value.ToString
            .txtDomicilio.Text = r.Cells("dgcDomicilio").Value.ToString
            ' A null date leaves the box as it is, and a present date is shown in day/month/year
            ' form.
            If Not IsDBNull(r.Cells("dgcFecha").Value) Then .txtFecha.Text = Format(CDate(r.Cells("dgcFecha").Value), "dd/MM/yyyy")
            ' The bound row gives the amount and comment columns that have no grid column.
            Dim fila As DataRowView = CType(r.DataBoundItem, DataRowView)
            .txtBruto1.Text = Valor(fila("BRUTO1"))
            .txtBruto2.Text = Valor(fila("BRUTO2"))
            .txtRetencion_os1.Text = Valor(fila("RETENCION_OS1"))
            .txtRetencion_os2.Text = Valor(fila("RETENCION_OS2"))
            .txtRetencion_ju1.Text = Valor(fila("RETENCION_JU1"))
            .txtRetencion_ju2.Text = Valor(fila("RETENCION_JU2"))
            .txtRetencion_sv1.Text = Valor(fila("RETENCION_SV1"))
            .txtRetencion_sv2.Text = Valor(fila("RETENCION_SV2"))
            .txtRetencion_gr1.Text = Valor(fila("RETENCION_GR1"))
            .txtRetencion_gr2.Text = Valor(fila("RETENCION_GR2"))
            .txtRetencion_ga.Text = Valor(fila("RETENCION_GA"))
            .txtComentarios.Text = fila("COMENTARIOS").ToString
            ' Period and CUIT identify the row, so they cannot change here.
            .txtPeriodo.Enabled = False
            .txtCuit.Enabled = False
            .cancelado = True
            .ShowDialog()
            If Not .cancelado Then
                Try
                    ' Period and CUIT come from the disabled boxes, so the update targets the same
                    ' row that was loaded.
                    UPDATE_LEGAJOS_F572_OTROS_EMPLEADORES(ejercicio, .txtPeriodo.Text, legajo, CDate(.txtFecha.Text), .txtNombre.Text, .txtCuit.Text, .txtDomicilio.Text,
                                                          Decimal.Parse(.txtBruto1.Text), Decimal.Parse(.txtBruto2.Text),
                                                          Decimal.Parse(.txtRetencion_ju1.Text), Decimal.Parse(.txtRetencion_ju2.Text),
                                                          Decimal.Parse(.txtRetencion_os1.Text), Decimal.Parse(.txtRetencion_os2.Text),
                                                          Decimal.Parse(.txtRetencion_sv1.Text), Decimal.Parse(.txtRetencion_sv2.Text),
                                                          Decimal.Parse(.txtRetencion_gr1.Text), Decimal.Parse(.txtRetencion_gr2.Text),
                                                          Decimal.Parse(.txtRetencion_ga.Text), .txtComentarios.Text)
                    ' The grid is reloaded before the confirmation, so the new values are already
                    ' on screen.
                    FillDataGrid()
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then Exit Sub
        If IsNothing(dg.CurrentRow) Then
            MessageBox.Show("No ha seleccionado un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The second button (No) is the default, so pressing Enter does not delete.
        If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Try
            ' The key is read from the current row before the refresh replaces the grid source.
            DELETE_LEGAJOS_F572_OTROS_EMPLEADORES(ejercicio, dg.CurrentRow.Cells("dgcPeriodo").Value.ToString, legajo, dg.CurrentRow.Cells("dgcCuit").Value.ToString)
            FillDataGrid()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' Close ends this form; only the editor was disposed explicitly above.
        Me.Close()
    End Sub
End Class
