' Asks for a range of periods, starting both ends at the active period when a year is active.
' Aceptar checks each end with PeriodoOk and then their order before setting cancelado to False.
' Both buttons hide the form rather than close it, so the caller can read the two fields and the
' flag afterwards.
Imports BrimeLin
Imports QuaneVan

Public Class frmListadosMovimientosExportarSumarizadoXLSX_AgregarCampos_periodos

    ''' <summary>
    ''' Stays True unless Aceptar passes every check.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmListadosMovimientosExportarSumarizadoXLSX_AgregarCampos_periodos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both ends start at the active period, as in the listings by range of periods.
        If ANIO_ACTIVADO <> 0 Then
            txtDesde.Text = PERIODO_ACTIVO()
            txtHasta.Text = PERIODO_ACTIVO()
        End If
    End Sub

    Private Sub txtDesde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDesde.KeyPress, txtHasta.KeyPress
        ' Shared by both period boxes.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The caller compares the periods as text, so both must be valid and in order.
    ''' </summary>
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If Not PeriodoOk(txtDesde.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If
        If Not PeriodoOk(txtHasta.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If
        ' Equal ends give 0 and are accepted; only a desde that orders after hasta as text is
        ' refused.
        If String.CompareOrdinal(txtDesde.Text, txtHasta.Text) > 0 Then
            MessageBox.Show("El período desde es posterior al período hasta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
