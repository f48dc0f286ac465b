' Collects search filters for pay receipts and turns them into a SQL condition over
' LIQUIDACIONES_RECIBOS, exposed in SQL_WHERE, with CANCELADO telling the caller whether the user
' accepted. Load fills the revista-situation and condition combo boxes from the database. Accept
' validates the liquidation period, appends one condition per filled filter, clears CANCELADO and
' hides the form. Cancel sets CANCELADO and hides it. Because the form hides instead of closing,
' the caller can still read both fields afterwards. Lookup buttons and F3 open search dialogs that
' fill the code boxes, and KeyPress handlers restrict typing through KeyPressed.
Imports BrimeLin.Module1
Imports BrimeLin.modCATEGORIAS
Imports BrimeLin.oBUSCAR_CATEGORIA
Imports Fenix_Mensajes_Pantalla.oMessageBox
Imports BrimeLin.oBUSCAR_LEGAJO
Imports BrimeLin.oBUSCAR_CODIGO_AREA
Imports BrimeLin.oLIQUIDACIONES
Imports SM.MELRILIA_LIQUIDACIONES

Public Class frmSJ_Buscar_recibo1

    ''' <summary>
    ''' Starts True, so the form reads as cancelled unless cmdAceptar_Click finishes building the
    ''' filter and sets it False.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Holds condition text without the WHERE keyword. Each accept resets it to "1 = 1", so every
    ''' filter can be appended uniformly as " AND ...".
    ''' </summary>
    Public SQL_WHERE As String

    'FUNCION: [Sub] [Private] frmBuscarLegajos1_Load
    Private Sub frmBuscarLegajos1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'DISHABILITA PERIODO
        If txtLiquidacion.Enabled = False Then cmdBuscarPeriodo.Enabled = False

        ' Builds the display text as "code - description"; for example, code 3 shows as "3 - "
        ' followed by its description.
        Using oAdaptador As New SqlClient.SqlDataAdapter("SELECT CODIGO, LTRIM(STR(CODIGO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM SITUACIONES_REVISTA ORDER BY CODIGO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Dim dt As New DataTable
            oAdaptador.Fill(dt)
            'Fila en blanco
            Dim row As DataRow = dt.NewRow
            ' The added row has DBNull in every column. It means "no situation filter", and
            ' cmdAceptar_Click tests for it with SelectedValue IsNot DBNull.Value.
            dt.Rows.Add(row)
            ''Orden
            Dim bs As New BindingSource
            bs.DataSource = dt
            ' The blank row was appended at the end of the table. Sorting by CODIGO in the binding
            ' source places the DBNull row first, because DBNull sorts below any value.
            bs.Sort = "CODIGO"
            'Fuente de datos del control
            txtSituacion.DataSource = bs
            txtSituacion.DisplayMember = "DESCRIPCION"
            txtSituacion.ValueMember = "CODIGO"
            ' Index 0 is the blank row after sorting, so the form opens with no situation filter.
            txtSituacion.SelectedIndex = 0
        End Using

        ' No blank row is added here. Instead, no selection (SelectedIndex -1, SelectedValue
        ' Nothing) means "no condition filter", which accept tests with IsNot Nothing.
        Using oAdaptadorTipo_condicion As New SqlClient.SqlDataAdapter("SELECT TIPO, DESCRIPCION FROM TIPOS_CONDICION", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Dim dt As New DataTable
            oAdaptadorTipo_condicion.Fill(dt)
            'Orden
            Dim bsTipo_condicion As New BindingSource
            bsTipo_condicion.DataSource = dt
            bsTipo_condicion.Sort = "DESCRIPCION"
            'Fuente de datos del control
            txtTipo_condicion.DataSource = bsTipo_condicion
            txtTipo_condicion.ValueMember = "TIPO"
            txtTipo_condicion.DisplayMember = "DESCRIPCION"
            txtTipo_condicion.SelectedIndex = -1
        End Using
    End Sub

    'FUNCION: [Sub] cmdAceptar_Click
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        'VALIDA EL PERIODO
        If txtLiquidacion.Text <> "    /  -" AndAlso Not PeriodoOk(txtLiquidacion.Text) Then
            ' "    /  -" is the untouched text of the masked year/month-liquidation box. The
            ' period is validated only when something was typed, and a bad one exits before
            ' SQL_WHERE or CANCELADO are touched.
            MostrarError("Período inválido.", "BUSCAR PERIODO", "", Nothing)
            txtLiquidacion.Focus()
            Exit Sub
        End If

        'VALORES A FILTRAR
        SQL_WHERE = "1 = 1"

        'SE FILTRA POR LEGAJO
        If txtLegajo.Text <> "" Then
            ' The legajo is parsed as a Long and appended unquoted as a numeric comparison.
            SQL_WHERE = SQL_WHERE & " AND LIQUIDACIONES_RECIBOS.LEGAJO = " & Long.Parse(txtLegajo.Text)
        End If

        'SE FILTRA POR SEXO
        If txtTipo_sexo.Text <> "" Then
            ' Sex and, below, marital status are appended as quoted text literals holding exactly
            ' what was typed.
            SQL_WHERE = SQL_WHERE & " AND LIQUIDACIONES_RECIBOS.SEXO = '" & txtTipo_sexo.Text & "'"
        End If

        'SE FILTRA POR ESTADO CIVIL
        If txtTipo_estado_civil.Text <> "" Then
            SQL_WHERE = SQL_WHERE & " AND LIQUIDACIONES_RECIBOS.ESTADO_CIVIL = '" & txtTipo_estado_civil.Text & "'"
        End If


        'SE FILTRA POR SITUACION DE REVISTA
        If txtSituacion.SelectedValue IsNot DBNull.Value Then
            ' A real situation is converted with CShort and compared numerically. The blank row's
            ' DBNull skips this filter.
            SQL_WHERE = SQL_WHERE & " AND LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = " & CShort(txtSituacion.SelectedValue)
        End If

        'SE FILTRA POR TIPO DE CONDICION
        If txtTipo_condicion.SelectedValue IsNot Nothing Then
            ' SelectedValue is the TIPO column of the selected condition, appended unquoted.
            SQL_WHERE = SQL_WHERE & " AND LIQUIDACIONES_RECIBOS.CONDICION = " & txtTipo_condicion.SelectedValue.ToString
        End If

        'SE FILTRA POR FUNCION
        If txtFuncion.Text <> "" Then
            ' The FUNCION column is not qualified with a table name. Single quotes are doubled so
            ' a typed O'HARA becomes 'O''HARA' inside LIKE '%…%', which matches the text anywhere
            ' in the column.
            SQL_WHERE = SQL_WHERE & " AND FUNCION LIKE '%" & txtFuncion.Text.Replace("'", "''") & "%'"
        End If

        'SE FILTRA POR CATEGORIA DESDE
        If txtCodigo_categoria_desde.Text <> "" Then
            ' The desde and hasta bounds are both inclusive and independent, so either can be
            ' given alone.
            SQL_WHERE = SQL_WHERE & " AND LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA >= " & Integer.Parse(txtCodigo_categoria_desde.Text)
        End If

        'SE FILTRA POR CATEGORIA HASTA
        If txtCodigo_categoria_hasta.Text <> "" Then
            SQL_WHERE = SQL_WHERE & " AND LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA <= " & Integer.Parse(txtCodigo_categoria_hasta.Text)
        End If

        'SE FILTRA POR MES DESDE
        If txtMes_desde.Text <> "    /" Then
            ' Year and month are rebuilt as "YYYY/MM" text: ANIO 2023 with MES 4 gives "2023/" +
            ' RIGHT('004', 2) = "2023/04". The zero padding makes string comparison chronological
            ' and matches the masked entry. "    /" is the empty mask.
            SQL_WHERE = SQL_WHERE & " AND LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= '" & txtMes_desde.Text & "'"
        End If

        'SE FILTRA POR MES HASTA
        If txtMes_hasta.Text <> "    /" Then
            SQL_WHERE = SQL_WHERE & " AND LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= '" & txtMes_hasta.Text & "'"
        End If

        'SE FILTRA POR LIQUIDACION/PERIODO
        If txtLiquidacion.Text <> "    /  -" Then
            ' An exact liquidation is matched on all three parts read from the period text. For
            ' example, "2023/04-01" filters ANIO 2023, MES 4 and LIQUIDACION 1.
            SQL_WHERE = SQL_WHERE & _
                " AND LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtLiquidacion.Text) & _
                " AND LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtLiquidacion.Text) & _
                " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtLiquidacion.Text)
        End If

        'SE FILTRA POR CODIGO_AREA
        If txtCodigo_area.Text <> "" Then
            SQL_WHERE = SQL_WHERE & " AND LIQUIDACIONES_RECIBOS.CODIGO_AREA = " & Integer.Parse(txtCodigo_area.Text)
        End If

        ' Cleared only after every filter has been appended, so a caller that sees False always
        ' gets a complete SQL_WHERE.
        CANCELADO = False
        ' Hiding keeps the instance and its public fields alive for the caller to read.
        Me.Hide()

    End Sub

    'FUNCION: [Sub] [Private] frmBuscarLegajos1_KeyDown
    Private Sub frmBuscarLegajos1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F12
                ' F12 acts as a shortcut for Aceptar and runs the same validation and filter
                ' building.
                cmdAceptar_Click(sender, e)
        End Select
    End Sub

    'FUNCION: [Sub] [Private] txtLegajo_KeyPress
    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    'FUNCION: [Sub] [Private] txtCodigo_categoria_desde_KeyDown
    Private Sub txtCodigo_categoria_desde_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_categoria_desde.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                ' Suppressing the key stops F3 from reaching the text box before the category
                ' lookup opens.
                e.SuppressKeyPress = True
                cmdBuscarCategoriaDesde_Click(sender, e)
        End Select
    End Sub

    'FUNCION: [Sub] [Private] txtCodigo_categoria_desde_KeyPress
    Private Sub txtCodigo_categoria_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_categoria_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    'FUNCION: [Sub] [Private] txtCodigo_categoria_hasta_KeyDown
    Private Sub txtCodigo_categoria_hasta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo_categoria_hasta.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                e.SuppressKeyPress = True
                cmdBuscarCategoriaHasta_Click(sender, e)
        End Select
    End Sub

    'FUNCION: [Sub] [Private] txtCodigo_categoria_hasta_KeyPress
    Private Sub txtCodigo_categoria_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_categoria_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    'FUNCION: [Sub] [Private] cmdBuscarCategoriaDesde_Click
    Private Sub cmdBuscarCategoriaDesde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCategoriaDesde.Click
        Dim CODIGO_CATEGORIA As Integer = oBuscar_categoria.Buscar()
        ' A returned 0 is treated as "nothing chosen", and the box keeps its current text.
        If CODIGO_CATEGORIA <> 0 Then
            txtCodigo_categoria_desde.Text = CODIGO_CATEGORIA.ToString
            txtCodigo_categoria_desde.Focus()
        End If
    End Sub

    'FUNCION: [Sub] [Private] cmdBuscarCategoriaHasta_Click
    Private Sub cmdBuscarCategoriaHasta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCategoriaHasta.Click
        Dim CODIGO_CATEGORIA As Integer = oBuscar_categoria.Buscar()
        If CODIGO_CATEGORIA <> 0 Then
            txtCodigo_categoria_hasta.Text = CODIGO_CATEGORIA.ToString
            txtCodigo_categoria_hasta.Focus()
        End If
    End Sub

    'FUNCION: [Sub] [Private] cmdCancelar_Click
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Cancelling leaves SQL_WHERE as the last accept left it, so callers must check CANCELADO
        ' first.
        CANCELADO = True
        Me.Hide()
    End Sub

    'FUNCION: [Sub] [Private] txtCuil_KeyPress
    Private Sub txtCuil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    'FUNCION: [Sub] [Private] txtEgreso_desde_KeyPress
    Private Sub txtEgreso_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    'FUNCION: [Sub] [Private] txtEgreso_hasta_KeyPress
    Private Sub txtEgreso_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    'FUNCION: [Sub] [Private] txtEstado_civil_KeyPress
    Private Sub txtEstado_civil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_estado_civil.KeyPress
        ' Sex, marital status and situation use the Otros mode of KeyPressed. Function and name
        ' use Mayusculas, and numeric boxes use Entero.
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    'FUNCION: [Sub] [Private] txtFuncion_KeyPress
    Private Sub txtFuncion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFuncion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    'FUNCION: [Sub] [Private] txtIngreso_desde_KeyPress
    Private Sub txtIngreso_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    'FUNCION: [Sub] [Private] txtIngreso_hasta_KeyPress
    Private Sub txtIngreso_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    'FUNCION: [Sub] [Private] txtNumero_documento_KeyPress
    Private Sub txtNumero_documento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    'FUNCION: [Sub] [Private] txtSexo_KeyPress
    Private Sub txtSexo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_sexo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    'FUNCION: [Sub] [Private] txtSituacion_KeyPress
    Private Sub txtSituacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSituacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    'FUNCION: [Sub] [Private] txtNombre_KeyPress
    Private Sub txtNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    'FUNCION: [Sub] [Private] txtMes_desde_KeyPress
    Private Sub txtMes_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMes_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    'FUNCION: [Sub] [Private] txtMes_hasta_KeyPress
    Private Sub txtMes_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMes_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajo.Click

        Dim legajo As Long = oBuscarLegajo.Buscar(True, False)

        ' Comparing a Long with Nothing compares it with 0, so a zero result from the lookup means
        ' nothing was chosen.
        If legajo <> Nothing Then
            txtLegajo.Text = legajo.ToString
            txtLegajo.Focus()
            ' Focusing the legajo box and sending TAB moves the cursor on to the next control, as
            ' if the user had typed the legajo.
            SendKeys.Send("{TAB}")
        End If

    End Sub


    'FUNCION: [Sub] cmdBuscarPeriodo_Click
    Private Sub cmdBuscarPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarPeriodo.Click

        ' The My.Forms default instance is shown modally, and its cancelado, anio, mes and
        ' liquidacion members are read after ShowDialog returns.
        With My.Forms.frmBuscarLiquidacion
            .ShowDialog()

            If .cancelado = False Then
                ' Rebuilds the masked text with zero-padded parts; anio 2023, mes 4 and
                ' liquidacion 1 give "2023/04-01".
                txtLiquidacion.Text = .anio.ToString & "/" & Format(.mes, "00") & "-" & Format(.liquidacion, "00")
                txtDescripcion_liquidacion.Text = SELECT_DESCRIPCION(.anio, .mes, .liquidacion)
                txtLiquidacion.Focus()
                SendTab()
            End If

            ' Disposing here makes the next access to My.Forms.frmBuscarLiquidacion create a fresh
            ' instance, so old selections do not carry over.
            .Dispose()
        End With
    End Sub

    'FUNCION: [Sub] txtLiquidacion_GotFocus
    Private Sub txtLiquidacion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLiquidacion.GotFocus
        ' Selecting all the text on entry lets typing replace the whole period at once.
        txtLiquidacion.SelectAll()
    End Sub

    'FUNCION: [Sub] [Private] txtLiquidacion_LostFocus
    Private Sub txtLiquidacion_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLiquidacion.LostFocus
        ' Cleared first so that an invalid or nonexistent period never leaves a previous
        ' description on screen.
        txtDescripcion_liquidacion.Text = ""

        ' AndAlso skips the existence query when the text is not a well-formed period, so the
        ' Get…Periodo parsers only run on valid text.
        If PeriodoOk(txtLiquidacion.Text) AndAlso _
            EXISTE_LIQUIDACIONES(GetAnioPeriodo(txtLiquidacion.Text), GetMesPeriodo(txtLiquidacion.Text), GetLiquidacionPeriodo(txtLiquidacion.Text)) Then
            txtDescripcion_liquidacion.Text = SELECT_DESCRIPCION(GetAnioPeriodo(txtLiquidacion.Text), GetMesPeriodo(txtLiquidacion.Text), GetLiquidacionPeriodo(txtLiquidacion.Text))
        End If
    End Sub

    'FUNCION: [Sub] [Private] cmdBuscarCodigoArea_Click
    Private Sub cmdBuscarCodigoArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCodigoArea.Click
        oBuscar_codigo_area.Buscar()
        ' The code is read from the lookup object's CODIGO member after Buscar returns, and copied
        ' only when it differs from its default value.
        If oBuscar_codigo_area.CODIGO <> Nothing Then
            txtCodigo_area.Text = oBuscar_codigo_area.CODIGO.ToString
        End If
    End Sub

    'FUNCION: [Sub] [Private] txtCodigo_area_GotFocus
    Private Sub txtCodigo_area_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo_area.GotFocus
        ' Selecting on focus lets a new area code overwrite the old one instead of being appended
        ' to it.
        txtCodigo_area.SelectAll()
    End Sub

    'FUNCION: [Sub] [Private] txtCodigo_area_KeyPress
    Private Sub txtCodigo_area_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_area.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

End Class
