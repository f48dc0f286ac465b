' Copies the variable per-employee concepts of one liquidation period into the period typed in
' txtPeriodo, with one button handler each for percentage, price, quantity and amount. Each
' handler runs the same chain: a permission check, then checks that the target period is open and
' well formed, then a confirmation if the grid already holds rows. The user then picks a source
' period in the frmBuscarLiquidacion dialog, the handler rejects copying a period onto itself, and
' one INSERT ... SELECT runs against SQL Server. Last, it reloads the matching grid. The four
' handlers differ only in the table, the value column, the DataTable they inspect and the grid
' refresh they call.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan


Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

#Region "Eventos"

    ''' <summary>
    ''' Copies LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE rows from a chosen source period into the
    ''' current one. Every early exit happens before the dialog opens, so nothing is written unless
    ''' every guard passes and the user picks a different period.
    ''' </summary>
    Private Sub cmdImportarPeriodoPorcentajeTodo_Click(sender As Object, e As EventArgs) Handles cmdImportarPeriodoPorcentajeTodo.Click
        ' Without add permission on the variable-concepts-by-employee module, the handler leaves
        ' without any message of its own.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub


        ' The target period is split from txtPeriodo into year, month and liquidation number, and
        ' a closed period stops the copy before any database write.
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ' PeriodoOk validates the raw txtPeriodo text. On failure, focus returns to the box so the
        ' user can correct it.
        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPeriodo.Focus()
            Exit Sub
        End If

        ' The prompt appears only when dtPorcentaje already has rows. Button2 (No) is the default,
        ' so pressing Enter cancels. The SQL below does not delete these existing rows.
        If dtPorcentaje.Rows.Count > 0 Then
            If MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If


        ' frmAux is just another reference to the VB default instance of frmBuscarLiquidacion.
        ' That is why the code below can read anio, mes and liquidacion through either name.
        Dim frmAux As frmBuscarLiquidacion = frmBuscarLiquidacion
        frmAux.ShowDialog()

        ' cancelado reports whether the user closed the dialog without choosing. In that case the
        ' handler skips straight to disposing the dialog.
        If frmAux.cancelado = False Then
            ' Year, month and liquidation number must all match to count as the same period. For
            ' example, month 3 liquidation 1 against month 3 liquidation 2 is a different period,
            ' and the copy goes ahead.
            If frmBuscarLiquidacion.anio = GetAnioPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.mes = GetMesPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text) Then
                MessageBox.Show("El período no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' The Using block closes the connection even if the INSERT throws. Any exception
                ' is not caught here and goes up to the caller.
                Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    conn.Open()

                    Dim actualizar_sql As String
                    ' Each source row keeps LEGAJO, CODIGO, DESCRIPCION, PORCENTAJE and
                    ' COMENTARIOS, and gets the target period, a shared F_ALTA, the current
                    ' USUARIO and a NULL F_MODI. Inside NOT EXISTS, the unqualified columns bind
                    ' to the alias T, while the full table name refers to the outer source row. So
                    ' an employee who already has any percentage row in the target period is
                    ' skipped whole, for all of his codes.
                    actualizar_sql = "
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
                           CODIGO, 
                           DESCRIPCION, 
                           PORCENTAJE, 
                           COMENTARIOS, 
                           @F_ALTA, 
                           NULL, 
                           @USUARIO 
                           FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE 
                           WHERE 
                           ANIO = @ANIO_DESDE AND 
                           MES = @MES_DESDE AND 
                           LIQUIDACION = @LIQUIDACION_DESDE AND 
                           NOT EXISTS (SELECT * 
                                       FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE AS T 
                                       WHERE 
                                       ANIO = @ANIO AND 
                                       MES = @MES AND 
                                       LIQUIDACION = @LIQUIDACION AND 
                                       LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.LEGAJO)"


                    ' Plain @ANIO, @MES and @LIQUIDACION are the destination parsed from
                    ' txtPeriodo. The _DESDE parameters are the source picked in the dialog. The
                    ' same @ANIO/@MES/@LIQUIDACION values serve both the insert list and the NOT
                    ' EXISTS filter.
                    Using comm As New SqlCommand(actualizar_sql, conn)
                        comm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                        comm.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
                        comm.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(Me.txtPeriodo.Text))
                        ' Date.Now is read once per run, so every row copied in the same run gets
                        ' the same F_ALTA.
                        comm.Parameters.AddWithValue("@F_ALTA", Date.Now)
                        comm.Parameters.AddWithValue("@USUARIO", USUARIO)
                        comm.Parameters.AddWithValue("@ANIO_DESDE", frmBuscarLiquidacion.anio)
                        comm.Parameters.AddWithValue("@MES_DESDE", frmBuscarLiquidacion.mes)
                        comm.Parameters.AddWithValue("@LIQUIDACION_DESDE", frmBuscarLiquidacion.liquidacion)
                        ' The single statement inserts every eligible row or fails as a whole. The
                        ' affected-row count is ignored, so copying from an empty source period
                        ' still shows the success message.
                        comm.ExecuteNonQuery()
                    End Using

                    ' The grid is reloaded from the database so the copied rows appear next to any
                    ' rows that were already there.
                    Me.FillGridPorcentaje()

                    MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Using
            End If
        End If

        ' Disposing here runs on every path past the dialog, including cancel and same-period.
        ' With VB default instances, the next access to frmBuscarLiquidacion then builds a fresh
        ' form.
        frmAux.Dispose()
        frmAux = Nothing
    End Sub


    ''' <summary>
    ''' Same flow as the percentage copy, but for LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO, guarded by
    ''' dtPrecio and refreshed with FillGridPrecio.
    ''' </summary>
    Private Sub cmdImportarPeriodoPrecioTodo_Click(sender As Object, e As EventArgs) Handles cmdImportarPeriodoPrecioTodo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        ' A closed target period blocks the copy before the period text is validated or the dialog
        ' opens.
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPeriodo.Focus()
            Exit Sub
        End If

        ' The confirmation depends only on the rows loaded in dtPrecio, not on what the database
        ' holds for the period.
        If dtPrecio.Rows.Count > 0 Then
            If MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If


        ' The dialog is the shared default instance, so whatever anio, mes and liquidacion it
        ' holds after closing become the source period.
        Dim frmAux As frmBuscarLiquidacion = frmBuscarLiquidacion
        frmAux.ShowDialog()

        If frmAux.cancelado = False Then
            ' All three parts are compared because any one difference makes a distinct source
            ' period.
            If frmBuscarLiquidacion.anio = GetAnioPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.mes = GetMesPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text) Then
                MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' The connection lives only for this one statement and is released by Using even
                ' on error.
                Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    conn.Open()

                    Dim actualizar_sql As String
                    ' PRECIO is copied as stored. The NOT EXISTS check works per LEGAJO, so an
                    ' employee with any price row in the target period gets none from the source.
                    actualizar_sql = "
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
                           CODIGO, 
                           DESCRIPCION, 
                           PRECIO,
                           COMENTARIOS, 
                           @F_ALTA, 
                           NULL, 
                           @USUARIO 
                           FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO
                           WHERE 
                           ANIO = @ANIO_DESDE AND 
                           MES = @MES_DESDE AND 
                           LIQUIDACION = @LIQUIDACION_DESDE AND 
                           NOT EXISTS (SELECT * 
                                       FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO AS T 
                                       WHERE 
                                       ANIO = @ANIO AND 
                                       MES = @MES AND 
                                       LIQUIDACION = @LIQUIDACION AND 
                                       LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.LEGAJO)"


                    ' Target and source values are bound as parameters, so the period parts never
                    ' enter the SQL text as strings.
                    Using comm As New SqlCommand(actualizar_sql, conn)
                        comm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                        comm.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
                        comm.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(Me.txtPeriodo.Text))
                        comm.Parameters.AddWithValue("@F_ALTA", Date.Now)
                        comm.Parameters.AddWithValue("@USUARIO", USUARIO)
                        comm.Parameters.AddWithValue("@ANIO_DESDE", frmBuscarLiquidacion.anio)
                        comm.Parameters.AddWithValue("@MES_DESDE", frmBuscarLiquidacion.mes)
                        comm.Parameters.AddWithValue("@LIQUIDACION_DESDE", frmBuscarLiquidacion.liquidacion)
                        ' One round trip. A failure here skips both the grid refresh and the
                        ' success message.
                        comm.ExecuteNonQuery()
                    End Using

                    ' Re-reading through FillGridPrecio shows the merged result of old and copied
                    ' rows.
                    Me.FillGridPrecio()

                    MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Using
            End If
        End If

        ' Reached after cancel, same-period rejection or a successful copy, but not after an
        ' exception thrown above.
        frmAux.Dispose()
        frmAux = Nothing
    End Sub

    ''' <summary>
    ''' Copies LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD rows between periods, with the same guards
    ''' and per-employee skip rule as the other copy handlers.
    ''' </summary>
    Private Sub cmdImportarPeriodoCantidadTodo_Click(sender As Object, e As EventArgs) Handles cmdImportarPeriodoCantidadTodo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub


        ' The closed-period lookup uses the year, month and liquidation parsed from txtPeriodo.
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ' A malformed period returns focus to txtPeriodo for correction.
        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPeriodo.Focus()
            Exit Sub
        End If

        ' The overwrite prompt depends on dtCantidad. Answering No ends the handler before the
        ' dialog is shown.
        If dtCantidad.Rows.Count > 0 Then
            If MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If


        ' frmAux and frmBuscarLiquidacion name one object, so the values read after ShowDialog
        ' come from the form the user just closed.
        Dim frmAux As frmBuscarLiquidacion = frmBuscarLiquidacion
        frmAux.ShowDialog()

        ' Nothing is written when the dialog reports cancellation.
        If frmAux.cancelado = False Then
            ' Source and target must differ in at least one of year, month or liquidation.
            If frmBuscarLiquidacion.anio = GetAnioPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.mes = GetMesPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text) Then
                MessageBox.Show("El período no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' The connection is opened only after every guard has passed.
                Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    conn.Open()

                    Dim actualizar_sql As String
                    ' CANTIDAD moves over unchanged while the period columns are replaced by the
                    ' target's. The correlated NOT EXISTS compares only LEGAJO, so differing
                    ' CODIGO values do not let an employee's rows through.
                    actualizar_sql = "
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
                           CODIGO, 
                           DESCRIPCION, 
                           CANTIDAD,
                           COMENTARIOS, 
                           @F_ALTA, 
                           NULL, 
                           @USUARIO 
                           FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD
                           WHERE 
                           ANIO = @ANIO_DESDE AND 
                           MES = @MES_DESDE AND 
                           LIQUIDACION = @LIQUIDACION_DESDE AND 
                           NOT EXISTS (SELECT * 
                                       FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD AS T 
                                       WHERE 
                                       ANIO = @ANIO AND 
                                       MES = @MES AND 
                                       LIQUIDACION = @LIQUIDACION AND 
                                       LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.LEGAJO)"


                    ' The target period is parsed again from txtPeriodo for each parameter. The
                    ' _DESDE values come from the dialog.
                    Using comm As New SqlCommand(actualizar_sql, conn)
                        comm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                        comm.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
                        comm.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(Me.txtPeriodo.Text))
                        comm.Parameters.AddWithValue("@F_ALTA", Date.Now)
                        comm.Parameters.AddWithValue("@USUARIO", USUARIO)
                        comm.Parameters.AddWithValue("@ANIO_DESDE", frmBuscarLiquidacion.anio)
                        comm.Parameters.AddWithValue("@MES_DESDE", frmBuscarLiquidacion.mes)
                        comm.Parameters.AddWithValue("@LIQUIDACION_DESDE", frmBuscarLiquidacion.liquidacion)
                        ' The affected-row count is not checked. Zero copied rows, because of an
                        ' empty source or every employee being skipped, still ends in the success
                        ' message.
                        comm.ExecuteNonQuery()
                    End Using

                    ' The grid is refreshed from the database after the insert.
                    Me.FillGridCantidad()

                    MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Using
            End If
        End If

        ' Disposing the default instance lets the next import start with a new dialog.
        frmAux.Dispose()
        frmAux = Nothing
    End Sub

    ''' <summary>
    ''' Copies LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO rows from a selected period, guarded by dtMonto
    ''' and refreshed through FillGridMonto.
    ''' </summary>
    Private Sub cmdImportarPeriodoMontoTodo_Click(sender As Object, e As EventArgs) Handles cmdImportarPeriodoMontoTodo.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        ' A closed period stops the import with a Stop icon.
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ' An invalid period text stops the import and returns focus to the box.
        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPeriodo.Focus()
            Exit Sub
        End If

        ' The prompt appears only when amount rows are already loaded, and its default answer is
        ' No.
        If dtMonto.Rows.Count > 0 Then
            If MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' The source period is chosen in the shared frmBuscarLiquidacion default instance.
        Dim frmAux As frmBuscarLiquidacion = frmBuscarLiquidacion
        frmAux.ShowDialog()

        ' A cancelled dialog leads only to disposing the form.
        If frmAux.cancelado = False Then
            ' If source and target match in year, month and liquidation, nothing is inserted.
            If frmBuscarLiquidacion.anio = GetAnioPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.mes = GetMesPeriodo(txtPeriodo.Text) And frmBuscarLiquidacion.liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text) Then
                MessageBox.Show("El Período no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' The connection is scoped to this copy and closed by Using.
                Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    conn.Open()

                    Dim actualizar_sql As String
                    ' MONTO and the descriptive columns come from the source period. F_MODI stays
                    ' NULL on the new rows. An employee already present in the target period with
                    ' any amount row is skipped.
                    actualizar_sql = "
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
                           CODIGO, 
                           DESCRIPCION, 
                           MONTO, 
                           COMENTARIOS, 
                           @F_ALTA, 
                           NULL, 
                           @USUARIO 
                           FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO 
                           WHERE 
                           ANIO = @ANIO_DESDE AND 
                           MES = @MES_DESDE AND 
                           LIQUIDACION = @LIQUIDACION_DESDE AND 
                           NOT EXISTS (SELECT * 
                                       FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO AS T 
                                       WHERE 
                                       ANIO = @ANIO AND 
                                       MES = @MES AND 
                                       LIQUIDACION = @LIQUIDACION AND 
                                       LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.LEGAJO)"


                    ' The three target parameters appear twice in the statement, in the insert
                    ' list and in the NOT EXISTS filter, so both always refer to the same period.
                    Using comm As New SqlCommand(actualizar_sql, conn)
                        comm.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                        comm.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
                        comm.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(Me.txtPeriodo.Text))
                        comm.Parameters.AddWithValue("@F_ALTA", Date.Now)
                        comm.Parameters.AddWithValue("@USUARIO", USUARIO)
                        comm.Parameters.AddWithValue("@ANIO_DESDE", frmBuscarLiquidacion.anio)
                        comm.Parameters.AddWithValue("@MES_DESDE", frmBuscarLiquidacion.mes)
                        comm.Parameters.AddWithValue("@LIQUIDACION_DESDE", frmBuscarLiquidacion.liquidacion)
                        ' The whole copy runs as one statement.
                        comm.ExecuteNonQuery()
                    End Using

                    ' FillGridMonto reloads the amount grid so it shows the stored result.
                    Me.FillGridMonto()

                    MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Using
            End If
        End If

        ' The form is released on every normal exit once the dialog has been shown.
        frmAux.Dispose()
        frmAux = Nothing
    End Sub


#End Region

End Class
