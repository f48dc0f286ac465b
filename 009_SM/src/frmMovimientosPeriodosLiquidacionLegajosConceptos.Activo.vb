' Maintains the active per-employee concept rows in LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO for the
' period in txtPeriodo and the code in txtCodigo. It can copy them from another settlement, add
' them for a group of legajos, edit one row's comments, print them, or replace them from the
' period's receipts. GetAnioPeriodo, GetMesPeriodo and GetLiquidacionPeriodo split the period text
' into the year, month and settlement used by every query and report parameter. Writing handlers
' check permission and the closed-period flag first. Afterwards the grid behind dtActivo is
' refilled, or patched in place for a single edit.
Imports System.Data.SqlClient
Imports QuaneVan
Imports BrimeLin
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

#End Region

#Region "ACTIVO"

    ''' <summary>
    ''' Copies every legajo row of a concept from a chosen source settlement and field table into
    ''' the current period, under the code in txtCodigo. Checks run in this order: add permission,
    ''' closed period, period format, numeric code, and the code existing in CONCEPTOS. A Yes/No
    ''' warning follows only when the grid already holds rows. frmBuscarLiquidacion then picks the
    ''' source settlement, and the copy dialog picks the source code, description and field.
    ''' </summary>
    Private Sub cmdImportarPeriodoActivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportarPeriodo.Click

        'VALIDA SEGURIDAD
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        'VALIDA PERIODO CERRADO
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'VERIFICA PERIODO CORRECTO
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

        'VALIDA QUE EXISTA EL CODIGO EN CONCEPTOS
        If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        'CONFIRMA AGREGAR
        If dtActivo.Rows.Count > 0 Then
            ' Button2 makes No the default, so pressing Enter keeps the current data and leaves
            ' the handler.
            If MessageBox.Show("Perderá la información actualmente guardada, continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        With frmBuscarLiquidacion
            .ShowDialog()
            If .cancelado = False Then
                ' The dialog starts with this form's code and description, but the user may change
                ' the code. That edited code becomes @CODIGO_DESDE, while @CODIGO stays this
                ' form's own code.
                With frmLegajosConceptosFijosPorConcepto_DialogoCopiar_campo
                    .txtCodigo.Text = txtCodigo.Text
                    .txtDescripcion.Text = txtDescripcion.Text
                    .ShowDialog()

                    If .cancelado = False Then

                        ' Refuses a copy whose source code and source settlement both equal the
                        ' target. The period text is year, "/", two-digit month, "-", two-digit
                        ' settlement, so text ending "/05-02" matches mes 5 and liquidacion 2. The
                        ' chosen field is not compared, so the same code in the same period is
                        ' refused whatever table was picked.
                        If .txtCodigo.Text = txtCodigo.Text And frmBuscarLiquidacion.anio = GetAnioPeriodo(Me.txtPeriodo.Text) And frmBuscarLiquidacion.mes = GetMesPeriodo(Me.txtPeriodo.Text) And frmBuscarLiquidacion.liquidacion = GetLiquidacionPeriodo(Me.txtPeriodo.Text) Then

                            MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Else

                            Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                                cnn.Open()

                                Dim sql As String
                                Dim tabla_origen As String

                                Using cb As New SqlCommandBuilder()
                                    ' A table name cannot be a SQL parameter, so it is built from
                                    ' the field text and bracket-quoted before concatenation. For
                                    ' example, field ABC gives
                                    ' [LIQUIDACIONES_LEGAJOS_CONCEPTOS_ABC].
                                    tabla_origen = cb.QuoteIdentifier("LIQUIDACIONES_LEGAJOS_CONCEPTOS_" & .txtCampo.Text)
                                End Using

                                ' One INSERT ... SELECT copies all matching source rows. LEGAJO
                                ' and COMENTARIOS come from the source, period and CODIGO from
                                ' this form, and DESCRIPCION from the dialog, with F_MODI left
                                ' NULL. The correlated NOT EXISTS skips legajos that already hold
                                ' this code in the target period, so their existing rows stay
                                ' unchanged and a rerun adds only missing legajos.
                                sql = "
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
                        @CODIGO, 
                        @DESCRIPCION, 
                        COMENTARIOS, 
                        @F_ALTA, 
                        NULL, 
                        @USUARIO 
                        FROM " & tabla_origen & " 
                        WHERE 
                        ANIO = @ANIO_DESDE AND 
                        MES = @MES_DESDE AND 
                        LIQUIDACION = @LIQUIDACION_DESDE AND 
                        CODIGO = @CODIGO_DESDE AND 
                        NOT EXISTS (
                                    SELECT * 
                                    FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO AS T 
                                    WHERE 
                                    ANIO = @ANIO AND 
                                    MES = @MES AND 
                                    LIQUIDACION = @LIQUIDACION AND 
                                    CODIGO = @CODIGO AND 
                                    LEGAJO = " & tabla_origen & ".LEGAJO)"

                                Using cmd As New SqlCommand(sql, cnn)
                                    cmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                                    cmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                                    cmd.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                                    cmd.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                                    cmd.Parameters.AddWithValue("@DESCRIPCION", .txtDescripcion.Text)
                                    cmd.Parameters.AddWithValue("@CAMPO", .txtCampo.Text)
                                    ' Date.Now is evaluated once as a parameter, so every row
                                    ' inserted by this statement shares one F_ALTA.
                                    cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                                    cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                                    cmd.Parameters.AddWithValue("@ANIO_DESDE", frmBuscarLiquidacion.anio)
                                    cmd.Parameters.AddWithValue("@MES_DESDE", frmBuscarLiquidacion.mes)
                                    cmd.Parameters.AddWithValue("@LIQUIDACION_DESDE", frmBuscarLiquidacion.liquidacion)
                                    cmd.Parameters.AddWithValue("@CODIGO_DESDE", .txtCodigo.Text)
                                    cmd.ExecuteNonQuery()
                                End Using

                                ' No Try wraps this block, so if ExecuteNonQuery throws, the
                                ' refresh and the completion message are skipped.
                                FillGridActivo()

                                MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End Using
                        End If
                    End If

                    ' Disposing a default form instance makes the next reference create a fresh
                    ' one, so no cancelado flag or field text carries into the next run.
                    .Dispose()
                End With
            End If

            'libera el formulario de la memoria
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Shows the Crystal report of the active rows for the current period and code. Only print
    ''' permission and ValidaDatos are checked, since nothing is written.
    ''' </summary>
    Private Sub cmdImprimirActivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimirActivo.Click

        'VALIDA SEGURIDAD
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        If ValidaDatos() Then

            'CREA EL INFORME
            Dim objReporte As New crPeriodosLiquidacionLegajosConceptos_activo
            ' The report's first connection is pointed at the configured server and payroll
            ' database with SQL logon (integrated security False). Refresh and VerifyDatabase run
            ' before any parameter is set.
            objReporte.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            objReporte.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            objReporte.Refresh()
            objReporte.VerifyDatabase()

            objReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
            objReporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
            objReporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
            objReporte.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
            objReporte.SetParameterValue("CODIGO", txtCodigo.Text)

            frmReportesViewer.crv.ReportSource = objReporte
            frmReportesViewer.WindowState = FormWindowState.Maximized
            frmReportesViewer.Text = Me.Text & " - Activos"
            frmReportesViewer.Show()

        End If

    End Sub

    ''' <summary>
    ''' Edits the comments of the grid's current row. Legajo entry and legajo search are disabled in
    ''' the dialog, so only comments change. The handler needs modify permission, an open period and
    ''' ValidaDatos, and exits silently when no row is current.
    ''' </summary>
    Private Sub cmdModificarActivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarActivo.Click

        'VALIDA SEGURIDAD
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        'VALIDA PERIODO CERRADO
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not ValidaDatos() Then Exit Sub

        If IsNothing(dgActivo.CurrentRow) Then
            Exit Sub
        End If

        ' One timestamp feeds both the database update and the grid's f_modi, so both show the
        ' same value without a reload.
        Dim fecha As DateTime

        'MUESTRA DIALOGO
        With frmMovimientosPeriodosLiquidacionLegajosConceptosActivo
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgActivo.CurrentRow.Cells("dgcActivoLegajo").Value.ToString()
            .txtNombre.Text = dgActivo.CurrentRow.Cells("dgcActivoNombre").Value.ToString()
            .txtComentarios.Text = dgActivo.CurrentRow.Cells("dgcActivoComentarios").Value.ToString()
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            .ShowDialog()

            If .cancelado = False Then

                'GRABA LOS CAMBIOS
                fecha = Date.Now()

                Try
                    Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                        cnn.Open()
                        Dim trn As SqlTransaction
                        ' If anything throws before Commit, the Catch shows the message. The grid
                        ' stays untouched because the row patch comes after the commit.
                        trn = cnn.BeginTransaction()

                        oLIQUIDACIONES_LEGAJOS_CONCEPTOS.UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(trn, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), .txtComentarios.Text, fecha)

                        trn.Commit()
                    End Using

                    Dim row As DataRow
                    ' Rows.Find searches by primary key, so dtActivo needs a key matching the
                    ' single legajo value passed here. The row is patched in place rather than
                    ' reloading the grid.
                    row = dtActivo.Rows.Find(dgActivo.CurrentRow.Cells("dgcActivoLegajo").Value)
                    row.Item("nombre") = .txtNombre.Text
                    row.Item("comentarios") = .txtComentarios.Text
                    row.Item("f_modi") = fecha

                    MuestraTotalesActivo()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            ' Close and Dispose make the next edit get a new dialog, with txtLegajo and
            ' cmdBuscarLegajo enabled again.
            .Close()
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Adds this concept for each legajo of a chosen group, using comments from a second dialog.
    ''' Existing rows are never replaced: each legajo is checked first and counted as either
    ''' recorded or rejected.
    ''' </summary>
    Private Sub cmdAgregarGrupoActivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregarGrupoActivo.Click

        'VALIDA SEGURIDAD
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        'VALIDA PERIODO CERRADO
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'VERIFICA PERIODO CORRECTO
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

        'ABRE EL DIALOGO DE GRUPOS
        With frmBuscarGrupoLegajos1
            .ShowDialog()
            If .cancelado = False Then
                ' The group's legajos are read from dtLegajos here. The group dialog itself is
                ' disposed only after the loop, at the end of the outer With.
                Dim dt As DataTable = .dtLegajos

                'ABRE EL DIALOGO
                With frmMovimientosPeriodosLiquidacionLegajos_Agregar_grupo_activo
                    .ShowDialog()

                    If .cancelado = False Then

                        Me.Cursor = Cursors.WaitCursor

                        Dim pregunta As Boolean = True
                        Dim contador1, contador2 As Integer

                        contador1 = 0
                        contador2 = 0
                        'RECORRE EL GRUPO
                        For Each row As DataRow In dt.Rows

                            ' For example, a group of 8 where 3 already hold this code in the
                            ' period inserts 5 rows and reports 5 recorded and 3 rejected.
                            If oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row.Item("legajo")), Integer.Parse(txtCodigo.Text)) = False Then

                                ' Each insert opens its own connection and commits its own
                                ' transaction. Rows committed before an exception therefore stay
                                ' in the table.
                                Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                                    cnn.Open()
                                    Dim trn As SqlTransaction
                                    trn = cnn.BeginTransaction()
                                    oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(trn, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row.Item("legajo")), Integer.Parse(txtCodigo.Text), .txtComentarios.Text, Date.Now)
                                    trn.Commit()
                                End Using

                                contador1 = contador1 + 1

                            Else

                                contador2 = contador2 + 1

                                If pregunta = True Then
                                    ' Answering No only stops the prompts by clearing pregunta;
                                    ' later duplicates are still counted in contador2.
                                    If MessageBox.Show("El legajo " & row.Item("legajo").ToString & " - " & oLEGAJOS.SELECT_NOMBRE(CLng(row.Item("legajo"))) & " está duplicado." & vbCrLf & vbCrLf & "Desea recibir esta notificación en los demás casos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                        pregunta = False
                                    End If
                                End If

                            End If

                        Next

                        FillGridActivo()
                        Me.Cursor = Cursors.Default
                        MessageBox.Show("Proceso concluído." & vbCrLf & vbCrLf & contador1 & " registros ha sido grabados" & vbCrLf & contador2 & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                    .Dispose()
                End With
            End If

            'libera el formulario de la memoria
            .Dispose()

        End With

    End Sub

#End Region

#Region "Periodo"

    ''' <summary>
    ''' The chosen settlement is written back as year, "/", two-digit month, "-", two-digit
    ''' settlement. For example, month 7 and settlement 1 give "/07-01" after the year.
    ''' </summary>
    Private Sub cmdBuscarPeriodo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarPeriodo.Click

        'MUESTRA UN DIALOGO PARA BUSCAR EL PERIODO
        With frmBuscarLiquidacion
            .periodo_cerrado = False
            .ShowDialog()
            If .cancelado = False Then
                txtPeriodo.Text = .anio.ToString() & "/" & Format(.mes, "00") & "-" & Format(.liquidacion, "00")
                txtPeriodo.Focus()
                ' TAB moves focus off txtPeriodo, which raises txtPeriodo_LostFocus and loads the
                ' period as if it had been typed.
                SendKeys.Send("{TAB}")
            End If

            'libera el formulario de la memoria
            .Dispose()

        End With

    End Sub

    Private Sub txtPeriodo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus

        txtPeriodo.SelectAll()

    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress

        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)

    End Sub

    Private Sub txtPeriodo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus

        ' Any change of period clears the code, the grid and periodo_mostrado, which is set again only
        ' when the period is valid, so an invalid entry is checked again on every leave.
        If txtPeriodo.Text <> periodo_mostrado Then
            txtCodigo.Text = ""
            txtDescripcion.Text = ""
            codigo_mostrado = ""
            txtDescripcion_periodo.Text = ""
            Limpiar()
            periodo_mostrado = ""

            If PeriodoOk(txtPeriodo.Text) Then
                txtDescripcion_periodo.Text = oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                ' Runs with txtCodigo already emptied above. periodo_mostrado is set only after it
                ' returns.
                txtCodigo_LostFocus(sender, e)
                periodo_mostrado = txtPeriodo.Text
            End If

        End If

    End Sub

#End Region

#Region "RECIBOS"

    ''' <summary>
    ''' Replaces the period's active rows with the concepts on the period's receipts, for each
    ''' concept type the user checks. Besides permission, an open period and a valid format,
    ''' txtDescripcion_periodo must be filled, which txtPeriodo_LostFocus does only for a valid
    ''' period. txtCodigo plays no part here.
    ''' </summary>
    Private Sub cmdImportarActivoRecibo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportarRecibosActivo.Click

        'VALIDA SEGURIDAD
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then Exit Sub

        'VALIDA PERIODO CERRADO
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'VALIDA PERIODO CORRECTO
        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPeriodo.Focus()
            Exit Sub
        End If

        'VALIDA PERIODO
        If txtDescripcion_periodo.Text = "" Then
            MessageBox.Show("No indicó el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If

        Dim array_tipos As New List(Of Integer)
        With frmPeriodosLiquidacionLegajosConceptos_tipos_concepto

            .ShowDialog()

            Dim salio As Boolean

            If .cancelado = False Then
                salio = False
                For Each item As ListViewItem In .ListView1.CheckedItems
                    ' The type is the list position plus one, so checking the second and fourth
                    ' items gives types 2 and 4. The list order must therefore match the TIPO
                    ' values in CONCEPTOS.
                    array_tipos.Add(item.Index + 1)
                Next
            Else
                salio = True
            End If

            .Dispose()

            If salio = False Then

                If MessageBox.Show("Este proceso reemplaza los registros cargados con anterioridad." & vbCrLf & vbCrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then

                    ' One connection and one transaction, committed after the loop, cover every
                    ' checked type. If nothing was checked, an empty transaction is committed.
                    Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER())
                        cnn.Open()

                        Dim trn As SqlTransaction
                        trn = cnn.BeginTransaction()
                        Dim sql As String

                        ' For each type, the delete removes this period's active rows whose code
                        ' has that type in CONCEPTOS, for every legajo and code. The receipts'
                        ' rows of that type are then copied in.
                        For Each item As Integer In array_tipos

                            'borra los registros cargados con anterioridad
                            Using cmd As New SqlCommand("DELETE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND EXISTS (SELECT * FROM CONCEPTOS WHERE CODIGO =  LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.CODIGO AND TIPO = " & item & ")", trn.Connection, trn)
                                cmd.ExecuteNonQuery()
                            End Using

                            ' Copied rows keep the receipt's period, LEGAJO, CODIGO and
                            ' DESCRIPCION, and get the fixed comment "Importado desde recibo".
                            ' F_ALTA is today's date as a yyyyMMdd literal, with no time of day.
                            sql = "INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO " & _
                            "(ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, COMENTARIOS, F_ALTA, USUARIO) " & _
                            "SELECT ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, 'Importado desde recibo', '" & Format(Date.Today, "yyyyMMdd") & "', @USUARIO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND TIPO = " & item

                            'copia los conceptos de los recibos del período
                            Using cmd As New SqlCommand(sql, trn.Connection, trn)
                                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                                cmd.ExecuteNonQuery()
                            End Using

                        Next


                        trn.Commit()

                    End Using

                    ' Clearing codigo_mostrado before txtCodigo_LostFocus follows the pattern in
                    ' txtPeriodo_LostFocus, where a stored value that differs from the text leads
                    ' to a reload. Here it runs only after the commit.
                    codigo_mostrado = ""
                    txtCodigo_LostFocus(sender, e)

                End If

            End If

        End With

    End Sub

#End Region

End Class
