' Loads one TABLA_PRESTADORES row into the form's text boxes, or starts blank, then validates the
' input and saves it as an insert or an update. PARAMETRO_REGISTRO should be set before the form
' loads: zero means a new record, and any other value is the REGISTRO key to load. cmdGrabar
' checks the fields in a fixed order and stops at the first failure, showing a message and
' focusing that box. Otherwise it writes through oTABLA_PRESTADORES inside one transaction. The
' form then sets CANCELADO to False and hides instead of closing, so the caller can still read
' CANCELADO and PARAMETRO_REGISTRO.
Imports System.Data.SqlClient
Imports BrimeLin
Imports BrimeLin.Module1
Imports Sylania_Mensajes_Pantalla

Public Class frmTablaPrestadoresGrabar
    ''' <summary>
    ''' Starts True so that closing the form without saving reads as cancelled; only a completed
    ''' save sets it False.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' After a successful insert this holds the key returned by INSERT, so the next save on the
    ''' same instance becomes an update.
    ''' </summary>
    Public PARAMETRO_REGISTRO As Integer = 0
    ''' <summary>
    ''' Holds the CUIT as loaded or last saved, so an edit that keeps its own CUIT is not rejected
    ''' as a duplicate.
    ''' </summary>
    Private vCUIT_ORIGINAL As String = ""

    Private Sub frmMovimientosPrestadoresGrabar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A new record keeps the designer's empty fields.
        If PARAMETRO_REGISTRO = 0 Then Return

        Using oConexion As New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())
            oConexion.Open()
            Using oComando As New SqlCommand("SELECT * FROM TABLA_PRESTADORES WHERE REGISTRO = @REGISTRO", oConexion)
                oComando.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO)
                Dim oReader As SqlDataReader = oComando.ExecuteReader
                oReader.Read()
                txtNombre.Text = oReader("NOMBRE").ToString
                txtCUIT.Text = oReader("CUIT").ToString
                vCUIT_ORIGINAL = txtCUIT.Text
                txtNumero_documento.Text = oReader("NUMERO_DOCUMENTO").ToString
                ' Dates are shown day first, e.g. 5 March 2021 becomes 05/03/2021.
                txtFecha_alta.Text = Format(oReader("FECHA_ALTA"), "dd/MM/yyyy")
                If oReader("FECHA_BAJA") IsNot DBNull.Value Then
                    txtFecha_baja.Text = Format(oReader("FECHA_BAJA"), "dd/MM/yyyy")
                Else
                    ' This exact mask text stands for "no baja date", and cmdGrabar compares
                    ' against it character for character.
                    txtFecha_baja.Text = "  /  /"
                End If
                ' Always two decimal places, e.g. 1500 is shown with two zero decimals.
                txtImporte.Text = Format(oReader("IMPORTE"), "0.00")
                txtCuenta.Text = oReader("CUENTA").ToString
                oReader.Close()
            End Using
        End Using
    End Sub
    Private Sub txtCUIT_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCUIT.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtImporte_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' Validation runs in order: nombre, CUIT length, documento, alta, baja, importe, duplicate
    ''' CUIT, then the CUIL check digit.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        If txtNombre.Text.Length = 0 Then
            oMessageBox.MostrarError("Nombre Inválido.", "MOVIMIENTOS > PRESTADORES DE SERVICIO > Grabar")
            txtNombre.Focus()
            Return
        End If
        ' CUIT must be exactly 11 characters. The ValidaCUIL check runs later, after the duplicate
        ' check.
        If txtCUIT.Text.Length <> 11 Then
            oMessageBox.MostrarError("CUIT Inválido.", "MOVIMIENTOS > PRESTADORES DE SERVICIO > Grabar")
            txtCUIT.Focus()
            Return
        End If
        If txtNumero_documento.Text.Length = 0 Then
            oMessageBox.MostrarError("Número de documento inválido.", "MOVIMIENTOS > PRESTADORES DE SERVICIO > Grabar")
            txtNumero_documento.Focus()
            Return
        End If
        Dim vFECHA_ALTA As Date
        ' Date.TryParse follows the current culture, so dd/MM/yyyy text parses as day first only
        ' under a day-first culture.
        If Not Date.TryParse(txtFecha_alta.Text, vFECHA_ALTA) Then
            oMessageBox.MostrarError("Fecha de alta inválida.", "ARCHIVOS > PRESTADORES DE SERVICIO DE SERVICIO > Grabar")
            txtFecha_alta.Focus()
            Return
        End If
        Dim vFECHA_BAJA As Date
        ' When baja still holds the mask, TryParse is skipped and vFECHA_BAJA keeps Date's default
        ' value, which is what INSERT or UPDATE then receives.
        If txtFecha_baja.Text <> "  /  /" AndAlso Not Date.TryParse(txtFecha_baja.Text, vFECHA_BAJA) Then
            oMessageBox.MostrarError("Fecha de baja inválida.", "ARCHIVOS > PRESTADORES DE SERVICIO DE SERVICIO > Grabar")
            txtFecha_baja.Focus()
            Return
        End If
        Dim vIMPORTE As Decimal
        If Not Decimal.TryParse(txtImporte.Text, vIMPORTE) Then
            oMessageBox.MostrarError("Importe inválido.", "MOVIMIENTOS > PRESTADORES DE SERVICIO > Grabar")
            txtImporte.Focus()
            Return
        End If


        ' The duplicate check is skipped only when an edit keeps its own CUIT.
        If (PARAMETRO_REGISTRO = 0 OrElse txtCUIT.Text <> vCUIT_ORIGINAL) AndAlso oTABLA_PRESTADORES.EXISTE(txtCUIT.Text) Then
            oMessageBox.MostrarError("CUIT existente.", "MOVIMIENTOS > NOMINA DE PRESTADORES DE SERVICIO 931")
            txtCUIT.Focus()
            Return
        End If
        If Not ValidaCUIL(txtCUIT.Text) Then
            oMessageBox.MostrarError("CUIL inválido.", "MOVIMIENTOS > NOMINA DE PRESTADORES DE SERVICIO 931")
            txtCUIT.Focus()
            Return
        End If

        Using oConexion As New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())
            oConexion.Open()
            ' The write and the commit share this transaction.
            Dim oTR As SqlTransaction = oConexion.BeginTransaction
            If PARAMETRO_REGISTRO = 0 Then
                ' Date.Parse and Decimal.Parse reread text that already passed TryParse above.
                PARAMETRO_REGISTRO = oTABLA_PRESTADORES.INSERT(oTR, txtNombre.Text, txtCUIT.Text, txtNumero_documento.Text, Date.Parse(txtFecha_alta.Text), vFECHA_BAJA, txtCuenta.Text, Decimal.Parse(txtImporte.Text))
            Else
                oTABLA_PRESTADORES.UPDATE(oTR, PARAMETRO_REGISTRO, txtNombre.Text, txtCUIT.Text, txtNumero_documento.Text, Date.Parse(txtFecha_alta.Text), vFECHA_BAJA, txtCuenta.Text, Decimal.Parse(txtImporte.Text))
            End If
            oTR.Commit()
            ' Keeps a later save from the same form instance from flagging its own CUIT as a
            ' duplicate.
            vCUIT_ORIGINAL = txtCUIT.Text
        End Using
        CANCELADO = False
        ' Hide keeps the instance alive, so its public fields stay readable.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Selecting all on focus lets typing replace the whole date, mask included.
    ''' </summary>
    Private Sub txtFecha_alta_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_alta.GotFocus
        txtFecha_alta.SelectAll()
    End Sub
    Private Sub txtFecha_baja_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_baja.GotFocus
        txtFecha_baja.SelectAll()
    End Sub

    ''' <summary>
    ''' The date boxes use the same Entero filter as CUIT.
    ''' </summary>
    Private Sub txtFecha_baja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_baja.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_alta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_alta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNumero_documento_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_documento.GotFocus
        txtNumero_documento.SelectAll()
    End Sub

    Private Sub txtNumero_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        ' The documento field uses the Mayusculas mode, not Entero.
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' Like the other boxes, the cuenta text is selected on entry so typing overwrites it.
    ''' </summary>
    Private Sub txtCuenta_GotFocus(sender As Object, e As EventArgs) Handles txtCuenta.GotFocus
        txtCuenta.SelectAll()
    End Sub

    Private Sub txtCuenta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCuenta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
End Class
