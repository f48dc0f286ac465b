''' <summary>
''' Lets the user pick a grid row and returns its dgcLegajo value through public fields. Both
''' buttons hide rather than close the form, so the caller can still read Cancelado and Legajo
''' afterwards.
''' </summary>
Public Class frmBuscarLegajos2
    ''' <summary>
    ''' Starts True, so closing the form any other way counts as a cancel.
    ''' </summary>
    Public Cancelado As Boolean = True
    Public Legajo As Int32
    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click
        If Not IsNothing(Me.dg.CurrentRow) Then
            Me.Legajo = Int32.Parse(Me.dg.CurrentRow.Cells("dgcLegajo").Value.ToString)
            Me.Cancelado = False
            Me.Hide()
        End If
    End Sub
    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        Me.Cancelado = True
        Me.Hide()
    End Sub
    Private Sub dg_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        ' SuppressKeyPress stops the grid from also moving to the next row on Enter.
        If e.KeyCode = Keys.Enter Then : e.SuppressKeyPress = True : cmdAceptar_Click(sender, e) : End If
    End Sub
    Private Sub frmBuscarLegajos2_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.RegistrosToolStripStatusLabel.Text = "Registros: " & Me.dg.Rows.Count.ToString
    End Sub
End Class
