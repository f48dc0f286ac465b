Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

''' <summary>
''' ABL report: for one liquidation, the employees who have the chosen concept on their receipt
''' (the ABL withholding), with their identification and the amount withheld, shown in the grid
''' and exported to a workbook.
''' </summary>
Public Class frmListadosInformeABL

    ''' <summary>
    ''' Form startup places the window at the top-left corner. When an active year is set, it
    ''' pre-fills the period with the active liquidation and then calls the LostFocus handler
    ''' directly, because assigning Text does not raise LostFocus and the description would
    ''' otherwise stay empty.
    ''' </summary>
    Private Sub frmListadosInformeABL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        If ANIO_ACTIVADO <> 0 Then
            txtPeriodo.Text = PERIODO_LIQUIDACION_ACTIVO()
            txtPeriodo_LostFocus(sender, e)
        End If
    End Sub

    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    ''' <summary>
    ''' F3 opens the liquidation search. e.Handled is set so the key is not processed further. The
    ''' concept box's F3 handler below does not set it.
    ''' </summary>
    Private Sub txtPeriodo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPeriodo.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarPeriodo_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' One handler filters keystrokes for both the period and the concept code, using the same
    ''' KeyPressed mode for each.
    ''' </summary>
    Private Sub txtNumeros_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodo.KeyPress, txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The description is cleared first, so an invalid period leaves it empty. For a valid period
    ''' it shows description and group joined by " - ". Both are looked up with the year, month and
    ''' liquidation parsed out of the period text.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        txtDescripcion.Text = ""
        If PeriodoOk(txtPeriodo.Text) Then
            txtDescripcion.Text = oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
        End If
    End Sub

    ''' <summary>
    ''' The chosen liquidation is written in the period's text form, year/MM-LL. For example, month
    ''' 3 and liquidation 1 give "/03-01" after the year. Focus and SendTab then move focus onward,
    ''' so txtPeriodo_LostFocus runs and fills the description.
    ''' </summary>
    Private Sub cmdBuscarPeriodo_Click(sender As Object, e As EventArgs) Handles cmdBuscarPeriodo.Click
        With frmBuscarLiquidacion
            .ShowDialog()
            If Not .cancelado Then
                txtPeriodo.Text = .anio.ToString & "/" & Format(.mes, "00") & "-" & Format(.liquidacion, "00")
                txtPeriodo.Focus()
                SendTab()
            End If
            .Dispose()
        End With
    End Sub

    Private Sub txtCodigo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarConcepto_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Only an existing numeric code fills the concept description. DatosOk treats an empty
    ''' description as an unknown code, so this handler and the search button are the only paths
    ''' that make a code acceptable.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        txtDescripcion_concepto.Text = ""
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            txtDescripcion_concepto.Text = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
        End If
    End Sub

    ''' <summary>
    ''' The search result fills both the code and its description directly. Focus returns to the
    ''' code box, so leaving it later runs LostFocus again and re-checks the code.
    ''' </summary>
    Private Sub cmdBuscarConcepto_Click(sender As Object, e As EventArgs) Handles cmdBuscarConcepto.Click
        With frmBuscarConceptos1
            .ShowDialog()
            If Not .cancelado Then
                txtCodigo.Text = .codigo.ToString
                txtDescripcion_concepto.Text = oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                txtCodigo.Focus()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The checks run in order. The first failure shows its message, focuses the offending box and
    ''' returns False. The concept is judged by whether its description box is filled, not by
    ''' querying the code again.
    ''' </summary>
    Private Function DatosOk() As Boolean
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Return False
        End If
        If txtDescripcion_concepto.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' One row per receipt of the liquidation that carries the concept, ordered by name.
    ''' </summary>
    Private Sub MostrarToolStripButton_Click(sender As Object, e As EventArgs) Handles MostrarToolStripButton.Click
        ' Nothing is queried or rebound unless both the period and the concept pass validation.
        If Not DatosOk() Then Exit Sub

        Dim dt As New DataTable
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Each concept row of the chosen liquidation with this code is joined to its receipt
            ' on year, month, liquidation and legajo. Every such row gives one grid row, sorted by
            ' name.
            Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.CUIL, LIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTO, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " &
                                           "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                                           "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO " &
                                           "ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE", cn)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                ' The code is parsed again here. By this point DatosOk has accepted it through its
                ' filled description.
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                da.Fill(dt)
            End Using
        End Using

        ' With column generation off, only the columns already defined on the grid are shown, even
        ' though the table carries every selected field.
        dg.AutoGenerateColumns = False
        dg.DataSource = dt
        ' The total is the sum of MONTO over the returned rows, formatted with group separators
        ' and two decimals. For example, 1234567.5 shows as "1,234,567.50" and an empty result
        ' shows "0.00".
        txtTotal_monto.Text = Format(Sumar(dt, "MONTO"), "#,###,##0.00")
        RegistrosToolStripStatusLabel.Text = "Registros: " & dt.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Export first re-runs the query, so the file reflects the current inputs. DataSource stays
    ''' Nothing until a query has succeeded, and in that case nothing is exported.
    ''' </summary>
    Private Sub ExportarExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportarExcelToolStripButton.Click
        MostrarToolStripButton_Click(sender, e)
        If dg.DataSource Is Nothing Then Exit Sub
        ' The file name pads the year to four digits and the month to two, but leaves the
        ' liquidation unpadded. For example, year 7, month 3 and liquidation 2 give "INFORME ABL
        ' 0007-03-2". The subtitle repeats the period, the concept and their descriptions.
        ExportarGrilla(dg, SaveDlg, "INFORME ABL " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & GetLiquidacionPeriodo(txtPeriodo.Text).ToString,
                       "INFORME DE ABL", "LIQUIDACION: " & txtPeriodo.Text & " - " & txtDescripcion.Text & " / CONCEPTO: " & txtCodigo.Text & " - " & txtDescripcion_concepto.Text)
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
