Option Explicit On
Option Strict On
Imports BrimeLin
Imports Sylania_Mensajes_Pantalla

''' <summary>
''' The list of judicial withholdings of one liquidation for the bank: the monthly list
''' (frmMovimientosListasAcreditacionJudicialesMensual, whose Procesar, Quitar, TXT, XLSX and print
''' it calls) with the liquidation in its query, printed on its own report.
''' </summary>
Public Class frmMovimientosListasAcreditacionJudiciales

    ''' <summary>
    ''' Procesar fills this dataset, and Quitar, the TXT export and the print all read it, so they
    ''' reflect the last processed liquidation.
    ''' </summary>
    Dim dsLista As New DataSetMovimientosListaAcreditacionJudicialesPorLiquidacion
    ''' <summary>
    ''' Procesar receives this binding source and binds the grid through it.
    ''' </summary>
    Dim bs As New BindingSource

    Public Sub New()
        InitializeComponent()
        ' The form is maximized here and again on every activation, so it returns to full size
        ' whenever it regains focus.
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmMovimientosListasAcreditacionJudiciales_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The active period is only a suggestion; when none is active, the box stays empty for the
        ' user to type.
        If PERIODO_LIQUIDACION_ACTIVO() <> "" Then
            txtPeriodo.Text = PERIODO_LIQUIDACION_ACTIVO()
        End If
    End Sub

    Private Sub frmMovimientosListasAcreditacionJudiciales_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>The liquidation as yyyy-mm-ll, for the names of the files.</summary>
    Private Function Lista() As String
        ' Each part is zero-padded, so month 3 and liquidation 1 give a four-digit year followed
        ' by "-03-01".
        Return Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format(GetLiquidacionPeriodo(txtPeriodo.Text), "00")
    End Function

    Private Sub ProcesarToolStripButton_Click(sender As Object, e As EventArgs) Handles ProcesarToolStripButton.Click
        ' Besides PeriodoOk, the last two characters must be numeric, so a period typed without
        ' its liquidation number is rejected before any query runs.
        If Not PeriodoOk(txtPeriodo.Text) OrElse Not IsNumeric(Strings.Right(txtPeriodo.Text, 2)) Then
            oMessageBox.MostrarError("Período inválido.", "Listados > Listas acreditación de descuentos judiciales por liquidación > Procesar")
            txtPeriodo.Focus()
            Return
        End If
        ' The shared Procesar receives the year, month and liquidation parsed from the same text
        ' that was just validated.
        frmMovimientosListasAcreditacionJudicialesMensual.Procesar(dg, bs, dsLista, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
    End Sub

    Private Sub QuitarToolStripButton1_Click(sender As Object, e As EventArgs) Handles QuitarToolStripButton1.Click
        frmMovimientosListasAcreditacionJudicialesMensual.Quitar(dg, dsLista)
    End Sub

    Private Sub ExportarToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportarToolStripButton.Click
        ' The exported file name is "LISTA JU - " followed by the padded year, month and
        ' liquidation.
        frmMovimientosListasAcreditacionJudicialesMensual.ExportarTXT(Me, dg, dsLista, "LISTA JU - " & Lista())
    End Sub

    Private Sub GenerarXSLXToolStripButton1_Click(sender As Object, e As EventArgs) Handles GenerarXSLXToolStripButton1.Click
        ' The XLSX gets the label "LIQUIDACION" together with the same padded year, month and
        ' liquidation as the TXT.
        frmMovimientosListasAcreditacionJudicialesMensual.GenerarXLSX(Me, dg, "LIQUIDACION", Lista())
    End Sub

    Private Sub ImprimirToolStripButton1_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripButton1.Click
        ' A new report instance is created for each print, and this form's report replaces the
        ' monthly one.
        frmMovimientosListasAcreditacionJudicialesMensual.Imprimir(Me, dg, dsLista, New crMovimientosListasAcreditacionJudicialesLiquidacion(), Lista())
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub frmMovimientosListasAcreditacionJudiciales_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' A form-level KeyDown sees keys pressed inside child controls only when KeyPreview is on.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

End Class
