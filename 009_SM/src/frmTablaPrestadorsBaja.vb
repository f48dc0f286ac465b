' Collects a deregistration month for one TABLA_PRESTADORES row and checks it before closing. The
' caller sets PARAMETRO_REGISTRO, shows the form, and reads CANCELADO after it hides. The Aceptar
' button validates the month format first. It then compares the month with the row's FECHA_BAJA.
' Only a month that passes both checks clears CANCELADO.
Imports System.Data.SqlClient
Imports BrimeLin

Public Class frmTablaPrestadorsBaja
    ''' <summary>
    ''' Starts as True, so any exit other than a successful Aceptar reports a cancellation to the
    ''' caller.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public PARAMETRO_REGISTRO As Long
    Private Sub txtComentarios_baja_KeyPress(sender As Object, e As KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
#Region "Mes baja ddjj"
    Private Sub txtMes_baja_ddjj_GotFocus(sender As Object, e As EventArgs) Handles txtMes_baja_ddjj.GotFocus
        txtMes_baja_ddjj.SelectAll()
    End Sub
    Private Sub txtMes_baja_ddjj_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMes_baja_ddjj.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
#End Region
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If Not PeriodoOk(txtMes_baja_ddjj.Text) Then
            MessageBox.Show("Error en el mes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMes_baja_ddjj.Focus()
            Exit Sub
        End If

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using cm As New SqlCommand("SELECT * FROM TABLA_PRESTADORES WHERE REGISTRO = @REGISTRO", cn)
                cm.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO)
                Dim dr As SqlDataReader = cm.ExecuteReader
                dr.Read()
                ' This is a string comparison, so it orders months correctly only when the text
                ' has the same yyyy/MM shape. For example, "2023/04" against a FECHA_BAJA in May
                ' 2023 ("2023/05") is rejected.
                If txtMes_baja_ddjj.Text < Format(dr("FECHA_BAJA"), "yyyy/MM") Then
                    MessageBox.Show("El mes indicado es anterior a la fecha de egreso.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtMes_baja_ddjj.Focus()
                    Exit Sub
                End If
                dr.Close()
            End Using
        End Using

        CANCELADO = False
        ' Hide keeps the instance alive so the caller can still read CANCELADO and the text box
        ' afterwards.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
