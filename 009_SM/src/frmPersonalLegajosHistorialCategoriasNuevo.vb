' Lets a user enter or edit one category entry in the history of a personnel record (legajo), as a
' dialog that reports through the public cancelado field. A category code is typed or picked from
' a search dialog, and its description is looked up into txtCategoria2. Saving requires that
' description. If a date is given, it also requires that no other row of the same legajo in
' LEGAJOS_CATEGORIAS has that date. That check reads the public legajo and registro fields, so
' they must hold the entry's values before Grabar is pressed.
Imports System.Data.SqlClient
Public Class frmPersonalLegajosHistorialCategoriasNuevo

    ''' <summary>
    ''' Starts True, so leaving the form any way other than a successful Grabar reports
    ''' cancellation.
    ''' </summary>
    Public cancelado As Boolean = True

    Public legajo As Long
    ''' <summary>
    ''' With the default 0, the duplicate-date query excludes only rows whose REGISTRO is 0.
    ''' </summary>
    Public registro As Long = 0

    Private Sub txtCategoria1_GotFocus(sender As Object, e As EventArgs) Handles txtCategoria1.GotFocus
        txtCategoria1.SelectAll()
    End Sub

    Private Sub txtCategoria1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCategoria1.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' F3 opens the same category search as the button.
            cmdBuscarCategoria_Click(sender, e)
        End If
    End Sub

    Private Sub txtCategoria1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCategoria1.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdBuscarCategoria_Click(sender As Object, e As EventArgs) Handles cmdBuscarCategoria.Click
        With frmBuscarCategoria1
            .ShowDialog()

            ' Codigo is read only when the search was not cancelled, and before the search form is
            ' closed and disposed.
            If Not .Cancelado Then
                txtCategoria1.Text = .Codigo.ToString
                txtCategoria2.Text = BrimeLin.oCATEGORIAS.SELECT_DESCRIPCION(.Codigo)
                txtCategoria1.Focus()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub txtResolucion_categoria_GotFocus(sender As Object, e As EventArgs) Handles txtResolucion_categoria.GotFocus
        txtResolucion_categoria.SelectAll()
    End Sub

    Private Sub txtFecha_categoria_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_categoria.GotFocus
        txtFecha_categoria.SelectAll()
    End Sub

    Private Sub txtFecha_categoria_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_categoria.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' An empty description means the code did not resolve, because LostFocus clears it for
        ' non-numeric input.
        If txtCategoria2.Text = "" Then
            MessageBox.Show("Categoría inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCategoria1.Focus()
            Exit Sub
        End If

        ' Text showing only the separators "  /  /" counts as a blank date and is accepted; any
        ' other text must parse as a date.
        If txtFecha_categoria.Text <> "  /  /" And Not IsDate(txtFecha_categoria.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_categoria.Focus()
            Exit Sub
        End If

        If IsDate(txtFecha_categoria.Text) Then
            Using oConexion As New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                oConexion.Open()

                Using oCommand1 As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CATEGORIAS WHERE LEGAJO = @LEGAJO AND REGISTRO <> @REGISTRO AND FECHA = @FECHA", oConexion)
                    oCommand1.Parameters.AddWithValue("@LEGAJO", legajo)
                    oCommand1.Parameters.AddWithValue("@REGISTRO", registro)
                    ' The date is sent as a yyyyMMdd string, so 5 March 2021 becomes "20210305".
                    oCommand1.Parameters.AddWithValue("@FECHA", Format(Date.Parse(txtFecha_categoria.Text), "yyyyMMdd"))
                    ' Any other row of this legajo with the same date blocks the save; the row
                    ' being edited is skipped by its registro.
                    If CInt(oCommand1.ExecuteScalar) <> 0 Then
                        MessageBox.Show("La fecha está repetida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtFecha_categoria.Focus()
                        Exit Sub
                    End If
                End Using

            End Using
        End If

        cancelado = False

        ' Hiding instead of closing keeps the form and its fields readable after it returns.
        Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Hide()
    End Sub

    Private Sub txtCategoria1_LostFocus(sender As Object, e As EventArgs) Handles txtCategoria1.LostFocus
        If IsNumeric(txtCategoria1.Text) Then txtCategoria2.Text = BrimeLin.oCATEGORIAS.SELECT_DESCRIPCION(Integer.Parse(txtCategoria1.Text)) Else txtCategoria2.Text = ""
    End Sub

    Private Sub txtResolucion_categoria_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtResolucion_categoria.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub
End Class
