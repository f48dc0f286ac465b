' Loads the general deduction limits for one period from GANANCIAS_TOPES_DEDUCCIONES into six text
' boxes, lets the user edit them, and saves them back. The caller sets parametro_mes before the
' form loads. Load reads the matching row, and Grabar writes it through
' oGANANCIAS_TOPES_DEDUCCIONES, inserting when EXISTE finds no row for the period and updating
' otherwise. Both buttons hide the form rather than close it, so the caller can still read
' cancelado to learn whether a save went through.
Imports System.Data.SqlClient
Imports BrimeLin

Public Class frmArchivosGananciasDeduccionesTopes2
	''' <summary>
	''' Starts True and becomes False only after a committed save, so a form hidden any other way
	''' reads as cancelled.
	''' </summary>
	Public cancelado As Boolean = True
	Public parametro_tabla As Short
	''' <summary>
	''' Period key for both the read in Load and the write in Grabar; it must be set before the form
	''' loads.
	''' </summary>
	Public parametro_mes As String

	Private Sub frmArchivosGananciasDeduccionesPersonales2_Load(sender As Object, e As System.EventArgs) Handles Me.Load
		Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
			cn.Open()

			Using comando As New SqlCommand("SELECT * FROM GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO", cn)
				' A Nothing period is sent as an empty string so the parameter always carries a
				' value.
				comando.Parameters.AddWithValue("@PERIODO", If(parametro_mes, String.Empty))
				Dim dr As SqlDataReader = comando.ExecuteReader()

				' Only the first matching row is used; with no row, the boxes keep whatever text
				' they already had.
				If dr.Read Then
					' Each of the six columns is expected to hold a number, since CDec raises on
					' DBNull.
					txtCuotas_medicas.Text = Format(CDec(dr.Item("cuotas_medicas")), "")
					txtDonaciones.Text = Format(CDec(dr.Item("donaciones")), "")
					txtSeguro_vida.Text = Format(CDec(dr.Item("seguro_vida")), "")
					txtGastos_sepelio.Text = Format(CDec(dr.Item("gastos_sepelio")), "")
					txtIntereses_hipotecarios.Text = Format(CDec(dr.Item("intereses_hipotecarios")), "")
					txtPersonal_domestico.Text = Format(CDec(dr.Item("personal_domestico")), "")
				End If

				dr.Close()
			End Using

		End Using

	End Sub

	Private Sub cmdGrabar_Click(sender As Object, e As System.EventArgs) Handles cmdGrabar.Click
		' Without add permission the click does nothing: no message, no save, and the form stays
		' open.
		If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "ARCHIVOS", "GANANCIAS - DEDUCCIONES GENERALES TOPES") Then
			' The checks run in on-screen order and stop at the first box that is not numeric,
			' focusing it, so nothing is written until all six pass.
			If IsNumeric(txtCuotas_medicas.Text) = False Then
				MessageBox.Show("Porcentaje incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
				txtCuotas_medicas.Focus()
				Exit Sub
			End If

			If IsNumeric(txtDonaciones.Text) = False Then
				MessageBox.Show("Porcentaje incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
				txtDonaciones.Focus()
				Exit Sub
			End If

			If IsNumeric(txtSeguro_vida.Text) = False Then
				MessageBox.Show("Monto incorrecto del tope de seguro de vida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
				txtSeguro_vida.Focus()
				Exit Sub
			End If

			If IsNumeric(txtGastos_sepelio.Text) = False Then
				MessageBox.Show("Monto incorrecto del tope de gastos de sepelio.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
				txtGastos_sepelio.Focus()
				Exit Sub
			End If

			If IsNumeric(txtIntereses_hipotecarios.Text) = False Then
				MessageBox.Show("Monto incorrecto del tope de intereses hipotecarios.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
				txtIntereses_hipotecarios.Focus()
				Exit Sub
			End If

			If IsNumeric(txtPersonal_domestico.Text) = False Then
				MessageBox.Show("Monto incorrecto del tope de personal doméstico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
				txtPersonal_domestico.Focus()
				Exit Sub
			End If

			Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
				cn.Open()
				' Both the insert and the update receive this transaction, so the row is written
				' only when Commit runs.
				Dim tr = cn.BeginTransaction()

				' EXISTE gets only the period, so the insert-or-update choice is made by a call
				' that is not handed the transaction.
				If oGANANCIAS_TOPES_DEDUCCIONES.EXISTE(parametro_mes) = False Then
					oGANANCIAS_TOPES_DEDUCCIONES.INSERT(tr, parametro_mes, CDec(txtCuotas_medicas.Text), CDec(txtDonaciones.Text), CDec(txtSeguro_vida.Text), CDec(txtGastos_sepelio.Text), CDec(txtIntereses_hipotecarios.Text), CDec(txtPersonal_domestico.Text))
				Else
					oGANANCIAS_TOPES_DEDUCCIONES.UPDATE(tr, parametro_mes, CDec(txtCuotas_medicas.Text), CDec(txtDonaciones.Text), CDec(txtSeguro_vida.Text), CDec(txtGastos_sepelio.Text), CDec(txtIntereses_hipotecarios.Text), CDec(txtPersonal_domestico.Text))
				End If

				' If the write throws, this is skipped, and the still-open transaction ends when
				' the Using disposes the connection.
				tr.Commit()

			End Using

			MessageBox.Show("Registro grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
			' Reached only after the commit, so a False here means the row for parametro_mes now
			' holds the six shown values.
			cancelado = False

			' Hiding keeps the instance alive so the caller can read cancelado and the parameters
			' afterwards.
			Me.Hide()
		End If

	End Sub

	Private Sub cmdCancelar_Click(sender As Object, e As System.EventArgs) Handles cmdCancelar.Click
		cancelado = True

		Me.Hide()
	End Sub

	''' <summary>
	''' Selecting all the text on focus lets typing replace the whole value instead of inserting
	''' into it.
	''' </summary>
	Private Sub txtCuotas_medicas_GotFocus(sender As Object, e As System.EventArgs) Handles txtCuotas_medicas.GotFocus
		txtCuotas_medicas.SelectAll()
	End Sub

	Private Sub txtDonaciones_GotFocus(sender As Object, e As System.EventArgs) Handles txtDonaciones.GotFocus
		txtDonaciones.SelectAll()
	End Sub

	Private Sub txtGastos_sepelio_GotFocus(sender As Object, e As System.EventArgs) Handles txtGastos_sepelio.GotFocus
		txtGastos_sepelio.SelectAll()
	End Sub

	Private Sub txtIntereses_hipotecarios_GotFocus(sender As Object, e As System.EventArgs) Handles txtIntereses_hipotecarios.GotFocus
		txtIntereses_hipotecarios.SelectAll()
	End Sub

	Private Sub txtPersonal_domestico_GotFocus(sender As Object, e As System.EventArgs) Handles txtPersonal_domestico.GotFocus
		txtPersonal_domestico.SelectAll()
	End Sub

	Private Sub txtSeguro_vida_GotFocus(sender As Object, e As System.EventArgs) Handles txtSeguro_vida.GotFocus
		txtSeguro_vida.SelectAll()
	End Sub

	''' <summary>
	''' All six boxes send their keystrokes to the same KeyPressed routine with KeyPressedEnum.Dec.
	''' </summary>
	Private Sub txtCuotas_medicas_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCuotas_medicas.KeyPress
		Call KeyPressed(e, KeyPressedEnum.Dec)
	End Sub

	Private Sub txtDonaciones_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDonaciones.KeyPress
		Call KeyPressed(e, KeyPressedEnum.Dec)
	End Sub

	Private Sub txtGastos_sepelio_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGastos_sepelio.KeyPress
		Call KeyPressed(e, KeyPressedEnum.Dec)
	End Sub

	Private Sub txtIntereses_hipotecarios_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtIntereses_hipotecarios.KeyPress
		Call KeyPressed(e, KeyPressedEnum.Dec)
	End Sub

	Private Sub txtPersonal_domestico_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPersonal_domestico.KeyPress
		Call KeyPressed(e, KeyPressedEnum.Dec)
	End Sub

	Private Sub txtSeguro_vida_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSeguro_vida.KeyPress
		Call KeyPressed(e, KeyPressedEnum.Dec)
	End Sub


End Class
