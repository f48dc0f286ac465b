Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

''' <summary>
''' Lists, adds, edits and deletes the family-dependent rows of LEGAJOS_F572_DEDUCCIONES_FAMILIA for
''' one legajo and one ejercicio, and can replace that year's rows with copies from another year.
''' The caller must set the public legajo and ejercicio fields before the form loads, because every
''' query and command filters on them. Each button first checks a permission through oSeguridad. It
''' then gathers values from a modal dialog or from the selected grid row and passes them to
''' oLEGAJOS_F572_DEDUCCIONES_FAMILIA or to direct SQL. Finally it reloads the grid through
''' FillDataGrid so the grid shows what is stored.
''' </summary>
Public Class frmMovimientosF572CargasFamiliares
    Public legajo As Long
    Public ejercicio As String
    Private Sub frmMovimientosF572CargasFamiliares_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The header shows the number followed by the name looked up for it, so legajo must
        ' already be set when Load runs.
        txtLegajo.Text = legajo.ToString & " - " & oLEGAJOS.SELECT_NOMBRE(legajo)

        FillDataGrid()
    End Sub

    Private Sub FillDataGrid()
        ' A fresh connection is opened for each refresh, and the Using blocks close it even when
        ' Fill throws.
        Using cn As New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cn.Open()

            ' The rows are sorted by PERIODO descending, so the most recent period appears first.
            Using da As New SqlDataAdapter("SELECT * FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO ORDER BY PERIODO DESC", cn)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                ' A null ejercicio is sent as an empty string rather than as DBNull.
                da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", If(ejercicio, ""))

                ' Table  
                Dim t As New DataTable

                ' Adapter 
                da.Fill(t)

                ' With auto-generation off, the grid shows only the designer-defined columns. The
                ' other handlers read cells by those column names (dgcDNI, dgcFecha_alta, and so
                ' on).
                dg.AutoGenerateColumns = False
                dg.DataSource = t
            End Using

        End Using
    End Sub

    Private Sub cmdAgregar_Click(sender As Object, e As EventArgs) Handles cmdAgregar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then
            ' This uses the editor's default instance. The Dispose at the end of the block makes
            ' the next access create a new instance, so an add always starts from empty fields.
            With frmMovimientosF572CargasFamiliaresEditar
                .ejercicio = ejercicio
                .legajo = legajo

                .ShowDialog()

                ' The editor sets cancelado; nothing is saved unless the user confirmed the
                ' dialog.
                If Not .cancelado Then
                    Try
                        ' CDate parses the dialog's date text boxes. Blank or unparseable text
                        ' throws, the Catch below shows the message, and the grid is left
                        ' unreloaded.
                        oLEGAJOS_F572_DEDUCCIONES_FAMILIA.INSERT_LEGAJOS_F572_DEDUCCIONES_FAMILIA(ejercicio, .txtPeriodo.Text, legajo, CDate(.txtFecha.Text), .txtNombre.Text, .txtDNI.Text, CDate(.txtNacimiento.Text), .txtParentesco.Text, .chkIncapacitado.Checked, CDate(.txtFecha_alta.Text), CDate(.txtFecha_baja.Text), .txtComentarios.Text)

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
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then
            ' With no selected row the handler exits silently, whereas Borrar shows a warning.
            If IsNothing(dg.CurrentRow) Then Exit Sub

            With frmMovimientosF572CargasFamiliaresEditar
                .ejercicio = ejercicio
                .legajo = legajo

                'datos de la fila actual
                .txtPeriodo.Text = dg.CurrentRow.Cells("dgcPeriodo").Value.ToString
                .txtNombre.Text = dg.CurrentRow.Cells("dgcNombre").Value.ToString
                .txtDNI.Text = dg.CurrentRow.Cells("dgcDNI").Value.ToString
                ' Dates are pushed into the editor as dd/MM/yyyy text, and CDate converts them
                ' back when saving.
                .txtNacimiento.Text = Format(CDate(dg.CurrentRow.Cells("dgcNacimiento").Value), "dd/MM/yyyy")
                .txtParentesco.Text = dg.CurrentRow.Cells("dgcParentesco").Value.ToString
                .chkIncapacitado.Checked = CBool(dg.CurrentRow.Cells("dgcIncapacitado").Value)
                .txtFecha_alta.Text = Format(CDate(dg.CurrentRow.Cells("dgcFecha_alta").Value), "dd/MM/yyyy")
                .txtFecha_baja.Text = Format(CDate(dg.CurrentRow.Cells("dgcFecha_baja").Value), "dd/MM/yyyy")
                .txtFecha.Text = Format(CDate(dg.CurrentRow.Cells("dgcFecha").Value), "dd/MM/yyyy")
                ' DNI, Fecha_alta and Fecha_baja are locked, so the update is sent with the same
                ' values the row was loaded with; only the other fields can change.
                .txtDNI.Enabled = False
                .txtFecha_alta.Enabled = False
                .txtFecha_baja.Enabled = False
                .txtComentarios.Text = dg.CurrentRow.Cells("dgcComentarios").Value.ToString

                .ShowDialog()

                If Not .cancelado Then
                    Try
                        ' The update receives the same full argument list as the insert, with the
                        ' locked values passed unchanged.
                        oLEGAJOS_F572_DEDUCCIONES_FAMILIA.UPDATE_LEGAJOS_F572_DEDUCCIONES_FAMILIA(ejercicio, .txtPeriodo.Text, legajo, CDate(.txtFecha.Text), .txtNombre.Text, .txtDNI.Text, CDate(.txtNacimiento.Text), .txtParentesco.Text, .chkIncapacitado.Checked, CDate(.txtFecha_alta.Text), CDate(.txtFecha_baja.Text), .txtComentarios.Text)


                        FillDataGrid()

                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If

                .Dispose()
            End With
        End If
    End Sub

    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then
            If IsNothing(dg.CurrentRow) Then
                MessageBox.Show("No ha seleccionado un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Button2 makes No the default choice, so pressing Enter does not delete.
            If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Try
                ' The row to delete is identified by ejercicio, legajo, DNI, Fecha_alta and
                ' Fecha_baja; the other columns are not passed.
                oLEGAJOS_F572_DEDUCCIONES_FAMILIA.DELETE_LEGAJOS_F572_DEDUCCIONES_FAMILIA(ejercicio, legajo, dg.CurrentRow.Cells("dgcDNI").Value.ToString, CDate(dg.CurrentRow.Cells("dgcFecha_alta").Value), CDate(dg.CurrentRow.Cells("dgcFecha_baja").Value))

                FillDataGrid()

                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)


            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub cmdCopiarEjercicioAnterior_Click(sender As Object, e As EventArgs) Handles cmdCopiarEjercicioAnterior.Click
        ' Copying deletes rows and then inserts new ones, so both the add and the delete
        ' permissions are required.
        If Not (oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") AndAlso oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS")) Then Exit Sub
        With frmMovimientosF572CargasFamiliaresCopiarEjercicioAnterior
            .ShowDialog()

            If Not .CANCELADO Then

                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cn.Open()

                    ' The delete and the insert share this transaction, so the current year is
                    ' only replaced if the copy succeeds.
                    Dim tran As SqlClient.SqlTransaction = cn.BeginTransaction


                    '1ro elimino todos los registros del ejercicio actual
                    Using cm As New SqlCommand("DELETE FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", tran.Connection, tran)
                        cm.Parameters.AddWithValue("@LEGAJO", legajo)
                        cm.Parameters.AddWithValue("@EJERCICIO", If(ejercicio, ""))
                        cm.ExecuteNonQuery()
                    End Using

                    '2do copio los registros del ejercicio de referencia
                    Dim StrSQL As String = "INSERT INTO LEGAJOS_F572_DEDUCCIONES_FAMILIA (LEGAJO, EJERCICIO, PERIODO, FECHA, NOMBRE, DNI, NACIMIENTO, PARENTESCO, INCAPACITADO, FECHA_ALTA, FECHA_BAJA, COMENTARIOS) SELECT LEGAJO, " &
                                            "@EJERCICIO, " &
                                            "@PERIODO, " &
                                            "'" & Format(DateSerial(Short.Parse(ejercicio), 1, 1), "yyyyMMdd") & "', " &
                                            "NOMBRE, " &
                                            "DNI, " &
                                            "NACIMIENTO, " &
                                            "PARENTESCO, " &
                                            "INCAPACITADO, " &
                                            "'" & Format(DateSerial(Short.Parse(ejercicio), 1, 1), "yyyyMMdd") & "', " &
                                            "' " & Format(DateSerial(Short.Parse(ejercicio), 12, 31), "yyyyMMdd") & "' , " &
                                            "@COMENTARIOS " &
                                    "FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA " &
                                    "WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO_REFERENCIA"

                    Using cm As New SqlCommand(StrSQL, tran.Connection, tran)
                        cm.Parameters.AddWithValue("@EJERCICIO", If(ejercicio, ""))
                        cm.Parameters.AddWithValue("@PERIODO", ejercicio & "/01")
                        cm.Parameters.AddWithValue("@COMENTARIOS", "Importado del ejercicio " & .txtEjercicio.Text)
                        cm.Parameters.AddWithValue("@LEGAJO", legajo)
                        cm.Parameters.AddWithValue("@EJERCICIO_REFERENCIA", .txtEjercicio.Text)

                        ' cant is the number of rows inserted from the reference year.
                        Dim cant As Integer = cm.ExecuteNonQuery
                        ' When the reference year has no rows, the rollback also undoes the delete
                        ' above, so the current year's rows survive.
                        If cant > 0 Then tran.Commit() Else tran.Rollback()

                        ' The grid is reloaded on its own connection after the commit or rollback,
                        ' so it shows the final state.
                        FillDataGrid()

                        If cant > 0 Then
                            MessageBox.Show("Los registros han sido copiados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                    End Using

                End Using
            End If

            ' Disposing the dialog means its next use starts with a new instance and an empty
            ' ejercicio box.
            .Dispose()
        End With
    End Sub

End Class
