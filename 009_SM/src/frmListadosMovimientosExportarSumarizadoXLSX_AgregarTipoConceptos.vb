' Lets the user pick one concept type loaded from TIPOS_CONCEPTO and reports acceptance through
' cancelado. Both buttons only hide the form, so the form and its selection outlive the dialog.
Imports BrimeLin

Public Class frmListadosMovimientosExportarSumarizadoXLSX_AgregarTipoConceptos
    Public cancelado As Boolean = True

    Private Sub frmListadosMovimientosExportarXLSX_AgregarConjunto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using oCon As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oCon.Open()
            ' STR pads TIPO to ten characters and LTRIM strips that padding, so type 3 displays as
            ' "3 - description".
            Using da As New SqlClient.SqlDataAdapter("SELECT TIPO, LTRIM(STR(TIPO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_CONCEPTO ORDER BY TIPO", oCon)
                Dim dt As New DataTable
                da.Fill(dt)
                txtTipo.DataSource = dt
                txtTipo.DisplayMember = "DESCRIPCION"
                txtTipo.ValueMember = "TIPO"
            End Using
        End Using
        ' Preselects the lowest TIPO. This needs at least one row.
        txtTipo.SelectedIndex = 0
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        cancelado = False
        Me.Hide()
    End Sub
End Class
