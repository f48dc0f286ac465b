' Builds a withholdings return for one payroll period from the payroll database, shows it in a
' grid, and writes it out as a fixed-width text file. Processing reads each nonzero concept whose
' TIPO_GANANCIAS is 90 to 99, looks up its receipt and employee, and adds one row to dtSicore,
' which the grid shows through bsSicore. Totaliza derives the retention, refund and balance totals
' from the rows left in that table and enables Export only when rows exist. Removing grid rows, or
' typing a different period, changes or clears that same table, so Export writes the table as it
' stands. Employees without a CUIL or CUIT type are skipped and listed in an error report.
Imports BrimeLin

Public Class frmListadosDeclaracionesJuradasSICORE
    Dim cuenta_registros As Integer = 0
    ''' <summary>
    ''' Collects one line per skipped employee during processing; the Errores button shows this
    ''' text.
    ''' </summary>
    Dim mensaje_errores As New System.Text.StringBuilder
    Dim cuenta_errores As Integer = 0
    Dim colRetenciones As Collection
    ''' <summary>
    ''' Period whose rows are currently loaded; compared on leaving the period box to decide whether
    ''' the grid still matches the typed period.
    ''' </summary>
    Dim periodo_procesado As String = ""
    Dim dtSicore As DataSetSICORE.SICOREDataTable
    Dim bsSicore As BindingSource

    ''' <summary>
    ''' Binds the grid to dtSicore through bsSicore, with automatic columns turned off so only the
    ''' columns set up on the grid itself are shown.
    ''' </summary>
    Public Sub New()

        ' La llamada es exigida por el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        dtSicore = New DataSetSICORE.SICOREDataTable()
        bsSicore = New BindingSource
        bsSicore.DataSource = dtSicore
        dg.AutoGenerateColumns = False
        dg.DataSource = bsSicore
    End Sub
    Private Sub frmListadosDeclaracionesJuradasSICORE1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' Seeds the period box from PERIODO_ACTIVO; the first four characters are read as the year
        ' and the last two as the month.
        txtPeriodo.Text = PERIODO_ACTIVO()
    End Sub

    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        ' Clearing the rows and disabling Export when the period text changed keeps a file from
        ' being written with rows of a different period than the one shown.
        If txtPeriodo.Text <> periodo_procesado Then 'queda con datos del ultimo periodo procesado
            dtSicore.Rows.Clear()
            ExportarToolStripButton.Enabled = False
            ErroresToolStripButton.Enabled = False
        End If
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub ProcesarToolStripButton_Click(sender As Object, e As EventArgs) Handles ProcesarToolStripButton.Click
        ' Every run starts from an empty table and zeroed counters, so processing the same period
        ' twice does not duplicate rows or errors.
        dtSicore.Rows.Clear()
        Dim totalRetencionPeriodo As Decimal = 0
        Dim totalDevolucionPeriodo As Decimal = 0

        cuenta_registros = 0
        cuenta_errores = 0
        mensaje_errores.Clear()
        colRetenciones = New Collection
        txtRetenciones.Text = Format(0, "0.00")
        txtDevoluciones.Text = Format(0, "0.00")
        txtSaldo.Text = Format(0, "0.00")
        Dim renglon As Integer = 0
        Using Conexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Conexion.Open()
            ' Rows come ordered by LEGAJO then LIQUIDACION, and that order becomes the
            ' GRID_RENGLON numbering.
            Using Comando As New SqlClient.SqlCommand("
         SELECT * 
         FROM 
         LIQUIDACIONES_RECIBOS_CONCEPTOS 
         INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO
         WHERE 
         ANIO = @anio AND 
         MES = @mes AND 
         (CONCEPTOS.TIPO_GANANCIAS >= 90 AND CONCEPTOS.TIPO_GANANCIAS <= 99) 
         ORDER BY 
         LEGAJO, 
         LIQUIDACION", Conexion)
                Comando.Parameters.AddWithValue("@anio", CInt(Strings.Left(txtPeriodo.Text, 4)))
                Comando.Parameters.AddWithValue("@mes", CInt(Strings.Right(txtPeriodo.Text, 2)))
                Dim DR As SqlClient.SqlDataReader = Comando.ExecuteReader
                While DR.Read
                    ' Truncates the amount to cents before testing, so amounts under one cent in
                    ' either sign are skipped; 0.004 gives Fix(0.4) = 0 and is dropped, while 0.01
                    ' passes. A row that passes is therefore never zero, so the two sign tests
                    ' below always agree.
                    If Fix(CDec(DR("MONTO")) * 100) / 100 <> 0 Then
                        ' Fetches the receipt of the same period, liquidation and employee to get
                        ' NUMERO_RECIBO and NETO.
                        Using Comando2 As New SqlClient.SqlCommand("SELECT * FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @anio AND MES = @mes AND LIQUIDACION = @liquidacion AND LEGAJO = @legajo", Conexion)
                            Comando2.Parameters.AddWithValue("@anio", GetAnioPeriodo(txtPeriodo.Text))
                            Comando2.Parameters.AddWithValue("@mes", GetMesPeriodo(txtPeriodo.Text))
                            Comando2.Parameters.AddWithValue("@liquidacion", DR("LIQUIDACION"))
                            Comando2.Parameters.AddWithValue("@legajo", DR("LEGAJO"))
                            ' Only an employee whose tax-id type is CUIL or CUIT gets a row.
                            Dim tipoCuilValido As Boolean = True
                            Dim DR2 As SqlClient.SqlDataReader = Comando2.ExecuteReader
                            DR2.Read()
                            Dim codigoDeclaracionImpositiva As Short
                            Dim importeRetencion As Decimal = 0
                            Dim baseCalculo As Decimal = 0
                            Dim legajo As Long
                            Dim nombre, tipo_cuil, cuil As String
                            Using Comando3 As New SqlClient.SqlCommand("SELECT * FROM LEGAJOS WHERE LEGAJO = @legajo", Conexion)
                                Comando3.Parameters.AddWithValue("@legajo", DR2("LEGAJO"))
                                Dim DR3 As SqlClient.SqlDataReader = Comando3.ExecuteReader
                                DR3.Read()
                                legajo = DR3("LEGAJO")
                                nombre = DR3("NOMBRE").ToString
                                tipo_cuil = DR3("TIPO_CUIL").ToString
                                ' Pads or cuts the CUIL to exactly 20 characters, the width the
                                ' export writes for NUMERO_DOCUMENTO.
                                cuil = Strings.Left(DR3("CUIL").ToString & Space(20), 20)
                                DR3.Close()
                            End Using
                            ' Day 0 of the following month is the last day of the period month;
                            ' for month 5, DateSerial(year, 6, 0) gives the last day of month 5,
                            ' and a month-12 period rolls over correctly. This one date fills all
                            ' three date fields.
                            Dim fechaGeneracion As Date = DateSerial(CInt(Mid(txtPeriodo.Text, 1, 4)), CInt(Strings.Right(txtPeriodo.Text, 2)) + 1, 0)
                            If tipo_cuil <> "CUIL" And tipo_cuil <> "CUIT" Then
                                tipoCuilValido = False
                                mensaje_errores.AppendLine("El tipo de CUIL/CUIT no ha sido establecido en el Legajo " & legajo.ToString & " - " & nombre)
                                cuenta_errores += 1
                            End If
                            If tipoCuilValido Then
                                ' A positive amount becomes a retention held in importeRetencion;
                                ' a negative one becomes a refund whose absolute value goes to
                                ' baseCalculo. The other value stays 0, so MONTO -250.00 gives
                                ' code 8, baseCalculo 250.00 and importeRetencion 0.
                                If CDec(DR("MONTO")) > 0 Then
                                    codigoDeclaracionImpositiva = 7 'retencion
                                    importeRetencion = CDec(DR("MONTO"))
                                Else
                                    codigoDeclaracionImpositiva = 8 'devolucion
                                    baseCalculo = CDec(DR("MONTO")) * -1
                                End If
                                Dim drSicore As DataSetSICORE.SICORERow = dtSicore.NewSICORERow()
                                renglon += 1
                                ' The grid columns show the amount as positive with a RETENCION or
                                ' DEVOLUCION label, while the export fields keep the two amounts
                                ' apart.
                                drSicore.GRID_RENGLON = renglon
                                drSicore.GRID_LEGAJO = legajo
                                drSicore.GRID_NOMBRE = nombre
                                If CDec(DR("MONTO")) >= 0 Then
                                    drSicore.GRID_TIPO_RETENCION = "RETENCION"
                                    drSicore.GRID_IMPORTE_RETENCION = CDec(DR("MONTO"))
                                Else
                                    drSicore.GRID_TIPO_RETENCION = "DEVOLUCION"
                                    drSicore.GRID_IMPORTE_RETENCION = -CDec(DR("MONTO"))
                                End If
                                drSicore.GRID_FECHA = fechaGeneracion
                                drSicore.GRID_NUMERO_RECIBO = DR2("NUMERO_RECIBO")
                                drSicore.NUMERO_DOCUMENTO = cuil
                                drSicore.FECHA_EMISION_COMPROBANTE = fechaGeneracion
                                drSicore.CODIGO_COMPROBANTE = codigoDeclaracionImpositiva
                                drSicore.NUMERO_COMPROBANTE = DR2("NUMERO_RECIBO")
                                drSicore.IMPORTE_COMPROBANTE = DR2("NETO") 'neto del comprobante
                                drSicore.CODIGO_IMPUESTO = 787
                                drSicore.CODIGO_REGIMEN = 160
                                drSicore.CODIGO_OPERACION = 1
                                drSicore.BASE_CALCULO = baseCalculo
                                drSicore.FECHA_EMISION_RETENCION = fechaGeneracion
                                drSicore.CODIGO_CONDICION = 1
                                drSicore.RETENCION_SUSPENDIDOS = "0"
                                drSicore.IMPORTE_RETENCION = importeRetencion
                                drSicore.PORCENTAJE_EXCLUSION = 0
                                drSicore.FECHA_BOLETIN = Space(10)
                                ' Only these two types can reach here, because any other type was
                                ' rejected above.
                                If tipo_cuil = "CUIL" Then
                                    drSicore.TIPO_DOCUMENTO = 86
                                ElseIf tipo_cuil = "CUIT" Then
                                    drSicore.TIPO_DOCUMENTO = 80
                                End If
                                drSicore.NUMERO_DOCUMENTO = cuil
                                drSicore.NUMERO_CERTIFICADO_ORIGINAL = Space(14)
                                dtSicore.Rows.Add(drSicore)
                                cuenta_registros += 1
                                totalRetencionPeriodo += importeRetencion
                                totalDevolucionPeriodo += baseCalculo
                            End If
                            DR2.Close()
                        End Using
                    End If
                End While
            End Using
        End Using
        ' The error list is offered only when at least one employee was skipped.
        If cuenta_errores > 0 Then
            MessageBox.Show("Se han encontrado " & cuenta_errores.ToString & " errores.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErroresToolStripButton.Enabled = True
        Else
            ErroresToolStripButton.Enabled = False
        End If
        Totaliza()
        ' Recorded last, so the period counts as processed only once the loop has finished.
        periodo_procesado = txtPeriodo.Text
    End Sub

    ''' <summary>
    ''' Recomputes the totals from the table rather than from running sums, so they stay right after
    ''' rows are removed. Rows with code 7 add IMPORTE_RETENCION and every other row adds
    ''' BASE_CALCULO; with 1500.00 retained and 200.00 refunded the balance is 1300.00.
    ''' </summary>
    Private Sub Totaliza()
        Dim totalRetencionPeriodo As Decimal = 0
        Dim totalDevolucionPeriodo As Decimal = 0
        For Each drSicore As DataSetSICORE.SICORERow In dtSicore
            If drSicore.CODIGO_COMPROBANTE = 7 Then
                totalRetencionPeriodo += drSicore.IMPORTE_RETENCION
            Else
                totalDevolucionPeriodo += drSicore.BASE_CALCULO
            End If
        Next
        txtRetenciones.Text = Format(totalRetencionPeriodo, "0.00")
        txtDevoluciones.Text = Format(totalDevolucionPeriodo, "0.00")
        txtSaldo.Text = Format(totalRetencionPeriodo - totalDevolucionPeriodo, "0.00")
        ' Export is offered only when there is at least one row to write.
        If dtSicore.Rows.Count > 0 Then
            ExportarToolStripButton.Enabled = True
        Else
            ExportarToolStripButton.Enabled = False
        End If
    End Sub
    Private Sub ExportarToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportarToolStripButton.Click
        SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
        SaveFileDialog1.DefaultExt = "TXT"
        ' The name joins the first four characters of the period with everything from the sixth
        ' character on, skipping the fifth.
        SaveFileDialog1.FileName = "SICORE_" & Mid(txtPeriodo.Text, 1, 4) & Mid(txtPeriodo.Text, 6)
        If SaveFileDialog1.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
            If SaveFileDialog1.FileName <> "" Then
                ' Each row becomes one fixed-width ASCII line; the trailing numbers give each
                ' field's width.
                Dim SW As System.IO.StreamWriter = New System.IO.StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.ASCII)
                For Each drSicore As DataSetSICORE.SICORERow In dtSicore
                    SW.Write(Format(drSicore.CODIGO_COMPROBANTE, "00")) '2
                    SW.Write(Format(drSicore.FECHA_EMISION_COMPROBANTE, "dd/MM/yyyy")) '10
                    ' Receipt number zero-padded to 16 digits, so 123 is written as
                    ' 0000000000000123.
                    SW.Write(Format(drSicore.NUMERO_COMPROBANTE, New String("0", 16))) '16
                    ' Amounts are left-padded with spaces to the field width; a longer value keeps
                    ' only its rightmost characters.
                    SW.Write(Strings.Right(Space(16) & FormatConPuntoDecimal(drSicore.IMPORTE_COMPROBANTE, "0.00"), 16)) '16
                    SW.Write(Format(drSicore.CODIGO_IMPUESTO, "0000")) '4
                    SW.Write(Format(drSicore.CODIGO_REGIMEN, "000")) '3
                    SW.Write(drSicore.CODIGO_OPERACION.ToString) '1 'tipo de operacion (1->retencion)
                    SW.Write(Strings.Right(Space(14) & FormatConPuntoDecimal(drSicore.BASE_CALCULO, "0.00"), 14)) '14
                    SW.Write(Format(drSicore.FECHA_EMISION_RETENCION, "dd/MM/yyyy")) '10
                    SW.Write(Format(drSicore.CODIGO_CONDICION, "00")) '2
                    SW.Write(drSicore.RETENCION_SUSPENDIDOS) 'RETENCION SUSPENDIDOS 1-LV 2-LG 3-LI
                    SW.Write(Strings.Right(Space(14) & FormatConPuntoDecimal(drSicore.IMPORTE_RETENCION, "0.00"), 14)) '14
                    SW.Write(Strings.Right(Space(6) & FormatConPuntoDecimal(drSicore.PORCENTAJE_EXCLUSION, "0.00"), 6)) '6
                    ' FECHA_BOLETIN and NUMERO_CERTIFICADO_ORIGINAL are written as stored, so
                    ' their widths depend on the blanks set during processing.
                    SW.Write(drSicore.FECHA_BOLETIN) '10
                    SW.Write(Format(drSicore.TIPO_DOCUMENTO, "00")) '2
                    SW.Write(drSicore.NUMERO_DOCUMENTO) '20
                    SW.Write(drSicore.NUMERO_CERTIFICADO_ORIGINAL) '14
                    SW.WriteLine()
                Next
                SW.Close()
                MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub ErroresToolStripButton_Click(sender As Object, e As EventArgs) Handles ErroresToolStripButton.Click
        ' The dialog is disposed after it closes, so the next use of the default instance starts
        ' from a fresh form.
        With frmDialogoComentarios
            .Text = "Errores"
            .txtComentarios.Text = mensaje_errores.ToString
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub QuitarToolStripButton1_Click(sender As Object, e As EventArgs) Handles QuitarToolStripButton1.Click
        If dg.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione los registros que desea quitar de la DDJJ.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If MessageBox.Show("Este procedimiento quita el renglón para no ser declarado." & vbCrLf & vbCrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub
        ' The grid is bound through bsSicore, so removing a grid row also takes its row out of
        ' dtSicore.
        For Each fila As DataGridViewRow In dg.SelectedRows
            dg.Rows.Remove(fila)
        Next
        ' Renumbers the remaining rows from 1 so the line numbers have no gaps; Totaliza then
        ' recomputes the totals and disables Export if nothing is left.
        For i As Integer = 0 To dtSicore.Rows.Count - 1
            dtSicore.Rows(i).Item("grid_renglon") = i + 1
        Next
        Totaliza()
    End Sub

End Class
