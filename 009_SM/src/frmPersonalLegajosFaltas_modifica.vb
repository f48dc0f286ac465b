Imports System.Data.SqlClient
Imports BrimeLin

''' <summary>
''' One recorded absence of the legajo: the date (fixed by the caller) stays, type, presentismo,
''' period and comments may change.
''' </summary>
Public Class frmPersonalLegajosFaltas_modifica
    Public legajo As Long
    Public cancelado As Boolean = True

    Public Sub New()
        InitializeComponent()
        ' Bound here, not on Load, because the caller may set txtTipo.SelectedValue (a Short)
        ' before ShowDialog; the TIPO column is Short so that value finds its row.
        Dim tipos As New DataTable
        tipos.Columns.Add("TIPO", GetType(Short))
        tipos.Columns.Add("DESCRIPCION", GetType(String))
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlCommand("SELECT TIPO, DESCRIPCION FROM TIPOS_FALTA ORDER BY TIPO", cn)
                Using rd As SqlDataReader = cm.ExecuteReader()
                    While rd.Read()
                        tipos.Rows.Add(CShort(rd("TIPO")), rd("TIPO").ToString & " - " & rd("DESCRIPCION").ToString)
                    End While
                End Using
            End Using
        End Using
        txtTipo.DisplayMember = "DESCRIPCION"
        txtTipo.ValueMember = "TIPO"
        txtTipo.DataSource = tipos
        txtTipo.SelectedIndex = -1
    End Sub

    Private Sub frmPersonalLegajosFaltas_modifica_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtLegajo.Text = legajo.ToString & " - " & oLEGAJOS.SELECT_NOMBRE(legajo)
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If txtTipo.SelectedValue Is Nothing OrElse txtTipo.SelectedIndex < 0 Then
            MessageBox.Show("Seleccione el tipo de falta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo.Focus()
            Exit Sub
        End If
        If Not txtPeriodo.MaskCompleted OrElse Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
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
