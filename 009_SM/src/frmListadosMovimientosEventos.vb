Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

''' <summary>
''' Lists the other events recorded for the employees (LEGAJOS_EVENTOS) between two dates, and
''' exports the list to Excel. Uses the print permission of the event listings.
''' </summary>
Public Class frmListadosMovimientosEventos

    ''' <summary>
    ''' The dates start at the first and last event on record, so the first list covers them all.
    ''' </summary>
    Private Sub frmListadosMovimientosEventos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The list opens at the top left corner of the parent area.
        Me.Top = 0
        Me.Left = 0
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlCommand("SELECT MIN(FECHA), MAX(FECHA) FROM LEGAJOS_EVENTOS", cn)
                Using dr As SqlDataReader = cm.ExecuteReader
                    ' MIN and MAX over an empty table still return one row, holding two NULLs, so
                    ' the DBNull checks keep the boxes' initial text when no events exist.
                    If dr.Read Then
                        If dr(0) IsNot DBNull.Value Then txtDesde.Text = Format(dr(0), "dd/MM/yyyy")
                        If dr(1) IsNot DBNull.Value Then txtHasta.Text = Format(dr(1), "dd/MM/yyyy")
                    End If
                End Using
            End Using
        End Using
    End Sub

    Private Sub txtFechas_GotFocus(sender As Object, e As EventArgs) Handles txtDesde.GotFocus, txtHasta.GotFocus
        ' Selecting the whole text on focus lets a typed date replace the old one instead of being
        ' inserted into it.
        CType(sender, MaskedTextBox).SelectAll()
    End Sub

    Private Sub txtFechas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDesde.KeyPress, txtHasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Each box is checked in turn, and focus goes to the first one that is not a date; a Desde
    ''' later than Hasta is accepted and simply yields no rows.
    ''' </summary>
    Private Function FechasOk() As Boolean
        If Not IsDate(txtDesde.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Return False
        End If
        If Not IsDate(txtHasta.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The events of both dates are included; they are ordered by employee name and date.
    ''' </summary>
    Private Sub MostrarToolStripButton_Click(sender As Object, e As EventArgs) Handles MostrarToolStripButton.Click
        ' The permission is checked before the dates, so a user without print rights gets no date
        ' message.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - EVENTOS") Then Exit Sub
        If Not FechasOk() Then Exit Sub

        Dim dt As New DataTable
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using da As New SqlDataAdapter("SELECT LEGAJOS_EVENTOS.LEGAJO, LEGAJOS.NOMBRE, LEGAJOS_EVENTOS.FECHA, LEGAJOS_EVENTOS.DETALLE FROM LEGAJOS_EVENTOS INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LEGAJOS_EVENTOS.LEGAJO WHERE LEGAJOS_EVENTOS.FECHA >= @DESDE AND LEGAJOS_EVENTOS.FECHA <= @HASTA ORDER BY LEGAJOS.NOMBRE, LEGAJOS_EVENTOS.FECHA", cn)
                ' @DESDE is midnight of the first day; for a Hasta day D the upper bound becomes D
                ' at 23:59:59.
                da.SelectCommand.Parameters.AddWithValue("@DESDE", CDate(txtDesde.Text).Date)
                ' The whole last day counts, whatever time the event was stored with.
                da.SelectCommand.Parameters.AddWithValue("@HASTA", CDate(txtHasta.Text).Date.AddDays(1).AddSeconds(-1))
                da.Fill(dt)
            End Using
        End Using

        ' With auto-generation off, the grid keeps its designer columns and adds none for the
        ' query fields.
        dg.AutoGenerateColumns = False
        dg.DataSource = dt
        RegistrosToolStripStatusLabel.Text = "Registros: " & dt.Rows.Count.ToString
    End Sub

    Private Sub ExportarExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportarExcelToolStripButton.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - EVENTOS") Then Exit Sub
        ' The grid is refreshed from the current dates, so the file matches the boxes; when that
        ' refresh stops and nothing was ever shown, the check below ends the export.
        MostrarToolStripButton_Click(sender, e)
        If dg.DataSource Is Nothing Then Exit Sub
        ' The last argument is the heading line built from the two date boxes as typed.
        ExportarGrilla(dg, SaveDlg, "EVENTOS", "OTROS EVENTOS", "DESDE " & txtDesde.Text & " HASTA " & txtHasta.Text)
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
