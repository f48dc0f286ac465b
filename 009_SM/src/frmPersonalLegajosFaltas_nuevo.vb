Imports System.Data.SqlClient
Imports BrimeLin

''' <summary>
''' Absences of the legajo from txtDesde to txtHasta (one row per day), with their type,
''' whether they count for attendance pay (presentismo) and the period they are settled in.
''' </summary>
Public Class frmPersonalLegajosFaltas_nuevo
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

    Private Sub frmPersonalLegajosFaltas_nuevo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtLegajo.Text = legajo.ToString & " - " & oLEGAJOS.SELECT_NOMBRE(legajo)
        ' New absences count for the active period unless another one is typed.
        If txtPeriodo.Text.Trim(" "c, "/"c) = "" Then txtPeriodo.Text = PERIODO_ACTIVO()
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim desde, hasta As Date
        If Not txtDesde.MaskCompleted OrElse Not Date.TryParse(txtDesde.Text, desde) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If
        If Not txtHasta.MaskCompleted OrElse Not Date.TryParse(txtHasta.Text, hasta) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If
        If hasta < desde Then
            MessageBox.Show("La fecha hasta es anterior a la fecha desde.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If
        ' One absence per day: a day already recorded for the legajo would be a duplicate.
        For i As Integer = 0 To CInt(DateDiff(DateInterval.Day, desde, hasta))
            Dim fecha As Date = desde.AddDays(i)
            If ExisteFalta(fecha) Then
                MessageBox.Show("Ya existe una falta el " & Format(fecha, "dd/MM/yyyy") & ".", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtDesde.Focus()
                Exit Sub
            End If
        Next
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

    Private Function ExisteFalta(fecha As Date) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_FALTAS WHERE LEGAJO = @LEGAJO AND FECHA = @FECHA", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@FECHA", fecha)
                Return CInt(cm.ExecuteScalar()) > 0
            End Using
        End Using
    End Function
End Class
