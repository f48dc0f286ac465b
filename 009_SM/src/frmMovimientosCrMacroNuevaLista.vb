' Modal dialog that collects a convenio number, list number, detail, payment date and payment type
' for a new list, and reports through cancelado whether the user confirmed. The constructor binds
' the payment types and the Load handler fills the convenio list, so both lists are ready before
' any input. The public anio, mes and liquidacion fields are not assigned here, yet the accept
' handler passes them to the duplicate-number check. Accept runs its checks in order and hides the
' form only when all pass.
Imports BrimeLin
Imports Fenix_Mensajes_Pantalla

Public Class frmMovimientosCrMacroNuevaLista
    ''' <summary>
    ''' Starts True and only a fully validated accept sets it False, so any other way out reads as
    ''' cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    Public anio As Int16
    Public mes As Int16
    Public liquidacion As Int16
    Public numero As Int16

    Public Sub New()

        InitializeComponent()

        ' STR pads the number to ten characters and LTRIM strips the padding, so TIPO 3 with
        ' description X shows as "3 - X".
        Using oDA As New SqlClient.SqlDataAdapter("SELECT TIPO, LTRIM(STR(TIPO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_PAGO_VENTANILLA", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Dim dt As New DataTable
            oDA.Fill(dt)
            Dim bs As New BindingSource

            bs.DataSource = dt
            ' Sorting on the numeric TIPO column orders 2 before 10, which sorting the built text
            ' would not.
            bs.Sort = "TIPO"

            txtTipo_pago.DisplayMember = "DESCRIPCION"
            txtTipo_pago.ValueMember = "TIPO"
            txtTipo_pago.DataSource = bs

            ' Starting with no selection makes the user pick a type, because accept rejects
            ' SelectedIndex -1.
            txtTipo_pago.SelectedIndex = -1

        End Using

    End Sub


    Private Sub txtDetalle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetalle.GotFocus
        txtDetalle.SelectAll()
    End Sub

    Private Sub txtDetalle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDetalle.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Each failed check focuses its field and exits, leaving the dialog open and cancelado
    ''' unchanged.
    ''' </summary>
    Private Sub cmdAcetar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAcetar.Click

        If Not IsNumeric(txtNumero_convenio.Text) Then
            MessageBox.Show("Debe ingresar un convenio.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_convenio.Focus()
            Exit Sub
        End If

        ' The list number is checked against existing lists for anio, mes and liquidacion only
        ' while txtNumero is enabled.
        If txtNumero.Enabled Then
            Dim numeroIngresado As Int16 = numero
            Int16.TryParse(txtNumero.Text, numeroIngresado)
            If oLIQUIDACIONES_CR_MACRO1.EXISTE(anio, mes, liquidacion, numeroIngresado) Then
                MessageBox.Show("Numero de lista repetido en el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNumero.Focus()
                Exit Sub
            End If
        End If

        If txtDetalle.Text = "" Then
            MessageBox.Show("Debe ingresar un detalle que describa el pago.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDetalle.Focus()
            Exit Sub
        End If

        ' Parses the text with the current culture; the parsed date is discarded, only the success
        ' flag is used.
        If Not Date.TryParse(txtFecha_pago.Text, Nothing) Then
            oMessageBox.MostrarError("La fecha de pago es inválida.", "MOVIMIENTOS > LISTAS DE ACREDITACION", "", Nothing)
            txtFecha_pago.Focus()
            Exit Sub
        End If

        If txtTipo_pago.SelectedIndex = -1 Then
            oMessageBox.MostrarError("Tipo de pago inválido.", "MOVIMIENTOS > PAGOS POR VENTANILLA > Grabar", "", Nothing)
            txtTipo_pago.Focus()
            Exit Sub
        End If

        ' Hide keeps the instance and its control values available after the dialog returns.
        cancelado = False
        Me.Hide()

    End Sub

    Private Sub frmMovimientosCrMacroNuevaLista_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Adds each NUMERO from CONVENIOS_CR_MACRO in ascending order; the reader and connection
        ' close when the Using blocks end.
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT * FROM CONVENIOS_CR_MACRO ORDER BY NUMERO", cnn)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                Do While dr.Read
                    txtNumero_convenio.Items.Add(dr("numero").ToString)
                Loop
            End Using
        End Using

        ' With at least one convenio the first is preselected; with none the box stays empty and
        ' accept fails the IsNumeric check.
        If txtNumero_convenio.Items.Count > 0 Then
            txtNumero_convenio.SelectedIndex = 0
        End If

    End Sub

    Private Sub txtNumero_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero.GotFocus
        txtNumero.SelectAll()
    End Sub

    Private Sub txtNumero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLiquidacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtNumero_convenio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero_convenio.GotFocus
        txtNumero_convenio.SelectAll()
    End Sub

    Private Sub txtNumero_convenio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_convenio.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_pago_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha_pago.GotFocus
        txtFecha_pago.SelectAll()
    End Sub

    Private Sub txtFecha_pago_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_pago.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtTipo_pago_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_pago.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

End Class
