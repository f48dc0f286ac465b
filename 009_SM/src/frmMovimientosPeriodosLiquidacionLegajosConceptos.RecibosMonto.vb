' Copies receipt concept lines, or lines from an hours file, into the per-employee concept tables
' of a payroll period. Three button handlers take the period typed in txtPeriodo and let the user
' pick concept types in a dialog. For each type, inside one transaction, they delete the previous
' rows of that type from the amount, include or valid table and insert the matching lines of
' LIQUIDACIONES_RECIBOS_CONCEPTOS. They then clear codigo_mostrado and call txtCodigo_LostFocus. A
' fourth handler works on the activated period (ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)
' and dispatches to a file reader chosen in a dialog; LeerHorasSimplesTP parses a fixed-width
' file, shows errors, asks for confirmation and saves hours for the concept in txtCodigo.
Imports QuaneVan
Imports BrimeLin
Imports System.IO

Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies each receipt line's MONTO into LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO for the typed
    ''' period. Unlike the include and valid imports, it does not look at txtCodigo, and the delete
    ''' and insert cover every concept code of the chosen types.
    ''' </summary>
    Private Sub cmdImportarRecibosMonto_Click(sender As System.Object, e As System.EventArgs) Handles cmdImportarRecibosMonto.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        ' A closed period is refused before the period text is checked by PeriodoOk, so the closed
        ' test is run with whatever year, month and liquidation GetAnioPeriodo, GetMesPeriodo and
        ' GetLiquidacionPeriodo extract from the raw text.
        If (oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))) = True Then

            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End If

        Dim valido As Boolean

        valido = PeriodoOk(txtPeriodo.Text)

        If valido = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPeriodo.Focus()
            Exit Sub
        End If

        ' An empty period description is treated as no period having been chosen, even when the
        ' text passed PeriodoOk.
        If txtDescripcion_periodo.Text = "" Then
            MessageBox.Show("No indicó el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If


        'selecciona los tipos a incluir

        Dim alTipos As New List(Of Integer)
        Dim cancelado As Boolean

        ' Each checked item's position is turned into a concept type number by adding one, so
        ' checking the first and third items gives types 1 and 3. If the dialog is accepted with
        ' nothing checked, the list stays empty, the loop below does no work and an empty
        ' transaction is committed. The dialog is disposed after its checked items and cancel flag
        ' have been read.
        With frmPeriodosLiquidacionLegajosConceptos_tipos_concepto
            .ShowDialog()
            If .cancelado = False Then
                cancelado = False
                For Each lvi As ListViewItem In .ListView1.CheckedItems
                    alTipos.Add(lvi.Index + 1)
                Next
            Else
                cancelado = True
            End If
            .Dispose()
        End With

        If cancelado = True Then Exit Sub


        'realiza la importacion

        If MessageBox.Show("Este proceso reemplaza todos los registros cargados con anterioridad." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' All deletes and inserts for all chosen types share one transaction. If any statement
        ' throws, Commit is never reached, and disposing the connection rolls the pending work
        ' back, so no type is left half replaced.
        Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            oConn.Open()

            Dim t As SqlClient.SqlTransaction

            t = oConn.BeginTransaction

            ' For each type, the delete runs before the insert so that running the import again
            ' replaces the rows instead of adding duplicates. The delete finds a row's type
            ' through CONCEPTOS by code, while the insert filters on the TIPO column of the
            ' receipts table itself.
            For Each tipo As Integer In alTipos

                Dim sSQL As String

                'elimina registros anteriores
                Using oCommand As New SqlClient.SqlCommand("DELETE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND EXISTS (SELECT * FROM CONCEPTOS WHERE CODIGO =  LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.CODIGO AND TIPO = " & tipo & ")", t.Connection, t)
                    oCommand.ExecuteNonQuery()
                End Using

                'importa los conceptos
                sSQL = "INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, MONTO, COMENTARIOS, F_ALTA, USUARIO) SELECT ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, MONTO, 'Importado desde recibo', '" & Format(Date.Today, "yyyyMMdd") & "', @USUARIO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND TIPO = " & tipo

                ' F_ALTA receives today's date as an eight-digit year-month-day string. The user
                ' name is passed as a parameter, with Nothing becoming an empty string.
                Using oCommand As New SqlClient.SqlCommand(sSQL, t.Connection, t)
                    oCommand.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                    oCommand.ExecuteNonQuery()
                End Using

            Next

            t.Commit()

        End Using

        ' codigo_mostrado is cleared before txtCodigo_LostFocus is called directly with this
        ' click's sender and arguments, so that handler runs with no code recorded as shown.
        codigo_mostrado = ""
        txtCodigo_LostFocus(sender, e)

    End Sub

    ''' <summary>
    ''' Same flow as the amount import, but it fills LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR with
    ''' INCLUIR set to 1. It also requires txtCodigo to hold an existing numeric concept code,
    ''' although the delete and insert still work on every code of the chosen types, not only on
    ''' that one.
    ''' </summary>
    Private Sub cmdImportarRecibosIncluir_Click(sender As System.Object, e As System.EventArgs) Handles cmdImportarRecibosIncluir.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        If (oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))) = True Then

            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End If

        Dim valido As Boolean

        valido = PeriodoOk(txtPeriodo.Text)

        If valido = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPeriodo.Focus()
            Exit Sub
        End If

        ' IsNumeric only checks the text's format; oCONCEPTOS.EXISTE then confirms that the code
        ' is present.
        If Not IsNumeric(txtCodigo.Text) Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        If (oCONCEPTOS.EXISTE(txtCodigo.Text)) = False Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        If txtDescripcion_periodo.Text = "" Then
            MessageBox.Show("No indicó el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If


        'selecciona los tipos a incluir

        Dim alTipos As New List(Of Integer)
        Dim cancelado As Boolean

        With frmPeriodosLiquidacionLegajosConceptos_tipos_concepto
            .ShowDialog()
            If .cancelado = False Then
                cancelado = False
                For Each lvi As ListViewItem In .ListView1.CheckedItems
                    alTipos.Add(lvi.Index + 1)
                Next
            Else
                cancelado = True
            End If
            .Dispose()
        End With

        If cancelado = True Then Exit Sub


        'realiza la importacion

        If MessageBox.Show("Este proceso reemplaza todos los registros cargados con anterioridad." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' One transaction covers every chosen type; Commit is the only point where the replaced
        ' rows become visible.
        Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            oConn.Open()

            Dim t As SqlClient.SqlTransaction

            t = oConn.BeginTransaction

            For Each tipo As Integer In alTipos

                Dim sSQL As String

                'elimina registros anteriores
                Using oCommand As New SqlClient.SqlCommand("DELETE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND EXISTS (SELECT * FROM CONCEPTOS WHERE CODIGO =  LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.CODIGO AND TIPO = " & tipo & ")", t.Connection, t)
                    oCommand.ExecuteNonQuery()
                End Using

                'importa los conceptos
                sSQL = "INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, INCLUIR, COMENTARIOS, F_ALTA, USUARIO) SELECT ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, 1, 'Importado desde recibo', '" & Format(Date.Today, "yyyyMMdd") & "', @USUARIO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND TIPO = " & tipo

                ' Every imported row is marked as included with the literal 1 and stamped with
                ' today's date string and the current user.
                Using oCommand As New SqlClient.SqlCommand(sSQL, t.Connection, t)
                    oCommand.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                    oCommand.ExecuteNonQuery()
                End Using

            Next

            t.Commit()

        End Using

        codigo_mostrado = ""
        txtCodigo_LostFocus(sender, e)

    End Sub

    ''' <summary>
    ''' Same flow as the include import, writing to LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO with
    ''' VALIDO set to 1, and also requiring an existing numeric code in txtCodigo.
    ''' </summary>
    Private Sub cmdImportarRecibosValido_Click(sender As System.Object, e As System.EventArgs) Handles cmdImportarRecibosValido.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        If (oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))) = True Then

            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End If

        Dim valido As Boolean

        valido = PeriodoOk(txtPeriodo.Text)

        If valido = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPeriodo.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtCodigo.Text) Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        If (oCONCEPTOS.EXISTE(txtCodigo.Text)) = False Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        If txtDescripcion_periodo.Text = "" Then
            MessageBox.Show("No indicó el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If


        'selecciona los tipos a incluir

        Dim alTipos As New List(Of Integer)
        Dim cancelado As Boolean

        With frmPeriodosLiquidacionLegajosConceptos_tipos_concepto
            .ShowDialog()
            If .cancelado = False Then
                cancelado = False
                For Each lvi As ListViewItem In .ListView1.CheckedItems
                    alTipos.Add(lvi.Index + 1)
                Next
            Else
                cancelado = True
            End If
            .Dispose()
        End With

        If cancelado = True Then Exit Sub


        'realiza la importacion

        If MessageBox.Show("Este proceso reemplaza todos los registros cargados con anterioridad." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            oConn.Open()

            Dim t As SqlClient.SqlTransaction

            t = oConn.BeginTransaction

            ' Deleting by type through CONCEPTOS means valid rows of the chosen types are removed
            ' even when the receipts have no line for them in this period.
            For Each tipo As Integer In alTipos

                Dim sSQL As String

                'elimina registros anteriores
                Using oCommand As New SqlClient.SqlCommand("DELETE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND EXISTS (SELECT * FROM CONCEPTOS WHERE CODIGO =  LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.CODIGO AND TIPO = " & tipo & ")", t.Connection, t)
                    oCommand.ExecuteNonQuery()
                End Using

                'importa los conceptos
                sSQL = "INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, VALIDO, COMENTARIOS, F_ALTA, USUARIO) SELECT ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, 1, 'Importado desde recibo', '" & Format(Date.Today, "yyyyMMdd") & "', @USUARIO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND TIPO = " & tipo

                Using oCommand As New SqlClient.SqlCommand(sSQL, t.Connection, t)
                    oCommand.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                    oCommand.ExecuteNonQuery()
                End Using

            Next

            t.Commit()

        End Using

        codigo_mostrado = ""
        txtCodigo_LostFocus(sender, e)

    End Sub

    ''' <summary>
    ''' Works on the activated period held in ANIO_ACTIVADO, MES_ACTIVADO and LIQUIDACION_ACTIVADO,
    ''' not on the period typed in txtPeriodo.
    ''' </summary>
    Private Sub cmdImportar_desde_tp_Click(sender As System.Object, e As System.EventArgs) Handles cmdImportar_desde_tp.Click

        If (oLIQUIDACIONES.SELECT_CERRADO(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)) = True Then

            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End If

        ' The three readers save to txtCodigo, so it is checked once before any file is read.
        If Not IsNumeric(txtCodigo.Text) Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' OPCION 0, 1 and 2 pick the simple, 50 and 100 hour readers; any other value, or a
        ' cancelled dialog, reads nothing.
        With frmMovimientosPeriodosLiquidacionLegajosImportarTP
            .ShowDialog()
            If .CANCELADO = False Then
                Select Case .OPCION
                    Case 0
                        LeerHorasSimplesTP()
                    Case 1
                        LeerHoras50TP()
                    Case 2
                        LeerHoras100TP()
                End Select
            End If
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Reads a fixed-width file: characters 0 to 11 hold the employee number, 12 to 61 the name,
    ''' and 77 to 91 the hours in hundredths. Employees outside the period's group are dropped
    ''' without being reported. Rows already loaded for the same period, employee and concept are
    ''' reported as errors, so they are never inserted twice.
    ''' </summary>
    Private Sub LeerHorasSimplesTP()

        Dim grupo As String
        ' The group of the activated period is used below to keep only employees that belong to
        ' it.
        grupo = oLIQUIDACIONES.SELECT_GRUPO(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)

        Dim openFD As New OpenFileDialog

        Try
            ' If the user cancels the dialog, FileName stays empty and the reader exits at the
            ' next check.
            openFD.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        If openFD.FileName = "" Then Exit Sub

        Me.Cursor = Cursors.WaitCursor


        Dim ds As New DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES

        Dim sr As New StreamReader(openFD.FileName)

        Dim reg As Integer
        Dim reg_err As Integer
        Dim linea As String

        reg = 0
        reg_err = 0
        linea = ""

        ' The body runs once before EndOfStream is tested. An empty file therefore reaches the
        ' parsing with linea as Nothing, and the exception raised there becomes one error row.
        Do
            ' reg starts at 1 for the first line, so REGISTRO in both the data and error tables
            ' equals the line number in the file.
            reg += 1

            linea = sr.ReadLine()

            Dim legajo As Integer
            Dim apenom As String
            Dim horas As Decimal

            Dim error_valor As String


            ' Variables declared inside a Do loop keep their value from the previous pass in VB,
            ' so they are reset here; otherwise a line that fails to parse would still carry the
            ' previous line's employee and hours.
            legajo = Nothing
            apenom = ""
            horas = Nothing

            error_valor = ""

            ' Substring throws when a line is shorter than the field it reads, and that exception
            ' message replaces any error text already set for the row.
            Try

                'verifica los datos y carga si está ok

                'verifica legajo
                If Integer.TryParse(linea.Substring(0, 12).ToString.Trim, legajo) = False Then
                    error_valor = "Número de legajo inválido. Se esperaba un tipo numérico entero."
                End If

                ' And evaluates both operands, so oLEGAJOS.EXISTE is queried even when parsing
                ' failed, with legajo left at 0; only the error text decides the outcome.
                If error_valor = "" And (oLEGAJOS.EXISTE(legajo)) = False Then

                    error_valor = "Legajo inexistente."

                End If

                ' The name is read whatever the earlier result, so error rows can still show it.
                ' The hours test that follows also evaluates TryParse even when an error is
                ' already set, so a line shorter than 92 characters ends in the exception message.
                apenom = linea.Substring(12, 50).ToString.Trim

                'verifica las horas
                If error_valor = "" And Decimal.TryParse(linea.Substring(77, 15), horas) = False Then
                    error_valor = "Número de legajo inválido. Se esperaba un tipo numérico entero."
                End If

            Catch ex As Exception
                error_valor = ex.Message
            End Try

            ' This check runs only when no earlier error was found, so such rows keep their
            ' first error.
            If error_valor = "" And horas = 0 Then
                error_valor = "La cantidad de horas resultó cero."
            End If

            ' This query runs for every line. It compares against txtCodigo.Text, the same concept
            ' code the save loop below converts with CInt.
            If error_valor = "" And oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.EXISTE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, legajo, txtCodigo.Text) = True Then

                error_valor = "El registro ya está cargado."

            End If

            If error_valor = "" Then
                ' A valid employee outside the group adds neither a data row nor an error row and
                ' is not counted in reg_err.
                If oLEGAJOS_GRUPOS.EXISTE_GRUPOS(legajo, grupo) Then

                    'inserta al dataset

                    Dim DsRow As DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES.DATAGRIDRow

                    DsRow = ds.DATAGRID.NewDATAGRIDRow()
                    DsRow.REGISTRO = reg
                    DsRow.LEGAJO = legajo
                    DsRow.NOMBRE = apenom
                    ' The file stores hours in hundredths, so a field reading 850 is saved as 8.5
                    ' hours.
                    DsRow.HORAS = horas / 100

                    ds.DATAGRID.Rows.Add(DsRow)
                End If
            Else

                'inserta errores 

                Dim DsError As DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES.ERRORESRow

                DsError = ds.ERRORES.NewERRORESRow
                DsError.REGISTRO = reg
                DsError.LEGAJO = legajo
                DsError.NOMBRE = apenom
                DsError.DESCRIPCION = error_valor

                ds.ERRORES.Rows.Add(DsError)

                reg_err += 1

            End If


        Loop Until sr.EndOfStream

        sr.Close()

        Me.Cursor = Cursors.Default


        ' The error list is shown before the save confirmation, even when every line failed, and
        ' then the reader stops at the empty-grid check.
        If reg_err > 0 Then
            MessageBox.Show(reg_err & " registros resultaron inválidos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            With frmMovimientosPeriodosLiquidacionLegajosImportarTP_errores
                .ds = ds
                .ShowDialog()
                .Dispose()
            End With
        End If


        'confirma grabacion

        If ds.DATAGRID.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Assigning Nothing to a Boolean gives False.
        Dim cancelado As Boolean = Nothing

        With frmMovimientosPeriodosLiquidacionLegajosImportarTP_grabar
            .ds = ds
            .ShowDialog()
            If .CANCELADO = False Then
                cancelado = False
            Else
                cancelado = True
            End If
            .Dispose()
        End With

        If cancelado = True Then Exit Sub

        'graba las horas

        Me.Cursor = Cursors.WaitCursor

        Dim i As Integer

        i = 0

        BarraToolStripProgressBar.Visible = True
        ' The bar's maximum equals the number of rows, so the counter i reaches it exactly on the
        ' last insert.
        BarraToolStripProgressBar.Maximum = ds.DATAGRID.Rows.Count

        'actualiza BD
        Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            oConn.Open()

            Dim t As SqlClient.SqlTransaction

            t = oConn.BeginTransaction

            For Each rw As DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES.DATAGRIDRow In ds.DATAGRID

                i += 1

                ' Each insert joins the shared transaction. The concept code comes from txtCodigo,
                ' checked as numeric before the file was chosen, and every row gets the same fixed
                ' comment and the current time.
                oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.INSERT(t, ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, rw.LEGAJO, CInt(txtCodigo.Text), rw.HORAS, "HS EXTRAS SIMPLES IMPORTADO DESDE TP", Date.Now)

                BarraToolStripProgressBar.Value = i

            Next

            ' Nothing is saved until this commit; an exception in any insert leaves the
            ' transaction uncommitted, so none of the rows is saved.
            t.Commit()

        End Using

        BarraToolStripProgressBar.Value = 0
        BarraToolStripProgressBar.Visible = False

        Me.Cursor = Cursors.Default

        ' The grid is refilled only after the commit, so it shows the rows just saved.
        FillGridCantidad()

        MessageBox.Show("Los registros han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

End Class
