' Dialog for entering a category promotion on a personnel file: a category code, a resolution and
' a date. The caller sets legajo, registro and rectifica, and reads cancelado once the form hides.
' The category code is resolved to a description either through a search dialog or when the code
' box loses focus. Saving checks that the description is non-empty, that the date is blank or
' valid, and, unless rectifica is set, that no other record of the same legajo has that date. The
' form hides instead of closing, so its fields stay readable after it disappears.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Imports BrimeLin
Imports BrimeLin.General
Imports BrimeLin.Personal
Imports BrareTor
Imports GalveTor

Public Class frmPersonalLegajos_promocion_categoria

#Region "Declaraciones generales"

    ''' <summary>
    ''' Starts True and becomes False only after cmdGrabar_Click passes every check, so closing the
    ''' form any other way reads as a cancel.
    ''' </summary>
    Public cancelado As Boolean = True
    Public legajo As Long
    ''' <summary>
    ''' This record is excluded from the duplicate-date count, so editing an existing row does not
    ''' clash with its own date.
    ''' </summary>
    Public registro As Long = 0
    ''' <summary>
    ''' When True, the duplicate-date query is skipped entirely.
    ''' </summary>
    Public rectifica As Boolean = False

#End Region

#Region "Load"
#End Region

#Region "Form_Control"

    Private Sub txtCategoria1_GotFocus(sender As Object, e As EventArgs) Handles txtCategoria1.GotFocus

        txtCategoria1.SelectAll()

    End Sub

    Private Sub txtCategoria1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCategoria1.KeyDown
        ' F3 opens the same category search as the button.
        If e.KeyCode = Keys.F3 Then
            cmdBuscarCategoria_Click(sender, e)
        End If

    End Sub

    Private Sub txtCategoria1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCategoria1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtResolucion_categoria_GotFocus(sender As Object, e As EventArgs) Handles txtResolucion_categoria.GotFocus

        txtResolucion_categoria.SelectAll()

    End Sub

    Private Sub txtFecha_categoria_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_categoria.GotFocus

        txtFecha_categoria.SelectAll()

    End Sub
    Private Sub txtFecha_categoria_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_categoria.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtResolucion_categoria_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtResolucion_categoria.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub


#End Region

#Region "Botones"

    Private Sub cmdBuscarCategoria_Click(sender As Object, e As EventArgs) Handles cmdBuscarCategoria.Click

        ' The search dialog is closed and disposed after every use, whether or not a code was
        ' chosen.
        With frmBuscarCategoria1
            .ShowDialog()
            If Not .Cancelado Then
                txtCategoria1.Text = .Codigo.ToString
                ' cmdGrabar_Click treats a non-empty description as proof that the category
                ' exists.
                txtCategoria2.Text = oCATEGORIAS.SELECT_DESCRIPCION(.Codigo)
                txtCategoria1.Focus()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        If txtCategoria2.Text = "" Then
            MessageBox.Show("Categoría inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCategoria1.Focus()
            Exit Sub
        End If

        ' "  /  /" is the text of the empty date mask, so a blank date skips both the date check
        ' and the duplicate query.
        If Not txtFecha_categoria.Text = "  /  /" Then
            If Not IsDate(txtFecha_categoria.Text) Then
                MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtFecha_categoria.Focus()
                Exit Sub
            End If
        End If


        'VERIFICAR FECHA REPETIDA
        If Not rectifica Then
            If IsDate(txtFecha_categoria.Text) Then
                Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cnn.Open()
                    Using Cmd As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CATEGORIAS WHERE LEGAJO = @legajo AND REGISTRO <> @registro AND FECHA = @fecha", cnn)
                        Cmd.Parameters.AddWithValue("@legajo", legajo)
                        Cmd.Parameters.AddWithValue("@registro", registro)
                        ' The date is sent as a yyyyMMdd string; a date parsed as 5 March 2021
                        ' becomes "20210305".
                        Cmd.Parameters.AddWithValue("@fecha", Format(DateTime.Parse(txtFecha_categoria.Text), "yyyyMMdd"))
                        Dim existe As Integer = Cmd.ExecuteScalar
                        ' Any non-zero count converts to True and blocks the save.
                        If existe Then
                            MessageBox.Show("La fecha está repetida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            txtFecha_categoria.Focus()
                            Exit Sub
                        End If
                    End Using
                End Using
            End If
        End If

        cancelado = False
        Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

#End Region

    Private Sub txtCategoria1_LostFocus(sender As Object, e As EventArgs) Handles txtCategoria1.LostFocus
        ' A code typed by hand is resolved here, while non-numeric text clears the description, so
        ' saving rejects it.
        If IsNumeric(txtCategoria1.Text) Then
            txtCategoria2.Text = oCATEGORIAS.SELECT_DESCRIPCION(Integer.Parse(txtCategoria1.Text))
        Else
            txtCategoria2.Text = ""
        End If
    End Sub

End Class
