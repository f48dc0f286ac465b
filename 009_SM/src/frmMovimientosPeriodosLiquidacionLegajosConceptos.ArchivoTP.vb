' Imports fixed-width text files of overtime hours as per-legajo quantities for the activated
' liquidation. It also copies per-legajo active concepts or amounts from another period into the
' period typed in txtPeriodo. The two readers sort each line into the DATAGRID or ERRORES table of
' one DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES instance. They hand that same dataset first
' to the errors form and then to the save-confirmation form, and insert the accepted rows inside
' one SQL transaction. The two copy handlers check permission, closed state and period format, ask
' frmBuscarLiquidacion for the source period, and run a single INSERT…SELECT. Each path ends by
' reloading its grid through FillGridCantidad, FillGridActivo or FillGridImporte.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan
Imports BrimeLin.Module1
Imports BrimeLin.oLIQUIDACIONES
Imports BrimeLin.oLEGAJOS
Imports BrimeLin.oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD
Imports BrimeLin.oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD_ACTIVO
Imports BrareTor.oBARRA
Imports BrimeLin.oLEGAJOS_GRUPOS
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports QuaneVan.oSeguridad

Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

#Region "LEER ARCHIVO TP"

    ''' <summary>
    ''' Reads a user-chosen file in which each line holds the legajo in columns 0–11, the name in
    ''' 12–61 and the 50% hours in the 15 characters from column 92. It loads them as quantities for
    ''' the concept code in txtCodigo of the activated year, month and liquidation.
    ''' </summary>
    Private Sub LeerHoras50TP()
        Dim grupo As String
        ' Group of the activated liquidation; valid lines whose legajo is outside it are dropped
        ' at the EXISTE_GRUPOS check.
        grupo = SELECT_GRUPO(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)

        Dim archivo As New OpenFileDialog
        Try
            archivo.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' Cancelling the dialog leaves FileName empty, so nothing is read or saved.
        If archivo.FileName <> "" Then

            Me.Cursor = Cursors.WaitCursor

            Dim ds As New DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES

            Dim file As New StreamReader(archivo.FileName)

            Dim reg As Integer = 0
            Dim errores As Integer = 0

            Dim linea As String = ""

            ' The loop reads before it tests EndOfStream, so an empty file still makes one pass.
            ' ReadLine returns Nothing, the Substring call throws inside the Try, and that pass
            ' becomes one error row.
            Do

                ' One-based line number stored in both tables so the user can locate the line in
                ' the file.
                reg = reg + 1

                linea = file.ReadLine

                ' Reset on every line so values from the previous line never reach this line's
                ' error row.
                Dim legajo As Integer = 0
                Dim nombre As String = ""
                Dim horas As Decimal = 0
                Dim descripcion As String = ""

                ' A line shorter than the fixed layout makes Substring throw; the catch turns that
                ' into this line's error text, so one bad line never stops the import.
                Try
                    ' TryParse leaves legajo at 0 on failure, and that 0 is what the error row
                    ' shows.
                    If Integer.TryParse(linea.Substring(0, 12).ToString.Trim, legajo) = False Then
                        descripcion = "Número de legajo inválido. Se esperaba un tipo numérico entero."
                    End If

                    ' VB's And does not short-circuit, so EXISTE is still called, with legajo 0,
                    ' after a parse failure. Only the assignment depends on descripcion being
                    ' empty, so the first failed check is the message kept.
                    If descripcion = "" And oLEGAJOS.EXISTE(legajo) = False Then
                        descripcion = "Legajo inexistente."
                    End If

                    ' The name is taken even when the legajo failed, so the error row can show it;
                    ' this needs the line to reach column 62.
                    nombre = linea.Substring(12, 50).ToString.Trim

                    ' The hours field spans columns 92–106, so a line must be at least 107
                    ' characters long. Decimal.TryParse follows the current culture.
                    If descripcion = "" And Decimal.TryParse(linea.Substring(92, 15), horas) = False Then
                        descripcion = "Número de legajo inválido. Se esperaba un tipo numérico entero."
                    End If
                Catch ex As Exception
                    ' An exception replaces any message set earlier on this line.
                    descripcion = ex.Message
                End Try

                If descripcion = "" And horas = 0 Then
                    descripcion = "La cantidad de horas resultó cero."
                End If

                ' Rejects a legajo that already has a quantity for this concept in the activated
                ' liquidation in the database. Rows accepted earlier from the same file are not
                ' consulted, so a legajo repeated in the file reaches the grid twice.
                ' txtCodigo.Text must hold an integer, since this Integer.Parse sits outside the
                ' Try.
                If descripcion = "" And oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.EXISTE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, legajo, Integer.Parse(txtCodigo.Text)) = True Then
                    descripcion = "El registro ya está cargado."
                End If

                If descripcion = "" Then
                    ' Lines that pass every check but whose legajo is not in the group go to
                    ' neither table and are not counted in errores.
                    If EXISTE_GRUPOS(legajo, grupo) = True Then
                        Dim dr As DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES.DATAGRIDRow

                        dr = ds.DATAGRID.NewDATAGRIDRow

                        dr.REGISTRO = reg
                        dr.LEGAJO = legajo
                        dr.NOMBRE = nombre
                        ' The file holds hours in hundredths: a field of 000000000000850 parses to
                        ' 850 and is stored as 8.50.
                        dr.HORAS = horas / 100
                        ds.DATAGRID.Rows.Add(dr)

                    Else

                    End If

                Else
                    ' Error rows keep the line number, legajo, name and message for the errors
                    ' form.
                    Dim dr As DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES.ERRORESRow

                    dr = ds.ERRORES.NewERRORESRow

                    dr.REGISTRO = reg
                    dr.LEGAJO = legajo
                    dr.NOMBRE = nombre
                    dr.DESCRIPCION = descripcion
                    ds.ERRORES.Rows.Add(dr)

                    errores = errores + 1

                End If

            Loop Until file.EndOfStream = True

            ' The whole file is read before anything is written; saving waits for the confirmation
            ' form.
            file.Close()

            Me.Cursor = Cursors.Default

            ' Invalid lines are shown first, through the same ds, before the user is asked to save
            ' the valid ones.
            If errores > 0 Then
                MessageBox.Show(errores & " registros resultaron inválidos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                With frmMovimientosPeriodosLiquidacionLegajosImportarTP_errores
                    .ds = ds
                    .ShowDialog()
                    .Dispose()
                End With

            End If

            ' If no line passed, the method ends here without asking to save.
            If ds.DATAGRID.Rows.Count <> 0 Then
                Dim cancelar As Boolean = False
                With frmMovimientosPeriodosLiquidacionLegajosImportarTP_grabar
                    .ds = ds
                    .ShowDialog()
                    ' CANCELADO is read into a local before Dispose so the choice survives the
                    ' form's disposal.
                    If .CANCELADO = False Then
                        cancelar = False
                    Else
                        cancelar = True
                    End If
                    .Dispose()
                End With

                If cancelar = False Then

                    Me.Cursor = Cursors.WaitCursor

                    Dim cantidad As Integer = 0

                    BarraToolStripProgressBar.Visible = True
                    ' Maximum equals the row count and Value rises by one per insert, so the bar
                    ' is full when the loop ends.
                    BarraToolStripProgressBar.Maximum = ds.DATAGRID.Rows.Count

                    ' All inserts share one connection and transaction and become visible together
                    ' at Commit. If an INSERT throws, Commit is skipped, and disposing the
                    ' connection rolls the open transaction back.
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cn.Open()

                        Dim trans As SqlTransaction
                        trans = cn.BeginTransaction

                        For Each dr As DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES.DATAGRIDRow In ds.DATAGRID.Rows
                            cantidad = cantidad + 1
                            ' Each row is stored with this fixed text and the time of its own
                            ' insert, so timestamps can differ slightly between rows.
                            oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.INSERT(trans, ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, dr.LEGAJO, Integer.Parse(txtCodigo.Text), dr.HORAS, "HORAS EXTRAS 50% IMPORTADO DESDE TP", Now)
                            BarraToolStripProgressBar.Value = cantidad
                        Next

                        trans.Commit()

                    End Using

                    BarraToolStripProgressBar.Value = 0
                    BarraToolStripProgressBar.Visible = False

                    Me.Cursor = Cursors.Default

                    ' Reloads the quantities grid so the newly saved rows appear.
                    FillGridCantidad()

                    MessageBox.Show("Los registros han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                End If

            End If


        End If


    End Sub

    ''' <summary>
    ''' Same flow as LeerHoras50TP except for the hours field and the stored text. The field is the
    ''' 15 characters from column 107, so lines need at least 122 characters.
    ''' </summary>
    Private Sub LeerHoras100TP()
        Dim grupo As String
        grupo = SELECT_GRUPO(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)

        Dim archivo As New OpenFileDialog
        Try
            archivo.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        If archivo.FileName <> "" Then

            Me.Cursor = Cursors.WaitCursor

            Dim ds As New DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES

            Dim file As New StreamReader(archivo.FileName)

            Dim reg As Integer = 0
            Dim errores As Integer = 0

            Dim linea As String = ""

            Do

                reg = reg + 1

                linea = file.ReadLine

                ' Same per-line reset as in the 50% reader; legajo stays 0 if the first field
                ' fails to parse.
                Dim legajo As Integer = 0
                Dim nombre As String = ""
                Dim horas As Decimal = 0
                Dim descripcion As String = ""

                Try
                    If Integer.TryParse(linea.Substring(0, 12).ToString.Trim, legajo) = False Then
                        descripcion = "Número de legajo inválido. Se esperaba un tipo numérico entero."
                    End If

                    If descripcion = "" And oLEGAJOS.EXISTE(legajo) = False Then
                        descripcion = "Legajo inexistente."
                    End If

                    nombre = linea.Substring(12, 50).ToString.Trim

                    ' The 50% field in columns 92–106 is not read here. A line whose 100% field is
                    ' all zeros passes this parse and is then rejected by the zero check.
                    If descripcion = "" And Decimal.TryParse(linea.Substring(107, 15), horas) = False Then
                        descripcion = "Número de legajo inválido. Se esperaba un tipo numérico entero."
                    End If
                Catch ex As Exception
                    descripcion = ex.Message
                End Try

                If descripcion = "" And horas = 0 Then
                    descripcion = "La cantidad de horas resultó cero."
                End If

                If descripcion = "" And oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.EXISTE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, legajo, Integer.Parse(txtCodigo.Text)) = True Then
                    descripcion = "El registro ya está cargado."
                End If

                If descripcion = "" Then
                    ' As in the 50% reader, legajos outside the group are dropped without an error
                    ' row.
                    If EXISTE_GRUPOS(legajo, grupo) = True Then
                        Dim dr As DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES.DATAGRIDRow

                        dr = ds.DATAGRID.NewDATAGRIDRow

                        dr.REGISTRO = reg
                        dr.LEGAJO = legajo
                        dr.NOMBRE = nombre
                        ' Same hundredths scaling as the 50% reader.
                        dr.HORAS = horas / 100
                        ds.DATAGRID.Rows.Add(dr)

                    Else

                    End If

                Else
                    Dim dr As DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES.ERRORESRow

                    dr = ds.ERRORES.NewERRORESRow

                    dr.REGISTRO = reg
                    dr.LEGAJO = legajo
                    dr.NOMBRE = nombre
                    dr.DESCRIPCION = descripcion
                    ds.ERRORES.Rows.Add(dr)

                    errores = errores + 1

                End If

            Loop Until file.EndOfStream = True

            file.Close()

            Me.Cursor = Cursors.Default

            If errores > 0 Then
                MessageBox.Show(errores & " registros resultaron inválidos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                With frmMovimientosPeriodosLiquidacionLegajosImportarTP_errores
                    .ds = ds
                    .ShowDialog()
                    .Dispose()
                End With

            End If

            If ds.DATAGRID.Rows.Count <> 0 Then
                Dim cancelar As Boolean = False
                With frmMovimientosPeriodosLiquidacionLegajosImportarTP_grabar
                    .ds = ds
                    .ShowDialog()
                    If .CANCELADO = False Then
                        cancelar = False
                    Else
                        cancelar = True
                    End If
                    .Dispose()
                End With

                If cancelar = False Then

                    Me.Cursor = Cursors.WaitCursor

                    Dim cantidad As Integer = 0

                    BarraToolStripProgressBar.Visible = True
                    BarraToolStripProgressBar.Maximum = ds.DATAGRID.Rows.Count

                    ' One transaction for the whole batch, committed only after every row has been
                    ' inserted.
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cn.Open()

                        Dim trans As SqlTransaction
                        trans = cn.BeginTransaction

                        For Each dr As DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES.DATAGRIDRow In ds.DATAGRID.Rows
                            cantidad = cantidad + 1
                            ' Only this stored text and the column read at 235 distinguish these
                            ' rows from the ones the 50% reader saves.
                            oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.INSERT(trans, ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, dr.LEGAJO, Integer.Parse(txtCodigo.Text), dr.HORAS, "HORAS EXTRAS 100% IMPORTADO DESDE TP", Now)
                            BarraToolStripProgressBar.Value = cantidad
                        Next

                        trans.Commit()

                    End Using

                    BarraToolStripProgressBar.Value = 0
                    BarraToolStripProgressBar.Visible = False

                    Me.Cursor = Cursors.Default

                    FillGridCantidad()

                    MessageBox.Show("Los registros han sido grabados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                End If

            End If


        End If


    End Sub

#End Region

    ''' <summary>
    ''' Copies the per-legajo active concepts of a period picked in frmBuscarLiquidacion into the
    ''' period typed in txtPeriodo, for legajos that have no row there yet.
    ''' </summary>
    Private Sub cmdImportarPeriodoTodo_Click(sender As Object, e As EventArgs) Handles cmdImportarPeriodoTodo.Click
        ' Without add permission the handler exits without a message of its own.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(BrimeLin.USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        ' A closed target period cannot receive copied rows.
        If oLIQUIDACIONES.SELECT_CERRADO(BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text), BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text), BrimeLin.Module1.GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else

        End If

        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPeriodo.Focus()
            Exit Sub
        End If

        ' The confirmation is asked only when dtActivo already has rows, with No as the default
        ' button.
        If dtActivo.Rows.Count > 0 Then
            If MessageBox.Show("Perderá la información actualmente guardada en el Período, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        With frmBuscarLiquidacion
            .ShowDialog()
            If .cancelado = False Then
                ' The copy runs when at least one of year, month or liquidation differs; only an
                ' exact match of all three is refused.
                If frmBuscarLiquidacion.anio <> GetAnioPeriodo(txtPeriodo.Text) Or frmBuscarLiquidacion.mes <> GetMesPeriodo(txtPeriodo.Text) Or frmBuscarLiquidacion.liquidacion <> GetLiquidacionPeriodo(txtPeriodo.Text) Then
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cn.Open()

                        Dim strInsertar As String

                        ' Inside NOT EXISTS, the unqualified ANIO, MES and LIQUIDACION bind to
                        ' alias T, while LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.LEGAJO names the
                        ' outer source row because T hides the table name. A legajo with any row
                        ' in the target is skipped entirely. Example: source legajo 10 has codes 1
                        ' and 2 and the target has legajo 10 with code 3, so nothing is copied for
                        ' 10, while a legajo absent from the target gets both rows.
                        strInsertar = "
                  INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO (
                  ANIO, 
                  MES, 
                  LIQUIDACION, 
                  LEGAJO, 
                  CODIGO, 
                  DESCRIPCION, 
                  COMENTARIOS, 
                  F_ALTA, 
                  F_MODI, 
                  USUARIO) 
                  SELECT 
                  @ANIO, 
                  @MES, 
                  @LIQUIDACION, 
                  LEGAJO, 
                  CODIGO, 
                  DESCRIPCION, 
                  COMENTARIOS, 
                  @F_ALTA, 
                  NULL, 
                  @USUARIO 
                  FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO 
                  WHERE 
                  ANIO = @ANIO_DESDE AND 
                  MES = @MES_DESDE AND 
                  LIQUIDACION = @LIQUIDACION_DESDE AND
                  NOT EXISTS (
                              SELECT * 
                              FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO AS T
                              WHERE 
                              ANIO = @ANIO AND 
                              MES = @MES AND 
                              LIQUIDACION = @LIQUIDACION AND 
                              LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.LEGAJO)"

                        ' Parameters without a suffix describe the target period from txtPeriodo,
                        ' and the _DESDE ones the source picked in the dialog. Copied rows get the
                        ' current time as F_ALTA, a NULL F_MODI and the current user.
                        Using cm As New SqlCommand(strInsertar, cn)
                            cm.Parameters.AddWithValue("@ANIO", BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text))
                            cm.Parameters.AddWithValue("@MES", BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text))
                            cm.Parameters.AddWithValue("@LIQUIDACION", BrimeLin.Module1.GetLiquidacionPeriodo(txtPeriodo.Text))
                            cm.Parameters.AddWithValue("@F_ALTA", Date.Now)
                            cm.Parameters.AddWithValue("@USUARIO", BrimeLin.Module1.USUARIO)
                            cm.Parameters.AddWithValue("@ANIO_DESDE", frmBuscarLiquidacion.anio)
                            cm.Parameters.AddWithValue("@MES_DESDE", frmBuscarLiquidacion.mes)
                            cm.Parameters.AddWithValue("@LIQUIDACION_DESDE", frmBuscarLiquidacion.liquidacion)
                            cm.ExecuteNonQuery()
                        End Using

                        ' Reloads the active-concepts grid so the copied rows show.
                        FillGridActivo()

                        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End Using
                Else
                    MessageBox.Show("No puede copiarse del período activo a si mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            ' The search form is disposed whether or not the user cancelled it.
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Same checks and copy pattern as cmdImportarPeriodoTodo_Click, applied to the amounts table,
    ''' without the confirmation about existing rows.
    ''' </summary>
    Private Sub cmdImportarPeriodoImporteTodo_Click(sender As Object, e As EventArgs) Handles cmdImportarPeriodoImporteTodo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(BrimeLin.USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        If oLIQUIDACIONES.SELECT_CERRADO(BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text), BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text), BrimeLin.Module1.GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else

        End If

        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPeriodo.Focus()
            Exit Sub
        End If

        With frmBuscarLiquidacion
            .ShowDialog()
            If .cancelado = False Then
                If frmBuscarLiquidacion.anio <> GetAnioPeriodo(txtPeriodo.Text) Or frmBuscarLiquidacion.mes <> GetMesPeriodo(txtPeriodo.Text) Or frmBuscarLiquidacion.liquidacion <> GetLiquidacionPeriodo(txtPeriodo.Text) Then

                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cn.Open()

                        Dim strInsertar As String


                        ' Copies IMPORTE unchanged. As with active concepts, the per-legajo NOT
                        ' EXISTS skips every source row of a legajo that already has any amount in
                        ' the target period.
                        strInsertar = "
                           INSERT INTO 
                           LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE 
                           (
                           ANIO, 
                           MES, 
                           LIQUIDACION, 
                           LEGAJO, 
                           CODIGO, 
                           DESCRIPCION, 
                           IMPORTE, 
                           COMENTARIOS, 
                           F_ALTA, 
                           F_MODI, 
                           USUARIO
                           ) 
                           SELECT 
                           @ANIO,
                           @MES, 
                           @LIQUIDACION,
                           LEGAJO, 
                           CODIGO, 
                           DESCRIPCION, 
                           IMPORTE, 
                           COMENTARIOS, 
                           @F_ALTA, 
                           NULL, 
                           @USUARIO 
                           FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE 
                           WHERE 
                           ANIO = @ANIO_DESDE AND 
                           MES = @MES_DESDE AND 
                           LIQUIDACION = @LIQUIDACION_DESDE AND 
                           NOT EXISTS (SELECT * 
                                       FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE AS T 
                                       WHERE 
                                       ANIO = @ANIO AND 
                                       MES = @MES AND 
                                       LIQUIDACION = @LIQUIDACION AND 
                                       LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.LEGAJO)"

                        Using cm As New SqlCommand(strInsertar, cn)
                            cm.Parameters.AddWithValue("@ANIO", BrimeLin.Module1.GetAnioPeriodo(txtPeriodo.Text))
                            cm.Parameters.AddWithValue("@MES", BrimeLin.Module1.GetMesPeriodo(txtPeriodo.Text))
                            cm.Parameters.AddWithValue("@LIQUIDACION", BrimeLin.Module1.GetLiquidacionPeriodo(txtPeriodo.Text))
                            cm.Parameters.AddWithValue("@F_ALTA", Date.Now)
                            cm.Parameters.AddWithValue("@USUARIO", BrimeLin.Module1.USUARIO)
                            cm.Parameters.AddWithValue("@ANIO_DESDE", frmBuscarLiquidacion.anio)
                            cm.Parameters.AddWithValue("@MES_DESDE", frmBuscarLiquidacion.mes)
                            cm.Parameters.AddWithValue("@LIQUIDACION_DESDE", frmBuscarLiquidacion.liquidacion)
                            cm.ExecuteNonQuery()
                        End Using

                        ' Reloads the amounts grid so the copied rows show.
                        FillGridImporte()

                        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End Using
                Else
                    MessageBox.Show("El período no puede copiarse a si mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            ' Disposed after use, cancelled or not, like the search form in the other copy
            ' handler.
            .Dispose()
        End With


    End Sub

End Class
