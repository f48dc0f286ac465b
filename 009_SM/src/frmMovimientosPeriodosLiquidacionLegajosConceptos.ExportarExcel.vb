' Adds export-to-Excel buttons and copy-from-another-period buttons to the
' variable-concepts-per-legajo form. Each export handler checks the user's print permission,
' refuses an empty table, and passes a titled DataTable with its grid to ExportarExcel. Each
' import handler checks the user's add permission, that the target period is open and well formed,
' and that the concept code exists. It then asks for a source liquidation through
' frmBuscarLiquidacion and for a source field and code through
' frmLegajosConceptosFijosPorConcepto_DialogoCopiar_campo. One INSERT ... SELECT copies per-legajo
' values into the target table, and the matching FillGrid method reloads the grid. The liquidation
' dialog must be shown first, because the insert reads its anio, mes and liquidacion after the
' field dialog closes.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports BrimeLin
Imports LansaLin
Imports QuaneVan
Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports the percentage table. All six export handlers follow the same steps: permission
    ''' check, empty check, then one ExportarExcel call that differs only in the title prefix, the
    ''' DataTable and the grid.
    ''' </summary>
    Private Sub cmdExportarExcelPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdExportarExcelPorcentaje.Click
        '****************************************************************************
        'CONTROLO SEGURIDAD
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If
        '****************************************************************************
        'PROCESO
        If dtPorcentaje.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The title joins the tab name, the concept code and its description, so code 105 with
        ' description "HORAS EXTRA" gives "PORCENTAJE 105 - HORAS EXTRA". Both the DataTable and
        ' its grid are passed so ExportarExcel can use either one.
        ExportarExcel("PORCENTAJE " & txtCodigo.Text & " - " & txtDescripcion.Text, dtPorcentaje, dgPorcentaje)
        '****************************************************************************
    End Sub
    ''' <summary>
    ''' Exports the price table. It uses the same permission and empty-table rules as the percentage
    ''' export, and only the PRECIO prefix, dtPrecio and dgPrecio differ.
    ''' </summary>
    Private Sub cmdExportarExcelPrecio_Click(sender As Object, e As EventArgs) Handles cmdExportarExcelPrecio.Click
        '****************************************************************************
        'CONTROLO SEGURIDAD
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If
        '****************************************************************************
        'PROCESO
        If dtPrecio.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Builds the title from the current text of txtCodigo and txtDescripcion. If the user
        ' edited those boxes after loading the grid, the title follows the boxes and not the
        ' loaded data.
        ExportarExcel("PRECIO " & txtCodigo.Text & " - " & txtDescripcion.Text, dtPrecio, dgPrecio)
        '****************************************************************************
    End Sub
    ''' <summary>
    ''' Exports the quantity table with the same checks as the handlers above, using dtCantidad,
    ''' dgCantidad and the CANTIDAD title prefix.
    ''' </summary>
    Private Sub cmdExportarExcelCantidad_Click(sender As Object, e As EventArgs) Handles cmdExportarExcelCantidad.Click
        '****************************************************************************
        'CONTROLO SEGURIDAD
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If
        '****************************************************************************
        'PROCESO
        If dtCantidad.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ExportarExcel("CANTIDAD " & txtCodigo.Text & " - " & txtDescripcion.Text, dtCantidad, dgCantidad)
        '****************************************************************************
    End Sub
    ''' <summary>
    ''' Exports the amount table with the same checks as the handlers above, using dtMonto, dgMonto
    ''' and the MONTO title prefix.
    ''' </summary>
    Private Sub cmdExportarExcelMonto_Click(sender As Object, e As EventArgs) Handles cmdExportarExcelMonto.Click
        '****************************************************************************
        'CONTROLO SEGURIDAD
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If
        '****************************************************************************
        'PROCESO
        If dtMonto.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ExportarExcel("MONTO " & txtCodigo.Text & " - " & txtDescripcion.Text, dtMonto, dgMonto)
        '****************************************************************************
    End Sub
    ''' <summary>
    ''' Exports the INCLUIR table with the same checks as the handlers above, using dtIncluir,
    ''' dgIncluir and the INCLUIR title prefix.
    ''' </summary>
    Private Sub cmdExportarExcelIncluir_Click(sender As Object, e As EventArgs) Handles cmdExportarExcelIncluir.Click
        '****************************************************************************
        'CONTROLO SEGURIDAD
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If
        '****************************************************************************
        'PROCESO
        If dtIncluir.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ExportarExcel("INCLUIR " & txtCodigo.Text & " - " & txtDescripcion.Text, dtIncluir, dgIncluir)
        '****************************************************************************
    End Sub
    ''' <summary>
    ''' Exports the VALIDO table with the same checks as the handlers above, using dtValido,
    ''' dgValido and the VALIDO title prefix.
    ''' </summary>
    Private Sub cmdExportarExcelValido_Click(sender As Object, e As EventArgs) Handles cmdExportarExcelValido.Click
        '****************************************************************************
        'CONTROLO SEGURIDAD
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If
        '****************************************************************************
        'PROCESO
        If dtValido.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' This is the last export handler. Adding a new tab means copying this pattern with its
        ' own DataTable, grid and title prefix.
        ExportarExcel("VALIDO " & txtCodigo.Text & " - " & txtDescripcion.Text, dtValido, dgValido)
        '****************************************************************************
    End Sub

    '*******************************************************************************

    Private Sub cmdImportarPeriodoImporte_Click(sender As Object, e As EventArgs) Handles cmdImportarPeriodoImporte.Click
        '****************************************************************************
        'CONTROLO SEGURIDAD
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            ' Copies per-legajo values from another liquidation into the IMPORTE table for the
            ' period in txtPeriodo. Copying needs the add permission instead of the print
            ' permission used by the exports. Unlike the percentage and price handlers, this one
            ' asks no confirmation when the target table already has rows.
            Exit Sub
        End If
        '****************************************************************************
        'PROCESO
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' A malformed period returns focus to txtPeriodo so the user can correct it before
        ' pressing the button again.
        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPeriodo.Focus()
            Exit Sub
        End If
        ' IsNumeric must pass before Integer.Parse runs on the next check, so non-numeric text
        ' such as "A1" stops here instead of reaching the parse.
        If IsNumeric(txtCodigo.Text) = False Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        ' The concept must exist in the concepts catalogue before anything is copied under its
        ' code into the target period.
        If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' The first dialog picks the source liquidation. Its anio, mes and liquidacion members are
        ' read after the second dialog closes, so they must still hold the chosen values then.
        With frmBuscarLiquidacion
            .ShowDialog()
            If .cancelado = False Then
                ' The field dialog is pre-filled with IMPORTE and the current code and
                ' description. The user may change the code and field to copy from another concept
                ' or from another kind of value.
                With frmLegajosConceptosFijosPorConcepto_DialogoCopiar_campo
                    .txtCampo.Text = "IMPORTE"
                    .txtCodigo.Text = txtCodigo.Text
                    .txtDescripcion.Text = txtDescripcion.Text
                    .ShowDialog()
                    If .cancelado = False Then
                        ' Rejects a copy whose source and target are the same rows: same code,
                        ' same year, month and liquidation, and the IMPORTE field. For example,
                        ' code 105 in the current period with field IMPORTE is refused. Code 105
                        ' with field CANTIDAD in the same period is allowed. And does not
                        ' short-circuit, so all five comparisons are evaluated.
                        If (.txtCodigo.Text = txtCodigo.Text) And (frmBuscarLiquidacion.anio = GetAnioPeriodo(txtPeriodo.Text)) And (frmBuscarLiquidacion.mes = GetMesPeriodo(txtPeriodo.Text)) And (frmBuscarLiquidacion.liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)) And (.txtCampo.Text = "IMPORTE") Then
                            MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ElseIf Regex.IsMatch(.txtCampo.Text, "^[A-Za-z_][A-Za-z0-9_]*$") = False Then
                            MessageBox.Show("Campo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            ' The connection is opened only after both dialogs are confirmed and
                            ' validated. A cancel at either dialog leaves the database untouched.
                            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                                cn.Open()

                                ' The field text names both the source table,
                                ' LIQUIDACIONES_LEGAJOS_CONCEPTOS_ plus the field, and the column
                                ' read from it. With field CANTIDAD, each legajo's CANTIDAD from
                                ' the CANTIDAD table becomes its IMPORTE. NOT EXISTS skips legajos
                                ' that already have a row for this code and target period. If the
                                ' source holds legajos 10, 20 and 30 and the target already has
                                ' 20, only 10 and 30 are inserted, and 20 keeps its value.
                                ' COMENTARIOS is copied as is, F_MODI starts as NULL, and F_ALTA
                                ' and USUARIO record this run.
                                Dim SQL As String = "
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
                           @CODIGO, 
                           @DESCRIPCION, 
                           " & .txtCampo.Text & ", 
                           COMENTARIOS, 
                           @F_ALTA, 
                           NULL, 
                           @USUARIO 
                           FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text & " 
                           WHERE 
                           ANIO = @ANIO_DESDE AND 
                           MES = @MES_DESDE AND 
                           LIQUIDACION = @LIQUIDACION_DESDE AND 
                           CODIGO = @CODIGO_DESDE AND 
                           NOT EXISTS (SELECT * 
                                       FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE AS T 
                                       WHERE 
                                       ANIO = @ANIO AND 
                                       MES = @MES AND 
                                       LIQUIDACION = @LIQUIDACION AND 
                                       CODIGO = @CODIGO AND 
                                       LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text & ".LEGAJO)"
                                ' The target parameters come from txtPeriodo and the current code.
                                ' The _DESDE parameters come from the liquidation dialog and from
                                ' the code typed in the field dialog, which may differ from the
                                ' current one.
                                Using cm As New SqlCommand(SQL, cn)
                                    cm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                                    cm.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                                    cm.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                                    cm.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                                    cm.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
                                    ' All inserted rows share one Date.Now taken when the command
                                    ' is built, so rows from one copy carry the same F_ALTA.
                                    cm.Parameters.AddWithValue("@F_ALTA", Date.Now)
                                    cm.Parameters.AddWithValue("@USUARIO", USUARIO)
                                    cm.Parameters.AddWithValue("@ANIO_DESDE", frmBuscarLiquidacion.anio)
                                    cm.Parameters.AddWithValue("@MES_DESDE", frmBuscarLiquidacion.mes)
                                    cm.Parameters.AddWithValue("@LIQUIDACION_DESDE", frmBuscarLiquidacion.liquidacion)
                                    cm.Parameters.AddWithValue("@CODIGO_DESDE", .txtCodigo.Text)
                                    ' The number of rows affected is not read. A source with no
                                    ' matching rows still reaches the completion message, with
                                    ' nothing inserted.
                                    cm.ExecuteNonQuery()
                                End Using

                                ' The grid is reloaded from the database, so it shows both the
                                ' copied rows and any rows kept by the NOT EXISTS filter.
                                FillGridImporte()

                                MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End Using
                        End If
                    End If

                    ' The field dialog is disposed only when the liquidation dialog was confirmed,
                    ' because it is opened only in that case.
                    .Dispose()
                End With
            End If

            ' The liquidation dialog is disposed whether or not it was cancelled. Its values were
            ' already used by the insert above.
            .Dispose()
        End With
        '****************************************************************************
    End Sub
    ''' <summary>
    ''' Copies per-legajo values from another liquidation into the PORCENTAJE table. It runs the
    ''' same checks, dialogs and INSERT ... SELECT as the IMPORTE handler, but the target table and
    ''' column are PORCENTAJE.
    ''' </summary>
    Private Sub cmdImportarPeriodoPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdImportarPeriodoPorcentaje.Click
        '****************************************************************************
        'CONTROLO SEGURIDAD
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If
        '****************************************************************************
        'PROCESO
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPeriodo.Focus()
            Exit Sub
        End If
        If IsNumeric(txtCodigo.Text) = False Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' The confirmation appears only when the percentage grid already has loaded rows, and No
        ' is the default button. The insert that follows adds rows only for legajos not yet in the
        ' target period and does not remove existing ones.
        If dtPorcentaje.Rows.Count > 0 Then
            If MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        End If

        With frmBuscarLiquidacion
            .ShowDialog()
            If .cancelado = False Then
                With frmLegajosConceptosFijosPorConcepto_DialogoCopiar_campo
                    ' PORCENTAJE is the default field, so accepting the dialog unchanged copies
                    ' percentages from the same concept in the chosen liquidation.
                    .txtCampo.Text = "PORCENTAJE"
                    .txtCodigo.Text = txtCodigo.Text
                    .txtDescripcion.Text = txtDescripcion.Text
                    .ShowDialog()
                    If .cancelado = False Then
                        ' The self-copy test compares the field with PORCENTAJE, the target of
                        ' this handler. Copying PRECIO into PORCENTAJE for the same code and
                        ' period is therefore allowed.
                        If (.txtCodigo.Text = txtCodigo.Text) And (frmBuscarLiquidacion.anio = GetAnioPeriodo(txtPeriodo.Text)) And (frmBuscarLiquidacion.mes = GetMesPeriodo(txtPeriodo.Text)) And (frmBuscarLiquidacion.liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)) And (.txtCampo.Text = "PORCENTAJE") Then
                            MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ElseIf Regex.IsMatch(.txtCampo.Text, "^[A-Za-z_][A-Za-z0-9_]*$") = False Then
                            MessageBox.Show("Campo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                                cn.Open()

                                ' The source column is inserted into the PORCENTAJE column.
                                ' Whatever field is chosen, its values must be convertible to that
                                ' column's type, or ExecuteNonQuery raises an error and nothing is
                                ' refreshed.
                                Dim SQL As String = "
                           INSERT INTO 
                           LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE 
                           (
                           ANIO, 
                           MES, 
                           LIQUIDACION, 
                           LEGAJO, 
                           CODIGO, 
                           DESCRIPCION, 
                           PORCENTAJE, 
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
                           @CODIGO, 
                           @DESCRIPCION, 
                           " & .txtCampo.Text & ", 
                           COMENTARIOS, 
                           @F_ALTA, 
                           NULL, 
                           @USUARIO 
                           FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text & " 
                           WHERE 
                           ANIO = @ANIO_DESDE AND 
                           MES = @MES_DESDE AND 
                           LIQUIDACION = @LIQUIDACION_DESDE AND 
                           CODIGO = @CODIGO_DESDE AND 
                           NOT EXISTS (SELECT * 
                                       FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE AS T 
                                       WHERE 
                                       ANIO = @ANIO AND 
                                       MES = @MES AND 
                                       LIQUIDACION = @LIQUIDACION AND 
                                       CODIGO = @CODIGO AND 
                                       LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text & ".LEGAJO)"
                                ' The parameters are bound in the same way as in the IMPORTE copy:
                                ' target values from txtPeriodo and the current code, source
                                ' values from the two dialogs.
                                Using cm As New SqlCommand(SQL, cn)
                                    cm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                                    cm.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                                    cm.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                                    cm.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                                    cm.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
                                    cm.Parameters.AddWithValue("@F_ALTA", Date.Now)
                                    cm.Parameters.AddWithValue("@USUARIO", USUARIO)
                                    cm.Parameters.AddWithValue("@ANIO_DESDE", frmBuscarLiquidacion.anio)
                                    cm.Parameters.AddWithValue("@MES_DESDE", frmBuscarLiquidacion.mes)
                                    cm.Parameters.AddWithValue("@LIQUIDACION_DESDE", frmBuscarLiquidacion.liquidacion)
                                    cm.Parameters.AddWithValue("@CODIGO_DESDE", .txtCodigo.Text)
                                    cm.ExecuteNonQuery()
                                End Using

                                ' Reloads only the percentage grid. The other tabs stay as they
                                ' were, because the insert writes only to the PORCENTAJE table.
                                FillGridPorcentaje()

                                MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End Using
                        End If
                    End If

                    ' The field dialog is disposed inside the confirmed-liquidation branch,
                    ' matching where it was shown.
                    .Dispose()
                End With
            End If

            ' The liquidation dialog is disposed on both its confirmed and cancelled paths.
            .Dispose()
        End With
        '****************************************************************************
    End Sub
    ''' <summary>
    ''' Copies per-legajo values from another liquidation into the PRECIO table. It mirrors the
    ''' percentage handler, including the confirmation when the price grid already holds rows.
    ''' </summary>
    Private Sub cmdImportarPeriodoPrecio_Click(sender As Object, e As EventArgs) Handles cmdImportarPeriodoPrecio.Click
        '****************************************************************************
        'CONTROLO SEGURIDAD
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If
        '****************************************************************************
        'PROCESO
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPeriodo.Focus()
            Exit Sub
        End If
        If IsNumeric(txtCodigo.Text) = False Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' Counts the rows in dtPrecio, which FillGridPrecio loads. The prompt therefore reflects
        ' what the price tab currently shows.
        If dtPrecio.Rows.Count > 0 Then
            If MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        End If

        With frmBuscarLiquidacion
            .ShowDialog()
            If .cancelado = False Then
                With frmLegajosConceptosFijosPorConcepto_DialogoCopiar_campo
                    ' PRECIO is the default field, so the default source is the price table of the
                    ' same concept in the chosen liquidation.
                    .txtCampo.Text = "PRECIO"
                    .txtCodigo.Text = txtCodigo.Text
                    .txtDescripcion.Text = txtDescripcion.Text
                    .ShowDialog()
                    If .cancelado = False Then
                        ' A copy is refused only when code, year, month, liquidation and field all
                        ' match the target. Changing any one of them, such as picking a different
                        ' liquidation, lets it through.
                        If (.txtCodigo.Text = txtCodigo.Text) And (frmBuscarLiquidacion.anio = GetAnioPeriodo(txtPeriodo.Text)) And (frmBuscarLiquidacion.mes = GetMesPeriodo(txtPeriodo.Text)) And (frmBuscarLiquidacion.liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)) And (.txtCampo.Text = "PRECIO") Then
                            MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ElseIf Regex.IsMatch(.txtCampo.Text, "^[A-Za-z_][A-Za-z0-9_]*$") = False Then
                            MessageBox.Show("Campo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                                cn.Open()

                                ' The same INSERT ... SELECT shape writes into the PRECIO column.
                                ' Target legajos that already have a price row for this code and
                                ' period are left unchanged.
                                Dim SQL As String = "
                           INSERT INTO 
                           LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO 
                           (
                           ANIO, 
                           MES, 
                           LIQUIDACION, 
                           LEGAJO, 
                           CODIGO, 
                           DESCRIPCION, 
                           PRECIO, 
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
                           @CODIGO, 
                           @DESCRIPCION, 
                           " & .txtCampo.Text & ", 
                           COMENTARIOS, 
                           @F_ALTA, 
                           NULL, 
                           @USUARIO 
                           FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text & " 
                           WHERE 
                           ANIO = @ANIO_DESDE AND 
                           MES = @MES_DESDE AND 
                           LIQUIDACION = @LIQUIDACION_DESDE AND 
                           CODIGO = @CODIGO_DESDE AND 
                           NOT EXISTS (SELECT * 
                                       FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO AS T 
                                       WHERE 
                                       ANIO = @ANIO AND 
                                       MES = @MES AND 
                                       LIQUIDACION = @LIQUIDACION AND 
                                       CODIGO = @CODIGO AND 
                                       LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text & ".LEGAJO)"
                                ' @CODIGO and @CODIGO_DESDE are bound as text from the text boxes,
                                ' while the period parts come from the parsing helpers and the
                                ' dialog members.
                                Using cm As New SqlCommand(SQL, cn)
                                    cm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                                    cm.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                                    cm.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                                    cm.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                                    cm.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
                                    cm.Parameters.AddWithValue("@F_ALTA", Date.Now)
                                    cm.Parameters.AddWithValue("@USUARIO", USUARIO)
                                    cm.Parameters.AddWithValue("@ANIO_DESDE", frmBuscarLiquidacion.anio)
                                    cm.Parameters.AddWithValue("@MES_DESDE", frmBuscarLiquidacion.mes)
                                    cm.Parameters.AddWithValue("@LIQUIDACION_DESDE", frmBuscarLiquidacion.liquidacion)
                                    cm.Parameters.AddWithValue("@CODIGO_DESDE", .txtCodigo.Text)
                                    cm.ExecuteNonQuery()
                                End Using

                                ' Refreshes only the price grid after the insert so the copied
                                ' prices appear at once.
                                FillGridPrecio()

                                MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End Using
                        End If
                    End If

                    ' The field dialog is disposed before the liquidation dialog, the reverse of
                    ' the order in which they were shown.
                    .Dispose()
                End With
            End If

            ' The liquidation dialog is disposed last, after every read of its anio, mes and
            ' liquidacion members has finished.
            .Dispose()
        End With
        '****************************************************************************
    End Sub

End Class
