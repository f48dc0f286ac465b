' Copies one concept's per-employee values from a chosen source liquidation period into the period
' and concept typed on this form, with one button handler for each of the four value tables:
' cantidad, monto, incluir and valido. Each handler runs the same gate chain first: add
' permission, period not closed, period well formed, numeric code, and the concept existing. It
' then asks to confirm if the grid already has rows, opens frmBuscarLiquidacion for the source
' period and a second dialog for the source code. The copy is done in SQL Server as INSERT…SELECT,
' and the matching grid is then reloaded. Cantidad and monto only add missing employees, while
' incluir and valido delete the target rows first and copy everything.
Imports System.Data.SqlClient
Imports BrimeLin

Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies values into LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD for the target period
    ''' (txtPeriodo) and concept (txtCodigo). The source table and column come from the field chosen
    ''' in the copy dialog, so a MONTO source can fill CANTIDAD. Each rejection shows a message and
    ''' ends the handler without touching the database.
    ''' </summary>
    Private Sub cmdImportarPeriodoCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportarPeriodoCantidad.Click
        ' When the user lacks add permission the whole body is skipped and no message is shown.
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            ' A closed target liquidation may not receive rows, so this is checked before any
            ' input validation or dialog.
            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' The period text is validated here; the three GetXxxPeriodo helpers split the
                ' same text into year, month and liquidation number for the queries below.
                If Not PeriodoOk(txtPeriodo.Text) Then
                    MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtPeriodo.Focus()
                Else
                    ' IsNumeric guards the Integer.Parse on the next test so that free text shows
                    ' a message.
                    If Not IsNumeric(txtCodigo.Text) Then
                        MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCodigo.Focus()
                    Else
                        If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            txtCodigo.Focus()
                        Else
                            ' The prompt only appears when the grid already holds rows, and its
                            ' default button is No, so pressing Enter cancels. With this handler,
                            ' rows already stored for an employee survive the copy because of the
                            ' NOT EXISTS clause below.
                            If dtCantidad.Rows.Count > 0 Then
                                If MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                                    Exit Sub
                                End If
                            End If

                            ' The dialog's anio, mes and liquidacion fields become the @..._DESDE
                            ' source parameters; cancelado is read after ShowDialog returns.
                            With frmBuscarLiquidacion
                                .ShowDialog()
                                If Not .cancelado Then
                                    ' The copy dialog is prefilled with CANTIDAD and the current
                                    ' code and description, and the user may change the source
                                    ' code and the field. Its txtCampo value names both the source
                                    ' table and the source column in the SQL.
                                    With frmLegajosConceptosFijosPorConcepto_DialogoCopiar_campo
                                        .txtCampo.Text = "CANTIDAD"
                                        .txtCodigo.Text = txtCodigo.Text
                                        .txtDescripcion.Text = txtDescripcion.Text
                                        .ShowDialog()
                                        If Not .cancelado Then
                                            ' Copying is refused only when all four match: same
                                            ' code text, same year, month and liquidation, and
                                            ' field CANTIDAD. Example: same period and code but
                                            ' field MONTO passes, and each employee's MONTO is
                                            ' copied as its CANTIDAD. VB's And evaluates every
                                            ' operand before combining them.
                                            If Not (.txtCodigo.Text = txtCodigo.Text And frmBuscarLiquidacion.anio = GetAnioPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.mes = GetMesPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text) And .txtCampo.Text = "CANTIDAD") Then
                                                ' A new connection is opened for this one command
                                                ' and closed by the Using block, even if
                                                ' ExecuteNonQuery throws.
                                                Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                                                    conn.Open()
                                                    ' Builds an INSERT…SELECT from
                                                    ' LIQUIDACIONES_LEGAJOS_CONCEPTOS_<campo>, reading
                                                    ' the column named by the field. NOT EXISTS skips
                                                    ' employees that already have a row for the target
                                                    ' period and code. In its subquery the bare LEGAJO
                                                    ' resolves to alias T, and the qualified name points
                                                    ' at the outer source row. Example: source employees
                                                    ' 10, 20 and 30, with target already holding 20,
                                                    ' inserts 10 and 30 and leaves 20 unchanged.
                                                    Dim sqlComando As String = "
                           INSERT INTO 
                           LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD 
                           (
                           ANIO, 
                           MES, 
                           LIQUIDACION, 
                           LEGAJO, 
                           CODIGO, 
                           DESCRIPCION, 
                           CANTIDAD, 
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
                           " & NombreSql(.txtCampo.Text) & ", 
                           COMENTARIOS, 
                           @F_ALTA, 
                           NULL, 
                           @USUARIO 
                           FROM " & NombreSql("LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text) & " 
                           WHERE 
                           ANIO = @ANIO_DESDE AND 
                           MES = @MES_DESDE AND 
                           LIQUIDACION = @LIQUIDACION_DESDE AND 
                           CODIGO = @CODIGO_DESDE AND 
                           NOT EXISTS (SELECT * 
                                       FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD AS T 
                                       WHERE 
                                       ANIO = @ANIO AND 
                                       MES = @MES AND 
                                       LIQUIDACION = @LIQUIDACION AND 
                                       CODIGO = @CODIGO AND 
                                       LEGAJO = " & NombreSql("LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text) & ".LEGAJO)"
                                                    ' Target keys come from this form (@ANIO, @MES,
                                                    ' @LIQUIDACION, @CODIGO) and source keys from the
                                                    ' two dialogs (@..._DESDE). The same named parameter
                                                    ' is reused in the SELECT list and the NOT EXISTS
                                                    ' subquery.
                                                    Using sqlCmd As New SqlCommand(sqlComando, conn)
                                                        sqlCmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                                                        sqlCmd.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
                                                        ' Every copied row gets the client's current time as
                                                        ' F_ALTA and NULL F_MODI, marking it as newly added.
                                                        sqlCmd.Parameters.AddWithValue("@F_ALTA", Now)
                                                        sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                                                        sqlCmd.Parameters.AddWithValue("@ANIO_DESDE", frmBuscarLiquidacion.anio)
                                                        sqlCmd.Parameters.AddWithValue("@MES_DESDE", frmBuscarLiquidacion.mes)
                                                        sqlCmd.Parameters.AddWithValue("@LIQUIDACION_DESDE", frmBuscarLiquidacion.liquidacion)
                                                        ' The source code comes from the copy dialog, which
                                                        ' may differ from the target code on the form.
                                                        sqlCmd.Parameters.AddWithValue("@CODIGO_DESDE", .txtCodigo.Text)
                                                        sqlCmd.ExecuteNonQuery()
                                                    End Using
                                                    ' Reloads the cantidad grid so it shows the rows
                                                    ' just inserted.
                                                    FillGridCantidad()
                                                    MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                End Using
                                            Else
                                                MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            End If
                                        End If
                                        ' Disposes the copy dialog whether or not it was
                                        ' cancelled. With VB default form instances, the next
                                        ' access creates a fresh form.
                                        .Dispose()
                                    End With
                                End If
                                ' Disposing the period search form means the next import starts
                                ' with a new instance instead of the previous selection.
                                .Dispose()
                            End With
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the cantidad handler but targets LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO: the
    ''' same gate chain, the same add-only copy with NOT EXISTS, and the dtMonto row count for the
    ''' overwrite prompt.
    ''' </summary>
    Private Sub cmdImportarPeriodoMonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportarPeriodoMonto.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                If Not PeriodoOk(txtPeriodo.Text) Then
                    MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtPeriodo.Focus()
                Else
                    If Not IsNumeric(txtCodigo.Text) Then
                        MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCodigo.Focus()
                    Else
                        If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            txtCodigo.Focus()
                        Else
                            ' The prompt depends on the monto grid's rows only; data in the other
                            ' three grids does not trigger it.
                            If dtMonto.Rows.Count > 0 Then
                                If MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                                    Exit Sub
                                End If
                            End If

                            With frmBuscarLiquidacion
                                .ShowDialog()
                                If Not .cancelado Then
                                    With frmLegajosConceptosFijosPorConcepto_DialogoCopiar_campo
                                        ' Prefilling MONTO makes the default copy read the MONTO
                                        ' column from the MONTO table. The user may switch it, for
                                        ' example to CANTIDAD.
                                        .txtCampo.Text = "MONTO"
                                        .txtCodigo.Text = txtCodigo.Text
                                        .txtDescripcion.Text = txtDescripcion.Text
                                        .ShowDialog()
                                        If Not .cancelado Then
                                            ' Same self-copy rule as cantidad, with MONTO as the
                                            ' field that counts as "itself"; the codes are
                                            ' compared as text.
                                            If Not (.txtCodigo.Text = txtCodigo.Text And frmBuscarLiquidacion.anio = GetAnioPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.mes = GetMesPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text) And .txtCampo.Text = "MONTO") Then
                                                Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                                                    conn.Open()
                                                    ' Same INSERT…SELECT shape as the cantidad query,
                                                    ' writing the MONTO column. Employees that already
                                                    ' have a monto row for the target period and code
                                                    ' keep it.
                                                    Dim sqlComando As String = "
                           INSERT INTO 
                           LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO 
                           (
                           ANIO, 
                           MES, 
                           LIQUIDACION, 
                           LEGAJO, 
                           CODIGO, 
                           DESCRIPCION, 
                           MONTO, 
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
                           " & NombreSql(.txtCampo.Text) & ", 
                           COMENTARIOS, 
                           @F_ALTA, 
                           NULL, 
                           @USUARIO 
                           FROM " & NombreSql("LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text) & " 
                           WHERE 
                           ANIO = @ANIO_DESDE AND 
                           MES = @MES_DESDE AND 
                           LIQUIDACION = @LIQUIDACION_DESDE AND 
                           CODIGO = @CODIGO_DESDE AND 
                           NOT EXISTS (SELECT * 
                                       FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO AS T 
                                       WHERE 
                                       ANIO = @ANIO AND 
                                       MES = @MES AND 
                                       LIQUIDACION = @LIQUIDACION AND 
                                       CODIGO = @CODIGO AND 
                                       LEGAJO = " & NombreSql("LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text) & ".LEGAJO)"
                                                    Using sqlCmd As New SqlCommand(sqlComando, conn)
                                                        sqlCmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                                                        sqlCmd.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
                                                        sqlCmd.Parameters.AddWithValue("@F_ALTA", Now)
                                                        sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                                                        sqlCmd.Parameters.AddWithValue("@ANIO_DESDE", frmBuscarLiquidacion.anio)
                                                        sqlCmd.Parameters.AddWithValue("@MES_DESDE", frmBuscarLiquidacion.mes)
                                                        sqlCmd.Parameters.AddWithValue("@LIQUIDACION_DESDE", frmBuscarLiquidacion.liquidacion)
                                                        sqlCmd.Parameters.AddWithValue("@CODIGO_DESDE", .txtCodigo.Text)
                                                        sqlCmd.ExecuteNonQuery()
                                                    End Using
                                                    ' Reloads the monto grid after the insert.
                                                    FillGridMonto()
                                                    MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                End Using
                                            Else
                                                MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            End If
                                        End If
                                        .Dispose()
                                    End With
                                End If
                                .Dispose()
                            End With
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the target period's rows in LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR for this code
    ''' with a copy of a source period and code. Unlike cantidad and monto, it first deletes every
    ''' existing target row, so nothing from before survives.
    ''' </summary>
    Private Sub cmdImportarPeriodoIncluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportarPeriodoIncluir.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                If Not PeriodoOk(txtPeriodo.Text) Then
                    MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtPeriodo.Focus()
                Else
                    If Not IsNumeric(txtCodigo.Text) Then
                        MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCodigo.Focus()
                    Else
                        If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            txtCodigo.Focus()
                        Else
                            If dtIncluir.Rows.Count > 0 Then
                                If MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                                    Exit Sub
                                End If
                            End If

                            With frmBuscarLiquidacion
                                .ShowDialog()
                                If Not .cancelado Then
                                    ' This dialog only asks for the source code; there is no field
                                    ' choice, because the source table is always the INCLUIR table
                                    ' itself.
                                    With frmMovimientosPeriodosLiquidacionLegajosConceptos_DialogoCodigo
                                        .txtCodigo.Text = txtCodigo.Text
                                        .txtDescripcion.Text = txtDescripcion.Text
                                        .ShowDialog()
                                        If Not .cancelado Then
                                            ' Codes are compared after Integer.Parse, so "05" and
                                            ' "5" count as the same concept. A match together with
                                            ' the same year, month and liquidation is treated as
                                            ' copying onto itself.
                                            If Not (Integer.Parse(.txtCodigo.Text) = Integer.Parse(txtCodigo.Text) And frmBuscarLiquidacion.anio = GetAnioPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.mes = GetMesPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                                                Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                                                    conn.Open()
                                                    ' Deleting first is what gives this handler replace
                                                    ' semantics; the insert that follows has no NOT
                                                    ' EXISTS guard. Both statements run on the same open
                                                    ' connection, one after the other.
                                                    Using sqlCmd As New SqlCommand("DELETE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR" & " WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", conn)
                                                        sqlCmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                                                        sqlCmd.ExecuteNonQuery()
                                                    End Using
                                                    ' Copies each source employee's INCLUIR value and
                                                    ' COMENTARIOS under the target keys, with F_ALTA set
                                                    ' to now and F_MODI set to NULL. If the source has
                                                    ' no rows, the target ends up empty for this code.
                                                    Using sqlCmd As New SqlCommand("INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, INCLUIR, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT @ANIO, @MES, @LIQUIDACION, LEGAJO, @CODIGO, @DESCRIPCION, INCLUIR, COMENTARIOS, @F_ALTA, NULL, @USUARIO FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR" & " WHERE ANIO = @ANIO_DESDE AND MES = @MES_DESDE AND LIQUIDACION = @LIQUIDACION_DESDE AND CODIGO = @CODIGO_DESDE", conn)
                                                        sqlCmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
                                                        sqlCmd.Parameters.AddWithValue("@F_ALTA", Now)
                                                        sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                                                        sqlCmd.Parameters.AddWithValue("@ANIO_DESDE", frmBuscarLiquidacion.anio)
                                                        sqlCmd.Parameters.AddWithValue("@MES_DESDE", frmBuscarLiquidacion.mes)
                                                        sqlCmd.Parameters.AddWithValue("@LIQUIDACION_DESDE", frmBuscarLiquidacion.liquidacion)
                                                        ' The source code is parsed as an integer, so a
                                                        ' non-numeric entry in the dialog throws here.
                                                        sqlCmd.Parameters.AddWithValue("@CODIGO_DESDE", Integer.Parse(.txtCodigo.Text))
                                                        sqlCmd.ExecuteNonQuery()
                                                    End Using
                                                    ' Reloads the incluir grid so it reflects the delete
                                                    ' and the copy.
                                                    FillGridIncluir()
                                                    MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                End Using
                                            Else
                                                MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            End If
                                            .Dispose()
                                        End If
                                    End With
                                End If
                                .Dispose()
                            End With
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the incluir handler for LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO: the same
    ''' gates, the same code-only dialog, and delete-then-copy replace semantics. It compares
    ''' against the dtValido grid.
    ''' </summary>
    Private Sub cmdImportarPeriodoValido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportarPeriodoValido.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                If Not PeriodoOk(txtPeriodo.Text) Then
                    MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtPeriodo.Focus()
                Else
                    If Not IsNumeric(txtCodigo.Text) Then
                        MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCodigo.Focus()
                    Else
                        If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            txtCodigo.Focus()
                        Else
                            If dtValido.Rows.Count > 0 Then
                                If MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                                    Exit Sub
                                End If
                            End If

                            With frmBuscarLiquidacion
                                .ShowDialog()
                                If Not .cancelado Then
                                    With frmMovimientosPeriodosLiquidacionLegajosConceptos_DialogoCodigo
                                        .txtCodigo.Text = txtCodigo.Text
                                        .txtDescripcion.Text = txtDescripcion.Text
                                        .ShowDialog()
                                        If Not .cancelado Then
                                            If Not (Integer.Parse(.txtCodigo.Text) = Integer.Parse(txtCodigo.Text) And frmBuscarLiquidacion.anio = GetAnioPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.mes = GetMesPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)) Then
                                                Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                                                    conn.Open()
                                                    ' Removes all valido rows for the target period and
                                                    ' code before copying, so the result mirrors the
                                                    ' source exactly.
                                                    Using sqlCmd As New SqlCommand("DELETE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO" & " WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", conn)
                                                        sqlCmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                                                        sqlCmd.ExecuteNonQuery()
                                                    End Using
                                                    ' Copies VALIDO and COMENTARIOS per employee from
                                                    ' the source period and code, stamping F_ALTA and
                                                    ' the current user.
                                                    Using sqlCmd As New SqlCommand("INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, VALIDO, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT @ANIO, @MES, @LIQUIDACION, LEGAJO, @CODIGO, @DESCRIPCION, VALIDO, COMENTARIOS, @F_ALTA, NULL, @USUARIO FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO" & " WHERE ANIO = @ANIO_DESDE AND MES = @MES_DESDE AND LIQUIDACION = @LIQUIDACION_DESDE AND CODIGO = @CODIGO_DESDE", conn)
                                                        sqlCmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                                                        sqlCmd.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
                                                        sqlCmd.Parameters.AddWithValue("@F_ALTA", Now)
                                                        sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                                                        sqlCmd.Parameters.AddWithValue("@ANIO_DESDE", frmBuscarLiquidacion.anio)
                                                        sqlCmd.Parameters.AddWithValue("@MES_DESDE", frmBuscarLiquidacion.mes)
                                                        sqlCmd.Parameters.AddWithValue("@LIQUIDACION_DESDE", frmBuscarLiquidacion.liquidacion)
                                                        sqlCmd.Parameters.AddWithValue("@CODIGO_DESDE", Integer.Parse(.txtCodigo.Text))
                                                        sqlCmd.ExecuteNonQuery()
                                                    End Using
                                                    ' Reloads the valido grid after both statements have
                                                    ' run.
                                                    FillGridValido()
                                                    MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                End Using
                                            Else
                                                MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            End If
                                            .Dispose()
                                        End If
                                    End With
                                End If
                                .Dispose()
                            End With
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Wraps a name in SQL Server square brackets so it can be spliced into the statement as a
    ''' table or column identifier, since identifiers cannot be passed as parameters.
    ''' </summary>
    Private Shared Function NombreSql(ByVal nombre As String) As String
        ' Any closing bracket is doubled before wrapping, following T-SQL's quoted-identifier
        ' rule. Example: MONTO becomes [MONTO], and A]B becomes [A]]B].
        Return "[" & nombre.Replace("]", "]]") & "]"
    End Function

End Class
