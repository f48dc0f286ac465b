' Dialog for entering one discount entry (legajo, days, type and comments) for the period the
' caller puts in anio and mes. Leaving txtLegajo looks up the name, and an empty txtNombre later
' counts as an unknown legajo. Grabar runs the checks in a fixed order and stops at the first one
' that fails. The form only hides itself, so the caller reads cancelado and the field values
' afterwards. On load, the type combo is filled from TIPOS_DESCUENTO.
Imports BrimeLin.oLEGAJOS
Imports BrimeLin
Imports System.Data.SqlClient
Imports LansaLin.mDescuentos

Public Class frmMovimientosDescuentosNuevo

    ''' <summary>
    ''' Period used by the duplicate check in cmdGrabar_Click; the caller must set it before the
    ''' user presses Grabar.
    ''' </summary>
    Public anio As Short
    Public mes As Short
    ''' <summary>
    ''' Starts as True, so a form that is closed or hidden without a successful Grabar reads as
    ''' cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmMovimientosDescuentosNuevo_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F12 Then
            ' txtLegajo has not lost focus yet, so reload the name from its current text first.
            If txtLegajo.Focused Then txtLegajo_LostFocus(txtLegajo, EventArgs.Empty)
            ' F12 runs the same validation as clicking Grabar.
            cmdGrabar_Click(sender, e)
        End If

    End Sub

    Private Sub txtLegajo_GotFocus(sender As Object, e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    Private Sub txtCantidad_GotFocus(sender As Object, e As System.EventArgs) Handles txtDias.GotFocus
        txtDias.SelectAll()
    End Sub

    Private Sub txtCantidad_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDias.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub


    ''' <summary>
    ''' Clears the name first, so non-numeric or unknown input leaves txtNombre empty. For example,
    ''' "12a" fails IsNumeric and the name stays "".
    ''' </summary>
    Private Sub txtLegajo_LostFocus(sender As Object, e As System.EventArgs) Handles txtLegajo.LostFocus
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If
    End Sub


    Private Sub cmdGrabar_Click(sender As System.Object, e As System.EventArgs) Handles cmdGrabar.Click
        ' Checks run in this order: name found, days numeric, no duplicate for the period, legajo
        ' active. Each failure shows a message and returns focus to the offending field.
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
        ElseIf Not IsNumeric(txtDias.Text) Then
            MessageBox.Show("No es un valor válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDias.Focus()
        ElseIf txtLegajo.Enabled AndAlso EXISTE_LEGAJOS_DESCUENTOS(Long.Parse(txtLegajo.Text), anio, mes) Then
            MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
        ElseIf Not SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
        Else
            ' Set before Hide so the caller sees success once the dialog returns.
            cancelado = False
            Hide()
        End If

    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Hide()
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarLegajo.Click

        Dim REG_PEDIDO As Long = BuscarLegajo(True, False)

        ' A result of 0 is treated as no selection, and the fields are left unchanged.
        If REG_PEDIDO <> 0 Then
            txtLegajo.Text = REG_PEDIDO.ToString
            txtNombre.Text = SELECT_NOMBRE(REG_PEDIDO)
            txtLegajo.Focus()
            ' After focusing txtLegajo, SendTab moves on to the next control.
            Call SendTab()
        End If
    End Sub


    Private Sub txtLegajo_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown

        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If

    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub frmMovimientosDescuentosNuevo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The Using blocks close and dispose the connection and adapter once the combo is bound;
        ' the filled DataTable stays referenced through the BindingSource.
        Using Conx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Conx.Open()
            ' DESCRIPCION combines the code and the text. For example, TIPO 3 with text "X" gives
            ' "3 - X": STR right-pads the number into a fixed width, and LTRIM strips the leading
            ' spaces.
            Using Ds As New SqlDataAdapter("SELECT TIPO, LTRIM(STR(TIPO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_DESCUENTO ORDER BY TIPO", Conx)

                Dim Dt As New DataTable
                Ds.Fill(Dt)

                Dim Bs As New BindingSource
                Bs.DataSource = Dt
                Bs.Sort = "TIPO"

                txtTipo.DataSource = Bs
                txtTipo.DisplayMember = "DESCRIPCION"
                ' The displayed text is the combined label, while SelectedValue yields the numeric
                ' TIPO.
                txtTipo.ValueMember = "TIPO"
            End Using
        End Using

    End Sub

    Private Sub txtTipo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
