' A dialog that takes a legajo number, a quantity and comments for a days-worked record in the
' period held in anio and mes. The public flag cancelado starts True, and only cmdGrabar_Click
' sets it to False. That happens only after the legajo resolves to a name, the quantity is
' numeric, no record exists for that legajo and period (checked only while the legajo box is
' enabled), and the legajo is active. The name lookup runs when the legajo box loses focus, after
' an F3 search, and again before saving. F12 on the form triggers the save.
Option Explicit On
Option Strict On

Imports BrimeLin

Partial Public Class frmMovimientosLegajosDiasTrabajados_agregar_registro

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Only a save that passes every check sets this to False; Cancelar sets it back to True.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' anio and mes must be set before saving, because the duplicate check is scoped to this
    ''' period.
    ''' </summary>
    Public anio As Short
    Public mes As Short

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        Me.txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCantidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.GotFocus
        Me.txtCantidad.SelectAll()
    End Sub

    ''' <summary>
    ''' Despite its name, this handles txtCantidad and passes Dec mode, while the legajo box uses
    ''' Entero.
    ''' </summary>
    Private Sub txtDias_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        ' The name is cleared first, so non-numeric text like "12a" or an unknown number leaves it
        ' empty, which the save treats as not found.
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = (oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text)))
            End If
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        ' An empty name is the only existence test here. The lookup is repeated first, since F12
        ' can arrive before the legajo box loses focus.
        If txtLegajo.Enabled Then txtLegajo_LostFocus(sender, e)
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtCantidad.Text) Then
            MessageBox.Show("No es un valor válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCantidad.Focus()
            Exit Sub
        End If

        ' While the legajo box is disabled, neither the lookup refresh nor this duplicate check
        ' runs.
        If txtLegajo.Enabled Then
            If oLEGAJOS_DIAS_TRABAJADOS.EXISTE(Long.Parse(txtLegajo.Text), anio, mes) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If

        ' The active check runs whether or not the legajo box is enabled.
        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' Hide rather than Close keeps the form and its field values available after it returns.
        cancelado = False : Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True : Me.Hide()
    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click

        ' A result of 0 is treated as no selection and leaves both fields unchanged.
        Dim l As Long = BuscarLegajo(True, False)
        If l <> 0 Then
            txtLegajo.Text = l.ToString
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(l)
            txtLegajo.Focus() : SendTab()
        End If

    End Sub

    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        ' F3 in the legajo box runs the same search as the button.
        If e.KeyCode = Keys.F3 Then cmdBuscarLegajo_Click(sender, e)
    End Sub

    Private Sub frmMovimientosPeriodosLiquidacionLegajosConceptosCantidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F12 runs the full save validation, not a shortcut past it.
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

End Class
