' Lets the user view and save the personal deduction amounts (minimo, conyuge, hijo, familiar,
' especial) stored in GANANCIAS_DEDUCCIONES for one period and table. The caller sets
' parametro_mes and parametro_tabla before the form loads. Load reads the matching row into the
' five boxes. Saving checks permission, validates every box and then inserts or updates inside a
' transaction. Both buttons hide the form instead of closing it, so the caller can still read
' cancelado.
Imports System.Data.SqlClient
Imports BrimeLin.Module1
Imports BrimeLin
Imports QuaneVan
Imports SM.Comunes

Public Class frmArchivosGananciasDeduccionesPersonales2

    ''' <summary>
    ''' Starts True, so the result counts as cancelled unless cmdGrabar completes a save.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Together with parametro_mes, this is the key of the row that Load reads and cmdGrabar
    ''' writes, so both must be set before the form is shown.
    ''' </summary>
    Public parametro_tabla As Short
    Public parametro_mes As String

    Private Sub frmArchivosGananciasDeduccionesPersonales2_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())

            cn.Open()

            Using cmd As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @periodo AND TABLA = @tabla", cn)

                ' A Nothing month is sent as an empty string, so the parameter always carries a
                ' value.
                cmd.Parameters.AddWithValue("@periodo", If(parametro_mes, ""))
                cmd.Parameters.AddWithValue("@tabla", CInt(parametro_tabla))

                Dim dr As SqlDataReader = cmd.ExecuteReader

                ' Only the first matching row is used. With no row, the boxes keep whatever text
                ' they already had, and saving would then take the insert branch.
                If dr.Read Then

                    ' Each amount is shown with two decimals, for example 1234.5 appears as
                    ' "1234.50".
                    Me.txtMinimo.Text = Format(CDec(dr.Item("minimo")), "0.00")
                    Me.txtConyuge.Text = Format(CDec(dr.Item("conyuge")), "0.00")
                    Me.txtHijo.Text = Format(CDec(dr.Item("hijo")), "0.00")
                    Me.txtFamiliar.Text = Format(CDec(dr.Item("familiar")), "0.00")
                    Me.txtEspecial.Text = Format(CDec(dr.Item("especial")), "0.00")

                End If

                dr.Close()

            End Using

        End Using

    End Sub


    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        ' Stops with no save when the user lacks add rights on this option.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "ARCHIVOS", "GANANCIAS - DEDUCCIONES PERSONALES") = False Then Exit Sub

        ' The boxes are checked in order; the first non-numeric one gets focus and nothing is
        ' written.
        If IsNumeric(txtMinimo.Text) = False Then

            MessageBox.Show("Monto inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtMinimo.Focus()

            Exit Sub

        End If

        If IsNumeric(txtConyuge.Text) = False Then

            MessageBox.Show("Monto inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtConyuge.Focus()

            Exit Sub

        End If

        If IsNumeric(txtHijo.Text) = False Then

            MessageBox.Show("Monto inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtHijo.Focus()

            Exit Sub

        End If

        If IsNumeric(txtFamiliar.Text) = False Then

            MessageBox.Show("Monto inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtFamiliar.Focus()

            Exit Sub

        End If

        If IsNumeric(txtEspecial.Text) = False Then

            MessageBox.Show("Monto inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtEspecial.Focus()

            Exit Sub

        End If

        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())

            cn.Open()

            Dim tr As SqlTransaction = cn.BeginTransaction

            ' Chooses between insert and update by whether a row already exists for this month and
            ' table.
            If oGANANCIAS_DEDUCCIONES.EXISTE(parametro_mes, parametro_tabla) = False Then

                oGANANCIAS_DEDUCCIONES.INSERT(tr, parametro_mes, parametro_tabla, CDec(Me.txtMinimo.Text), CDec(Me.txtConyuge.Text), CDec(Me.txtHijo.Text), CDec(Me.txtHijo.Text), CDec(Me.txtFamiliar.Text), CDec(Me.txtEspecial.Text))

            Else

                oGANANCIAS_DEDUCCIONES.UPDATE(tr, parametro_mes, parametro_tabla, CDec(Me.txtMinimo.Text), CDec(Me.txtConyuge.Text), CDec(Me.txtHijo.Text), CDec(Me.txtHijo.Text), CDec(Me.txtFamiliar.Text), CDec(Me.txtEspecial.Text))

            End If

            ' If anything throws before this commit, disposing the connection rolls back the open
            ' transaction.
            tr.Commit()

        End Using

        ' Only reached after a successful commit.
        MessageBox.Show("Registro grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Cleared only after the commit, so the caller sees a save only when it actually happened.
        cancelado = False

        Me.Hide()

    End Sub

    ''' <summary>
    ''' Selecting all text on focus lets a typed value replace the old amount.
    ''' </summary>
    Private Sub txtEspecial_GotFocus(sender As Object, e As EventArgs) Handles txtEspecial.GotFocus
        txtEspecial.SelectAll()
    End Sub

    Private Sub txtFamiliar_GotFocus(sender As Object, e As EventArgs) Handles txtFamiliar.GotFocus
        txtFamiliar.SelectAll()
    End Sub

    Private Sub txtHijo_GotFocus(sender As Object, e As EventArgs) Handles txtHijo.GotFocus
        txtHijo.SelectAll()
    End Sub

    Private Sub txtMinimo_GotFocus(sender As Object, e As EventArgs) Handles txtMinimo.GotFocus
        txtMinimo.SelectAll()
    End Sub

    ''' <summary>
    ''' Every amount box routes its keystrokes through KeyPressed in decimal mode.
    ''' </summary>
    Private Sub txtConyuge_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtConyuge.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtEspecial_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEspecial.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtFamiliar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFamiliar.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtHijo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHijo.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtMinimo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMinimo.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Set explicitly because a previous save on this same hidden instance may have cleared it.
        cancelado = True
        Me.Hide()
    End Sub

End Class
