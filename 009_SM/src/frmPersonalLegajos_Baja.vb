' Dialog that records the month and reason for one employee's departure. The constructor fills the
' reason list from the database. The caller must set legajo before the user accepts, then read
' cancelado once the form hides. Accepting checks the month, requires a reason, and rejects a
' month earlier than the record's exit date.
Imports System.Data.SqlClient
Imports BrimeLin
Imports Fenix_Mensajes_Pantalla

Public Class frmPersonalLegajos_Baja
    ''' <summary>
    ''' Starts as True, so any way of leaving the form other than a successful accept reports a
    ''' cancel.
    ''' </summary>
    Public cancelado As Boolean = True
    Public legajo As Long
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        'Carga código a la combo de tipos de baja.
        Using da As New SqlDataAdapter("SELECT TIPO, LTRIM(STR(TIPO)) + ' ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_BAJA", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' Each row keeps the numeric TIPO as the value and shows the code joined to the
            ' description, for example "3 Renuncia".
            Dim dt As New DataTable
            Dim bs As New BindingSource

            da.Fill(dt)
            bs.DataSource = dt
            ' Sorting on the numeric TIPO column lists the codes in numeric order rather than by
            ' their text.
            bs.Sort = "TIPO"

            txtTipos_baja.DataSource = bs
            txtTipos_baja.ValueMember = "TIPO"
            txtTipos_baja.DisplayMember = "DESCRIPCION"
        End Using
    End Sub

    Private Sub txtComentarios_baja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios_baja.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtMes_baja_ddjj_GotFocus(sender As Object, e As EventArgs) Handles txtMes_baja_ddjj.GotFocus
        txtMes_baja_ddjj.SelectAll()
    End Sub

    Private Sub txtMes_baja_ddjj_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMes_baja_ddjj.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If PeriodoOk(txtMes_baja_ddjj.Text) = False Then
            MessageBox.Show("Error en el mes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMes_baja_ddjj.Focus()

            Exit Sub
        End If

        ' SelectedValue is Nothing when the list is empty or no item is chosen.
        If txtTipos_baja.SelectedValue Is Nothing Then
            oMessageBox.MostrarError("El codigo de motivo de baja es inválido.", "LEGAJOS > BAJAS", "", Nothing)
            txtTipos_baja.Focus()

            Exit Sub
        End If

        'Valida que la fecha de baja ddjj no sea anterior a la fecha de egreso.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using cm As New SqlCommand("SELECT * FROM LEGAJOS WHERE LEGAJO = @legajo", cn)
                cm.Parameters.AddWithValue("@legajo", legajo)
                Dim dr As SqlDataReader

                dr = cm.ExecuteReader()
                dr.Read()

                ' This is a text comparison against the exit date formatted as yyyy/MM.
                ' Zero-padded months keep it chronological, so "2023/04" sorts before "2023/11".
                If Not IsDBNull(dr("egreso")) AndAlso txtMes_baja_ddjj.Text < Format(dr("egreso"), "yyyy/MM") Then
                    MessageBox.Show("El mes indicado es anterior a la fecha de egreso.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtMes_baja_ddjj.Focus()

                    Exit Sub
                End If
                dr.Close()
            End Using
        End Using

        ' Cleared only after every check has passed.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True

        Me.Hide()
    End Sub
End Class
