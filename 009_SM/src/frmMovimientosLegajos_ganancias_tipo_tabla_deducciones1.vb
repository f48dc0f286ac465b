''' <summary>
''' Shows, for the employee record number in parametro_legajo, which deduction table type applies in
''' each fiscal year, and lets the user add or delete those assignments. parametro_legajo must be
''' set before the form loads, since loading and every action use it. Adding opens the second form
''' of this pair with the same record number, and refreshes the grid only when that form reports it
''' was not cancelled. Deleting checks the delete permission and asks for confirmation before
''' removing a row.
''' </summary>
Public Class frmMovimientosLegajos_ganancias_tipo_tabla_deducciones1

    Public parametro_legajo As Long

    Private Sub cmdNuevoSituacion_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click

        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(BrimeLin.Module1.USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = True Then
            With frmMovimientosLegajos_ganancias_tipo_tabla_deducciones2
                .parametro_legajo = parametro_legajo
                .ShowDialog()
                ' The dialog sets cancelled to true when nothing was saved, so the query is only
                ' re-run after a real addition.
                If .cancelado = False Then
                    ActualizarDATAGRID()
                End If

                .Dispose()
            End With
        End If

    End Sub

    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click

        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(BrimeLin.Module1.USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = True Then
            If Not IsNothing(dg.CurrentRow) Then
                ' The default button is No, so pressing Enter keeps the record; any answer other
                ' than No deletes it.
                If MessageBox.Show("Está seguro de borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                    ' The row is identified by the record number plus the year cell's text, so the
                    ' grid must include the dgcEjercicio column.
                    BrimeLin.oLEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS.DELETE_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS(parametro_legajo, dg.CurrentRow.Cells("dgcEjercicio").Value.ToString())
                    ' The row is removed from the grid directly rather than by re-running the
                    ' query.
                    dg.Rows.Remove(dg.CurrentRow)
                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()

    End Sub

    Private Sub frmPersonalLegajos41_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ActualizarDATAGRID()

    End Sub

    Private Sub ActualizarDATAGRID()

        Using CN As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            CN.Open()

            ' The join adds the type's description under its own alias, and the newest year comes
            ' first.
            Dim sCONSULTA As String = "SELECT *, TIPOS_TABLA_DEDUCCION_GANANCIAS.DESCRIPCION AS DESCRIPCION_TIPO_TABLA_DEDUCCION_GANANCIAS " &
                "FROM LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS " &
                "INNER JOIN TIPOS_TABLA_DEDUCCION_GANANCIAS ON TIPOS_TABLA_DEDUCCION_GANANCIAS.TIPO = LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS.TIPO_TABLA " &
                "WHERE LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS.LEGAJO = " & parametro_legajo & " " &
                "ORDER BY EJERCICIO DESC"

            Using da As New SqlClient.SqlDataAdapter(sCONSULTA, CN)
                Dim dt As New DataTable

                da.Fill(dt)

                Dim bs As New BindingSource
                bs.DataSource = dt
                bs.Sort = "EJERCICIO DESC"
                ' The grid binds to the table's default view, so its order comes from the query's
                ' ORDER BY.
                dg.DataSource = dt.DefaultView
            End Using

        End Using

    End Sub

End Class
