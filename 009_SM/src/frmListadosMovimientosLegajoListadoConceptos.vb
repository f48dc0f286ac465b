Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

''' <summary>
''' Lists, for one employee and one concept, every receipt line of the concept within a range of
''' periods, with the totals of quantity and amount; the grid can be exported to Excel.
''' </summary>
Public Class frmListadosMovimientosLegajoListadoConceptos

    ''' <summary>
    ''' Opens at the top-left corner. Both periods start at the active one when a year is active.
    ''' </summary>
    Private Sub frmListadosMovimientosLegajoListadoConceptos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        If ANIO_ACTIVADO <> 0 Then
            txtDesde.Text = PERIODO_ACTIVO()
            txtHasta.Text = PERIODO_ACTIVO()
        End If
    End Sub

    Private Sub txtLegajo_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo.KeyDown
        ' F3 opens the employee search, just as the button does.
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The same handler filters keys for both the legajo and the concept code.
    ''' </summary>
    Private Sub txtLegajo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo.KeyPress, txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo.LostFocus
        ' The name is cleared first, so non-numeric input leaves it empty. DatosOk rejects the
        ' legajo because of that empty name.
        txtNombre.Text = ""
        If Not IsNumeric(txtLegajo.Text) Then Exit Sub
        txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajo.Click
        ' A result of 0 means nothing was chosen. Otherwise focus returns to the box and SendTab
        ' moves it on, so LostFocus runs and fills the name.
        Dim legajo As Long = BuscarLegajo(True, True)
        If legajo <> 0 Then
            txtLegajo.Text = legajo.ToString()
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtCodigo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        ' F3 opens the concept search.
        If e.KeyCode = Keys.F3 Then
            cmdBuscarConcepto_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' An unknown code leaves the description empty, which blocks the listing.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        txtDescripcion.Text = ""
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
        End If
    End Sub

    Private Sub cmdBuscarConcepto_Click(sender As Object, e As EventArgs) Handles cmdBuscarConcepto.Click
        With frmBuscarConceptos1
            .ShowDialog()
            If Not .cancelado Then
                txtCodigo.Text = .codigo.ToString
                ' The description is filled directly here, because focus goes back to the code box
                ' and no LostFocus lookup happens before the listing.
                txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                txtCodigo.Focus()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub txtDesde_GotFocus(sender As Object, e As EventArgs) Handles txtDesde.GotFocus
        txtDesde.SelectAll()
    End Sub

    Private Sub txtHasta_GotFocus(sender As Object, e As EventArgs) Handles txtHasta.GotFocus
        txtHasta.SelectAll()
    End Sub

    Private Sub txtPeriodos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDesde.KeyPress, txtHasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Checks stop at the first failure, which focuses the offending box. Legajo and concept are
    ''' judged only by whether their name and description are filled, not by a new database query.
    ''' </summary>
    Private Function DatosOk() As Boolean
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Return False
        End If
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Return False
        End If
        If Not PeriodoOk(txtDesde.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Return False
        End If
        If Not PeriodoOk(txtHasta.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' One row per liquidation of the range in which the employee has the concept, ordered by
    ''' period and liquidation.
    ''' </summary>
    Private Sub MostrarToolStripButton_Click(sender As Object, e As EventArgs) Handles MostrarToolStripButton.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - LISTADO POR CONCEPTO") Then Exit Sub
        ' Permission is checked first, then the inputs; either failure leaves the grid as it was.
        If Not DatosOk() Then Exit Sub

        Dim dt As New DataTable
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Each period is built as year "/" two-digit month. LTRIM removes the spaces STR pads
            ' in front, and RIGHT('00' + ..., 2) turns month 3 into "03" and keeps 11 as "11". The
            ' text therefore sorts year-first, and the >= and <= tests against @DESDE and @HASTA
            ' compare correctly as strings in that same format.
            Using da As New SqlDataAdapter("SELECT LTRIM(STR(LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)), 2) AS PERIODO, LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION, LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, " &
                                           "LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " &
                                           "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " &
                                           "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO " &
                                           "AND LTRIM(STR(LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)), 2) >= @DESDE " &
                                           "AND LTRIM(STR(LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)), 2) <= @HASTA " &
                                           "ORDER BY LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION", cn)
                ' The parses cannot fail on non-numeric text, because DatosOk has already required
                ' a name and a description, and those are only filled after IsNumeric passes.
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(txtLegajo.Text))
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                da.SelectCommand.Parameters.AddWithValue("@DESDE", txtDesde.Text)
                da.SelectCommand.Parameters.AddWithValue("@HASTA", txtHasta.Text)
                da.Fill(dt)
            End Using
        End Using

        ' Designer columns are kept, and they bind to the query's column names such as PERIODO and
        ' DESCRIPCION_LIQUIDACION.
        dg.AutoGenerateColumns = False
        dg.DataSource = dt
        ' Only quantity and amount are totalled. The format gives group separators and two
        ' decimals, so 1234.5 shows as 1,234.50 under a culture that uses those separators.
        txtTotal_cantidad.Text = Format(Sumar(dt, "CANTIDAD"), "#,###,##0.00")
        txtTotal_monto.Text = Format(Sumar(dt, "MONTO"), "#,###,##0.00")
        RegistrosToolStripStatusLabel.Text = "Registros: " & dt.Rows.Count.ToString
    End Sub

    Private Sub ExportarExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportarExcelToolStripButton.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - LISTADO POR CONCEPTO") Then Exit Sub
        ' The workbook is written from the grid, which is reloaded first.
        MostrarToolStripButton_Click(sender, e)
        ' DataSource stays Nothing until some listing has been loaded, and in that case nothing is
        ' exported.
        If dg.DataSource Is Nothing Then Exit Sub
        ' The grid is exported with a file name that includes the legajo and a header line that
        ' repeats every filter on the form.
        ExportarGrilla(dg, SaveDlg, "LISTADO POR CONCEPTO LEGAJO " & txtLegajo.Text, "LISTADO POR CONCEPTO",
                       "LEGAJO: " & txtLegajo.Text & " - " & txtNombre.Text & " / CONCEPTO: " & txtCodigo.Text & " - " & txtDescripcion.Text & " / PERIODOS " & txtDesde.Text & " A " & txtHasta.Text)
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
