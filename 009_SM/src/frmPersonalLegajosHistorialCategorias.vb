' Shows the category history of one employee file, identified by the public legajo field, in the
' grid dg, and lets a permitted user add, edit or delete its rows. Add and edit open the
' frmPersonalLegajosHistorialCategoriasNuevo dialog and read its text boxes once it closes without
' cancel. They then write through oLEGAJOS_CATEGORIAS inside a committed transaction, reload the
' grid and put the cursor on the row with the saved date. Delete calls oLEGAJOS_CATEGORIAS.DELETE
' directly and reloads without selecting a row, and rows flagged vigente are refused for both edit
' and delete. FillDataGrid is the single reload path and also runs when the form loads.
Imports System.Data.SqlClient
Imports BrimeLin

Imports BrimeLin.Module1

Public Class frmPersonalLegajosHistorialCategorias
	''' <summary>
	''' Employee file number whose history is shown; set it before the form loads, because Load
	''' reads it at once to fill the grid.
	''' </summary>
	Public legajo As Long

	Private Sub cmdNuevo_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuevo.Click
		' Each button first asks oSeguridad whether the current user has the matching add, modify
		' or delete right on the same module keys; a False result ends the handler without any
		' message.
		If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(BrimeLin.Module1.USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = False Then
			Exit Sub
		End If

		With frmPersonalLegajosHistorialCategoriasNuevo
			.legajo = legajo
			' Registro 0 marks a new entry for the dialog; edit passes the selected row's record
			' number instead.
			.registro = 0
			.ShowDialog()

			If .cancelado = False Then
				Try
					' The new record number is one above what MAX_REGISTRO returns for this file,
					' so 4 gives 5; it is worked out before the connection and transaction are
					' opened.
					Dim id_registro As Integer = oLEGAJOS_CATEGORIAS.MAX_REGISTRO(legajo) + 1
					Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
						oConn.Open()
						Dim oTran As SqlTransaction = oConn.BeginTransaction
						' Date text that IsDate rejects, such as the empty mask, is stored as
						' Date.MinValue; a non-numeric category makes Integer.Parse throw, and the
						' Catch shows that message.
						oLEGAJOS_CATEGORIAS.INSERT(oTran,
												   legajo,
												   id_registro,
												   Integer.Parse(.txtCategoria1.Text),
												   .txtCategoria2.Text,
												   .txtResolucion_categoria.Text,
												   If(IsDate(.txtFecha_categoria.Text), Date.Parse(.txtFecha_categoria.Text), Date.MinValue),
												   False)


						oTran.Commit()
						' The grid is refreshed and the row with the saved date is selected; with
						' Date.MinValue no row is selected, because a Date Nothing equals
						' Date.MinValue.
						FillDataGrid(If(IsDate(.txtFecha_categoria.Text), Date.Parse(.txtFecha_categoria.Text), Date.MinValue))
					End Using
					MessageBox.Show("El registro has sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

				Catch ex As Exception
					MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
				End Try
			End If

			' Disposing the default instance makes the next use of the dialog start from a fresh
			' form with empty fields and its default title.
			.Dispose()
		End With
	End Sub

	Private Sub cmdModificar_Click(sender As System.Object, e As System.EventArgs) Handles cmdModificar.Click
		Dim id_registro As Integer

		If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(BrimeLin.Module1.USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = False Then
			Exit Sub
		End If

		If Not IsNothing(dg.CurrentRow) Then
			' The current category may only change through promotion or rectification, so its row
			' is blocked here just as in delete.
			If CBool(dg.CurrentRow.Cells("dgcVigente").Value) = True Then
				MessageBox.Show("No puede alterar el registro de categoría vigente. Puede actualizarlo con Promoción o Rectificación de categoría.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
				Exit Sub
			End If

			id_registro = CInt(dg.CurrentRow.Cells("dgcRegistro").Value)

			With frmPersonalLegajosHistorialCategoriasNuevo
				.Text = "Modificación del historial de categorías"
				.legajo = legajo
				.registro = CInt(dg.CurrentRow.Cells("dgcRegistro").Value)
				.txtCategoria1.Text = dg.CurrentRow.Cells("dgcCodigo").Value.ToString
				.txtCategoria2.Text = oCATEGORIAS.SELECT_DESCRIPCION(Integer.Parse(.txtCategoria1.Text))
				.txtResolucion_categoria.Text = dg.CurrentRow.Cells("dgcResolucion").Value.ToString

				' A null date becomes the empty mask text, which IsDate rejects, so it is saved
				' back as Date.MinValue and no row is reselected afterwards.
				If IsDBNull(dg.CurrentRow.Cells("dgcFecha").Value) = False Then
					.txtFecha_categoria.Text = Format(dg.CurrentRow.Cells("dgcFecha").Value, "dd/MM/yyyy")
				Else
					.txtFecha_categoria.Text = "__/__/____"
				End If

				' The date is locked because it is the key used to reselect the row once the grid
				' reloads.
				.txtFecha_categoria.Enabled = False

				.ShowDialog()

				If .cancelado = False Then
					Try
						Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
							oConn.Open()
							Dim oTran As SqlTransaction = oConn.BeginTransaction
							oLEGAJOS_CATEGORIAS.UPDATE(oTran,
													   legajo,
													   id_registro,
													   Integer.Parse(.txtCategoria1.Text),
													   .txtCategoria2.Text,
													   .txtResolucion_categoria.Text,
													   If(IsDate(.txtFecha_categoria.Text), Date.Parse(.txtFecha_categoria.Text), Date.MinValue),
													   False)
							oTran.Commit()
							FillDataGrid(If(IsDate(.txtFecha_categoria.Text), Date.Parse(.txtFecha_categoria.Text), Date.MinValue))
						End Using
						MessageBox.Show("El registro has sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

					Catch ex As Exception
						MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
					End Try
				End If

				.Dispose()
			End With
		End If
	End Sub

	Private Sub cmdBorrar_Click(sender As System.Object, e As System.EventArgs) Handles cmdBorrar.Click
		If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(BrimeLin.Module1.USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = False Then
			Exit Sub
		End If

		If Not IsNothing(dg.CurrentRow) Then
			If CBool(dg.CurrentRow.Cells("dgcVigente").Value) = True Then
				MessageBox.Show("No puede borrar el registro correspondiente a la categoría vigente." & vbCrLf & "Si lo desea puede rectificar la categoría.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
				Exit Sub
			End If

			If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
				Exit Sub
			End If

			' The row is deleted by file and record number; the grid then reloads with no row
			' selection.
			oLEGAJOS_CATEGORIAS.DELETE(legajo, CInt(dg.CurrentRow.Cells("dgcRegistro").Value))

			FillDataGrid(Nothing)
			MessageBox.Show("Registro borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
	End Sub

	Private Sub FillDataGrid(fecha_categoria As Date)
		Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
			oConn.Open()

			Using dAdapt As New SqlDataAdapter("SELECT * FROM LEGAJOS_CATEGORIAS WHERE LEGAJO = @legajo ORDER BY FECHA DESC", oConn)
				dAdapt.SelectCommand.Parameters.AddWithValue("@legajo", legajo)
				Dim dt As New DataTable

				dAdapt.Fill(dt)
				dg.AutoGenerateColumns = False
				dg.DataSource = dt.DefaultView
				' Sorting the view on FECHA is what lets Find locate a row by its date value; Find
				' returns the row's index within this sorted view.
				dt.DefaultView.Sort = "FECHA DESC"

				' Passing Nothing, as Load and delete do, gives Date.MinValue and skips row
				' selection.
				If fecha_categoria <> Nothing Then
					dg.CurrentCell = dg.Rows(dt.DefaultView.Find(fecha_categoria)).Cells(0)
				End If
			End Using
		End Using
	End Sub

	Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
		Me.Close()
	End Sub

	Private Sub frmPersonalLegajosCategoriasHistorial_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
		' The first fill selects no particular row.
		FillDataGrid(Nothing)
	End Sub
End Class
