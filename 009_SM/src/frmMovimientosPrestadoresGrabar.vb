' A dialog that adds or edits one PRESTADORES_931 row (CUIT, name, amount) for the active year and
' month. The caller sets PARAMETRO_CUIT before showing the form to enter edit mode, where Load
' fills the fields and locks the CUIT; an empty value means a new row. In add mode, leaving the
' CUIT field prefills name and amount from the previous month's row for that CUIT. Saving
' validates the fields, inserts or updates inside a transaction, then clears CANCELADO and hides
' the form so the caller can read the outcome.
Imports BrimeLin
Imports Sylania_Mensajes_Pantalla

Public Class frmMovimientosPrestadoresGrabar
    ''' <summary>
    ''' Stays True unless a save completes, so closing the form any other way reports cancellation.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public PARAMETRO_CUIT As String = ""

    Private Sub frmMovimientosPrestadoresGrabar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '-----------------
        If PARAMETRO_CUIT <> "" Then
            'EDICION
            Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
                oConn.Open()
                Using oCmd As New SqlClient.SqlCommand("SELECT * FROM PRESTADORES_931 WHERE ANIO = @ANIO AND MES = @MES AND CUIT = @CUIT", oConn)
                    oCmd.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                    oCmd.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                    oCmd.Parameters.AddWithValue("@CUIT", PARAMETRO_CUIT)
                    Dim rdr As SqlClient.SqlDataReader = oCmd.ExecuteReader()
                    rdr.Read()
                    txtCUIT.Text = rdr.Item("CUIT").ToString
                    txtNombre.Text = rdr.Item("NOMBRE").ToString
                    ' Shows two decimals, so 1234.5 displays as 1234.50, with the separator taken
                    ' from the current culture.
                    txtImporte.Text = Format(rdr.Item("IMPORTE"), "0.00")
                    rdr.Close()
                    ' The CUIT identifies the row being edited, so it cannot be changed in edit
                    ' mode.
                    txtCUIT.Enabled = False
                End Using
            End Using
        End If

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

    Private Sub txtCUIT_LostFocus(sender As Object, e As EventArgs) Handles txtCUIT.LostFocus
        If PARAMETRO_CUIT = "" Then
            'ALTA
            Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
                oConn.Open()
                Using oCmd As New SqlClient.SqlCommand("SELECT * FROM PRESTADORES_931 WHERE ANIO = @ANIO AND MES = @MES AND CUIT = @CUIT", oConn)
                    ' Day 0 rolls back to the last day of the previous month, so month 1 of year Y
                    ' looks up month 12 of year Y-1.
                    oCmd.Parameters.AddWithValue("@ANIO", DateSerial(ANIO_ACTIVADO, MES_ACTIVADO, 0).Year)
                    oCmd.Parameters.AddWithValue("@MES", DateSerial(ANIO_ACTIVADO, MES_ACTIVADO, 0).Month)
                    oCmd.Parameters.AddWithValue("@CUIT", txtCUIT.Text)
                    Dim rdr As SqlClient.SqlDataReader = oCmd.ExecuteReader()
                    ' When there is no match, the name and amount keep whatever was typed.
                    If rdr.Read Then
                        txtNombre.Text = rdr.Item("NOMBRE").ToString
                        txtImporte.Text = Format(rdr.Item("IMPORTE"), "0.00")
                    End If
                    rdr.Close()
                End Using
            End Using
        End If
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim DECIMAL_AUX As Decimal = 0
        ' A CUIT must be exactly 11 characters long.
        If txtCUIT.Text.Length <> 11 Then
            oMessageBox.MostrarError("CUIT Inválido.", "MOVIMIENTOS > PRESTADORES > Grabar")
            txtCUIT.Focus()
            Exit Sub
        End If
        If txtNombre.Text.Length = 0 Then
            oMessageBox.MostrarError("Nombre Inválido.", "MOVIMIENTOS > PRESTADORES > Grabar")
            txtNombre.Focus()
            Exit Sub
        End If
        ' The same culture-aware parse runs again at save time, so that later Decimal.Parse cannot
        ' fail.
        If Decimal.TryParse(txtImporte.Text, DECIMAL_AUX) = False Then
            oMessageBox.MostrarError("Fecha inválida.", "MOVIMIENTOS > PRESTADORES > Grabar")
            txtImporte.Focus()
            Exit Sub
        End If
        '------------------------
        If PARAMETRO_CUIT = "" AndAlso oPRESTADORES_931.EXISTE(ANIO_ACTIVADO, MES_ACTIVADO, txtCUIT.Text) Then
            oMessageBox.MostrarError("Registro existente.", "MOVIMIENTOS > NOMINA DE PRESTADORES 931")
            txtCUIT.Focus()
            Exit Sub
        End If

        'GRABAR
        Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
            oConn.Open()
            ' If INSERT or UPDATE throws, Commit is skipped and disposing the connection ends the
            ' transaction uncommitted.
            Dim oTrans As SqlClient.SqlTransaction = oConn.BeginTransaction()
            '-----
            If PARAMETRO_CUIT = "" Then
                'INSERT
                oPRESTADORES_931.INSERT(oTrans, ANIO_ACTIVADO, MES_ACTIVADO, txtCUIT.Text, txtNombre.Text, Decimal.Parse(txtImporte.Text))
            Else
                'UPDATE

                oPRESTADORES_931.UPDATE(oTrans, ANIO_ACTIVADO, MES_ACTIVADO, txtCUIT.Text, txtNombre.Text, Decimal.Parse(txtImporte.Text))
            End If
            oTrans.Commit()
        End Using

        'RETORNO CORRECTO
        CANCELADO = False
        ' Hide rather than Close keeps the instance alive so the caller can read CANCELADO.
        Me.Hide()
    End Sub


End Class
