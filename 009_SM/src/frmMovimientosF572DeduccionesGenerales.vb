' Lists and edits one employee's Form 572 general deduction rows for a single year and concept.
' The caller sets legajo, ejercicio, concepto and instructivo before showing the form. Load uses
' those fields for the caption and header, then fills the grid. Add, modify and delete each check
' the user's permission first. They pass the same year, employee and concept to the edit dialog or
' the data object, and refill the grid after a successful write. Parse and data-layer exceptions
' inside the Try blocks are shown in a message box instead of propagating.
Imports SM
Imports BrimeLin.Module1
Imports BrimeLin.ModuloLimpiarCombo
Imports BrimeLin.ModuloLlenarCombo
Imports BrimeLin.ModuloSeleccionar

Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Public Class frmMovimientosF572DeduccionesGenerales
    ''' <summary>
    ''' These four fields are set by the caller before the form loads. Load reads them once for the
    ''' caption and header, while FillDataGrid and every write read them on each call.
    ''' </summary>
    Public legajo As Long
    Public ejercicio As String
    Public concepto As String
    Public instructivo As String

    Private Sub frmMovimientosF572CargasFamiliares_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "F.572 - " & concepto
        txtInstructivo.Text = instructivo
        txtLegajo.Text = legajo.ToString & " - " & oLEGAJOS.SELECT_NOMBRE(legajo)
        Call FillDataGrid()
    End Sub
    ''' <summary>
    ''' Opens a new connection on each call and rebuilds the grid from scratch. Rows come newest
    ''' period first, then by date within a period. A null ejercicio or concepto is sent as an empty
    ''' string, so only rows stored with an empty value would match.
    ''' </summary>
    Private Sub FillDataGrid()
        Using oCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oCon.Open()
            Using oDA As New SqlDataAdapter("SELECT * FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE LEGAJO = @LEGAJO" &
                                        " AND EJERCICIO = @EJERCICIO" &
                                        " AND CONCEPTO = @CONCEPTO" &
                                         " ORDER BY PERIODO DESC, FECHA", oCon)
                oDA.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                oDA.SelectCommand.Parameters.AddWithValue("@EJERCICIO", If(ejercicio, ""))
                oDA.SelectCommand.Parameters.AddWithValue("@CONCEPTO", If(concepto, ""))
                Dim dt As New DataTable()
                oDA.Fill(dt)
                ' With column generation off, only the designer-defined columns show, and they
                ' must bind to column names returned by SELECT *.
                dg.AutoGenerateColumns = False
                dg.DataSource = dt
            End Using
        End Using
    End Sub

    Private Sub cmdAgregar_Click(sender As Object, e As EventArgs) Handles cmdAgregar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then
            ' This uses the form's default instance. After Dispose at the end, the next access
            ' creates a fresh instance, so text typed or fields disabled by a previous modify do
            ' not carry over.
            With frmMovimientosF572DeduccionesGeneralesEditar
                .ejercicio = ejercicio
                .legajo = legajo
                .Text = Me.Text
                .concepto = concepto
                .ShowDialog()
                ' The dialog's text boxes are still readable here because the form is disposed
                ' only after the save attempt.
                If Not .cancelado Then
                    Try
                        ' NO ES MASIVO, ES POR UNICO CONCEPTO.
                        oLEGAJOS_F572_DEDUCCIONES_GENERALES.INSERT_LEGAJOS_F572_DEDUCCIONES_GENERALES(
                            ejercicio, .txtPeriodo.Text, legajo, CDate(.txtFecha.Text), .txtNombre.Text, .txtCUIT.Text,
                            .txtDomicilio.Text, Decimal.Parse(.txtMonto.Text), concepto, .txtComentarios.Text)
                        ' The grid is refilled only when the insert succeeds, because an exception
                        ' skips this line.
                        FillDataGrid()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                .Dispose()
            End With
        End If
    End Sub

    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(
            USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then
            If Not IsNothing(dg.CurrentRow) Then
                With frmMovimientosF572DeduccionesGeneralesEditar
                    .Text = Me.Text
                    .concepto = concepto
                    .ejercicio = ejercicio
                    .legajo = legajo
                    ' Period and CUIT, together with year, employee and concept, are what the
                    ' delete call uses to identify a row, so they are locked while modifying.
                    .txtPeriodo.Enabled = False
                    .txtCUIT.Enabled = False
                    .txtPeriodo.Text = dg.CurrentRow.Cells.Item("dgcPeriodo").Value.ToString
                    .txtNombre.Text = dg.CurrentRow.Cells.Item("dgcNombre").Value.ToString
                    .txtCUIT.Text = dg.CurrentRow.Cells.Item("dgcCUIT").Value.ToString
                    .txtDomicilio.Text = dg.CurrentRow.Cells.Item("dgcDomicilio").Value.ToString
                    ' The "0.00" format uses the current culture's decimal separator, which
                    ' matches Decimal.Parse on save. For example, 1500 shows as 1500.00 or 1500,00
                    ' depending on the culture.
                    .txtMonto.Text = Format(CDec(dg.CurrentRow.Cells.Item("dgcMonto").Value), "0.00")
                    ' CDate reads this text back on save using the current culture, so day and
                    ' month are written in that culture's order, two digits each to fit the mask.
                    .txtFecha.Text = Format(CDate(dg.CurrentRow.Cells.Item("dgcFecha").Value), If(Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern.StartsWith("M"), "MM/dd/yyyy", "dd/MM/yyyy"))
                    .txtComentarios.Text = dg.CurrentRow.Cells.Item("dgcComentarios").Value.ToString
                    .ShowDialog()
                    If Not .cancelado Then
                        Try
                            oLEGAJOS_F572_DEDUCCIONES_GENERALES.UPDATE_LEGAJOS_F572_DEDUCCIONES_GENERALES(
                            ejercicio, .txtPeriodo.Text, legajo, CDate(.txtFecha.Text), .txtNombre.Text, .txtCUIT.Text,
                            .txtDomicilio.Text, Decimal.Parse(.txtMonto.Text), concepto, .txtComentarios.Text)
                            FillDataGrid()
                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                    .Dispose()
                End With
            End If
        End If
    End Sub

    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then
            If IsNothing(dg.CurrentRow) Then
                MessageBox.Show("No ha seleccionado un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' Any answer other than No proceeds. No is the default button, so pressing Enter
                ' cancels.
                If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                    Try
                        ' The period and CUIT are read from the selected row, while the year,
                        ' employee and concept come from the form's fields.
                        oLEGAJOS_F572_DEDUCCIONES_GENERALES.DELETE_LEGAJOS_F572_DEDUCCIONES_GENERALES(ejercicio,
                            dg.CurrentRow.Cells.Item("dgcPeriodo").Value.ToString, legajo,
                            dg.CurrentRow.Cells.Item("dgcCUIT").Value.ToString, concepto)
                        FillDataGrid()
                        MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        End If
    End Sub
End Class
