' Dialog that collects one over-the-counter payment: list number, detail, payment date, form of
' payment and payment type. The constructor fills the payment-type combo from the
' TIPOS_PAGO_VENTANILLA table and the form-of-payment combo from fixed text, and leaves both
' without a real choice. cmdAcetar_Click checks the fields in a fixed order and stops at the first
' failure, focusing that control. Only when every check passes does it set CANCELADO to False;
' both buttons hide the form rather than close it, so its values stay readable afterwards.
Imports BrimeLin
Imports System.Data.SqlClient

Public Class frmMovimientos_pagos_ventanilla_grabar

    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        ' TIPOS DE PAGO
        Using oAdapter As New SqlDataAdapter("SELECT TIPO, LTRIM(STR(TIPO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_PAGO_VENTANILLA",
                                             CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Dim oTable As New DataTable()
            oAdapter.Fill(oTable)
            Dim oBindingSource As New BindingSource
            oBindingSource.DataSource = oTable
            ' Sorting the binding source by TIPO orders the combo by numeric code, whatever order
            ' the query returns.
            oBindingSource.Sort = "TIPO"
            txtTipo_pago.DisplayMember = "DESCRIPCION"
            txtTipo_pago.ValueMember = "TIPO"
            txtTipo_pago.DataSource = oBindingSource
            ' Setting -1 after binding clears the automatic first-row selection, so the user must
            ' pick a type; this also fires SelectedIndexChanged, which empties the observations
            ' box.
            txtTipo_pago.SelectedIndex = -1

        End Using

        ' FORMAS DE PAGO
        txtForma_pago.Items.Add("")
        txtForma_pago.Items.Add("1 - Efectivo")
        txtForma_pago.Items.Add("2 - Cheque")
        txtForma_pago.Items.Add("3 - Acreditación en cuenta")
        ' Index 0 is the blank placeholder added first and is rejected on accept, so indexes 1 to
        ' 3 line up with the code prefix in each text, e.g. index 2 is "2 - Cheque".
        txtForma_pago.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Starts True, so the form counts as cancelled unless cmdAcetar_Click finishes all of its
    ''' checks.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public PARAMETRO_NUMERO As Short

    Private Sub txtDetalle_GotFocus(sender As Object, e As EventArgs) Handles txtDetalle.GotFocus
        Me.txtDetalle.SelectAll()
    End Sub

    Private Sub txtDetalle_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDetalle.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        ' Hide keeps the instance and its control values alive.
        Me.Hide()
    End Sub

    Private Sub cmdAcetar_Click(sender As Object, e As EventArgs) Handles cmdAcetar.Click

        If Me.txtNumero.Enabled Then
            ' Checks the number typed in txtNumero against the active year, month and
            ' payroll. The check only runs while txtNumero is enabled.
            Dim numeroIngresado As Short
            ' The parse result is ignored: empty or non-numeric text, or a value outside the Short
            ' range, leaves numeroIngresado at 0, and 0 is what gets checked against the period.
            Short.TryParse(Me.txtNumero.Text, numeroIngresado)
            If oLIQUIDACIONES_PAGOS1.EXISTE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, numeroIngresado) Then
                MessageBox.Show("Numero de lista repetido en el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtNumero.Focus()
                Exit Sub
            End If
        End If

        If Me.txtDetalle.Text = "" Then
            MessageBox.Show("Debe ingresar un detalle que describa el pago.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtDetalle.Focus()
            Exit Sub
        End If

        ' VALIDACION DE FECHA
        Dim fecha As Date
        ' Date.TryParse follows the current culture's date format.
        If Not Date.TryParse(txtFecha_pago.Text, fecha) Then
            Sylania_Mensajes_Pantalla.oMessageBox.MostrarError("Fecha inválida.", "MOVIMIENTOS > PAGOS POR VENTANILLA > Grabar", "", Nothing)
            Me.txtFecha_pago.Focus()
            Exit Sub
        End If

        ' VALIDACION DE FORMA DE PAGO
        If Me.txtForma_pago.SelectedIndex = 0 Then
            Sylania_Mensajes_Pantalla.oMessageBox.MostrarError("Forma de pago inválida.", "MOVIMIENTOS > PAGOS POR VENTANILLA > Grabar", "", Nothing)
            Me.txtForma_pago.Focus()
            Exit Sub
        End If

        ' VALIDACION DE TIPO DE PAGO
        If Me.txtTipo_pago.SelectedIndex = -1 Then
            Sylania_Mensajes_Pantalla.oMessageBox.MostrarError("Tipo de pago inválido.", "MOVIMIENTOS > PAGOS POR VENTANILLA > Grabar", "", Nothing)
            Me.txtTipo_pago.Focus()
            Exit Sub
        End If

        ' Reached only when every check above passed; any failed check exits earlier and leaves
        ' CANCELADO as it was.
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub txtNumero_GotFocus(sender As Object, e As EventArgs) Handles txtNumero.GotFocus
        Me.txtNumero.SelectAll()
    End Sub

    Private Sub txtNumero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero.KeyPress
        ' Entero filtering restricts what can be typed into the number box.
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_pago_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_pago.GotFocus
        Me.txtFecha_pago.SelectAll()
    End Sub

    Private Sub txtFecha_pago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_pago.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtTipo_pago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTipo_pago.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTipo_pago_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtTipo_pago.SelectedIndexChanged
        If Me.txtTipo_pago.SelectedIndex = -1 Then
            Me.txtObservaciones_tipo_pago.Text = ""
        Else
            ' SelectedValue is the TIPO column; CByte raises an OverflowException for a TIPO
            ' outside 0 to 255, before the cast to TiposPagoSueldoENUM.
            Me.txtObservaciones_tipo_pago.Text = oTIPOS_PAGO_VENTANILLA.SELECT_OBSERVACIONES(CType(CByte(Me.txtTipo_pago.SelectedValue), Melrilia_Tipos_SM.mTipos.TiposPagoSueldoENUM))
        End If
    End Sub

    Private Sub txtForma_pago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtForma_pago.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

End Class
