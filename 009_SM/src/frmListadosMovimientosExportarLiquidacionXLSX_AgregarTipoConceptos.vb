' Dialog for picking one concept type from TIPOS_CONCEPTO. Both buttons hide the form instead of
' closing it, so the selection and the cancelado flag remain readable afterwards.
Imports BrimeLin.Module1
Imports BrareTor
Imports GarvoTia
Imports System.Data.SqlClient
Public Class frmListadosMovimientosExportarLiquidacionXLSX_AgregarTipoConceptos

    ''' <summary>
    ''' Starts True, so leaving the form any way other than Aceptar counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmListadosMovimientosExportarXLSX_AgregarConjunto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            conn.Open()
            ' LTRIM strips the padding STR adds, so type 3 displays as "3 - " plus its
            ' description.
            Using daAux As New SqlDataAdapter("SELECT TIPO, LTRIM(STR(TIPO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_CONCEPTO ORDER BY TIPO", conn)
                Dim dtAux As New DataTable
                daAux.Fill(dtAux)
                txtTipo.DataSource = dtAux
                txtTipo.DisplayMember = "DESCRIPCION"
                txtTipo.ValueMember = "TIPO"
            End Using
        End Using
        ' Preselects the first type; with an empty table this assignment throws.
        txtTipo.SelectedIndex = 0

    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click

        cancelado = True
        Me.Hide()

    End Sub

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click

        cancelado = False
        Me.Hide()

    End Sub

End Class
