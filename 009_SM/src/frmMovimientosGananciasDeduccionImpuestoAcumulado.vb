Imports System.Data.SqlClient
Imports BrimeLin

''' <summary>
''' Income tax already accumulated that is deducted for the legajo in the exercise
''' (LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO, one row per legajo and exercise).
''' </summary>
Public Class frmMovimientosGananciasDeduccionImpuestoAcumulado
    ''' <summary>
    ''' The caller must set EJERCICIO and LEGAJO before the form loads, because Load reads the row
    ''' for this pair and Grabar writes it under the same pair.
    ''' </summary>
    Public EJERCICIO As String
    Public LEGAJO As Long

    Private Sub frmMovimientosGananciasDeduccionImpuestoAcumulado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtLegajo.Text = LEGAJO.ToString & " - " & oLEGAJOS.SELECT_NOMBRE(LEGAJO) & "   Ejercicio " & EJERCICIO
        ' When no row exists for the pair, the form starts at 0.00 with empty comments, and saving
        ' inserts a new row instead of updating one.
        If oLEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO.EXISTE(LEGAJO, EJERCICIO) Then
            ' The "0.00" pattern has no thousands separator, so 1234.5 shows as "1234.50", which
            ' Decimal.TryParse in Grabar reads back under the same culture.
            txtImporte.Text = Format(oLEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO.IMPORTE(LEGAJO, EJERCICIO), "0.00")
            txtComentarios.Text = oLEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO.COMENTARIOS(LEGAJO, EJERCICIO)
        Else
            txtImporte.Text = Format(0, "0.00")
            txtComentarios.Text = ""
        End If
    End Sub

    Private Sub txtImporte_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtImporte_GotFocus(sender As Object, e As EventArgs) Handles txtImporte.GotFocus
        ' Selecting the whole text on focus means typing replaces the amount instead of being
        ' appended to it.
        txtImporte.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' When the permission check returns False, the click ends here and nothing is saved.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") Then Exit Sub
        Dim importe As Decimal
        ' Empty or non-numeric text fails TryParse, so nothing is written and focus goes back to
        ' the amount.
        If Not Decimal.TryParse(txtImporte.Text, importe) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte.Focus()
            Exit Sub
        End If
        Try
            ' Existence is read before the connection opens, outside the transaction, and it alone
            ' picks UPDATE or INSERT.
            Dim existe As Boolean = oLEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO.EXISTE(LEGAJO, EJERCICIO)
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()
                ' If UPDATE or INSERT throws, Commit is never reached, and disposing the
                ' connection ends the transaction uncommitted, so nothing is saved and the error
                ' shows below.
                Dim trs As SqlTransaction = cn.BeginTransaction
                If existe Then
                    oLEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO.UPDATE(trs, LEGAJO, EJERCICIO, importe, txtComentarios.Text)
                Else
                    oLEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO.INSERT(trs, LEGAJO, EJERCICIO, importe, txtComentarios.Text)
                End If
                trs.Commit()
            End Using
            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Hide keeps the instance alive instead of closing it.
            Me.Hide()
        Catch ex As Exception
            ' On error the form stays visible with its values, so the user can correct them and
            ' save again.
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Cancel hides the form the same way as a save, but writes nothing.
        Me.Hide()
    End Sub
End Class
