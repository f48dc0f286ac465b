' A filter dialog picks a group of employees from one payroll run and then collects a calculation
' and value for that group. The caller sets anio, mes and liquidacion before showing it. Aceptar
' checks the optional CR list, situation, category and area filters, runs one query for the
' matching receipts with their outstanding balance, and passes the rows to
' frmMovimientosCrMacro_agregar_grupo2. If that dialog is accepted,
' frmMovimientosCrMacro_agregar_valor collects Calculo and Valor. The form hides instead of
' closing, so the caller can still read cancelado, Calculo, Valor and dtOutput afterwards.
Imports BrimeLin

Public Class frmMovimientosCrMacro_agregar_grupo1
    ''' <summary>
    ''' These identify the payroll run. Aceptar concatenates them as numbers straight into the query
    ''' text rather than passing them as parameters, so they must be set before the user presses
    ''' Aceptar.
    ''' </summary>
    Public anio As Short, mes As Short, liquidacion As Short
    ''' <summary>
    ''' It starts True and becomes False only when both follow-up dialogs are accepted. Cancelar
    ''' sets it back to True, so any other way out counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' The same table is reused across Aceptar clicks. It is cleared before each fill, so rows from
    ''' an earlier search never mix with new ones.
    ''' </summary>
    Public dtOutput As New DataTable

    ''' <summary>
    ''' Calculo and Valor make a round trip: they seed the value dialog and are overwritten only
    ''' when that dialog is accepted, so a caller can preset defaults.
    ''' </summary>
    Public Calculo As Integer
    Public Valor As Decimal

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Hiding rather than closing keeps the instance and its public fields readable by the
        ' caller.
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub frmMovimientosCrMacroAgregarGrupo1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim sSQL As String
        txtSituacion.Items.Add("")

        Using oConn1 As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConn1.Open()

            sSQL = "SELECT * FROM SITUACIONES_REVISTA"
            Dim oCommand As New SqlClient.SqlCommand(sSQL, oConn1)

            Dim adapter As New SqlClient.SqlDataAdapter(sSQL, oConn1)

            Dim Datos As New DataTable
            adapter.Fill(Datos)

            Dim oRow As DataRow
            ' An empty row is appended so the combo has a blank entry whose CODIGO is DBNull.
            ' Aceptar relies on that DBNull to mean "no situation filter".
            oRow = Datos.NewRow
            Datos.Rows.Add(oRow)

            Dim BS As New BindingSource
            BS.DataSource = Datos
            ' A sorted DataView places DBNull before any description, so the blank row comes
            ' first. SelectedIndex 0 below then starts the combo with no filter.
            BS.Sort = "DESCRIPCION"

            txtSituacion.DisplayMember = "DESCRIPCION"
            txtSituacion.ValueMember = "CODIGO"
            txtSituacion.DataSource = BS
            txtSituacion.SelectedIndex = 0


        End Using

    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim sWhere As String
        ' Seeding with "1 = 1" lets every filter append " AND ..." the same way. With no filters,
        ' only the fixed payroll-run conditions remain.
        sWhere = "1 = 1"
        Dim parametros As New List(Of SqlClient.SqlParameter)

        ' Each optional numeric field is checked only when it is not empty. The first failure
        ' shows a message, focuses that field and stops before any query runs. The group
        ' description is the only required field.
        If txtLista_cr1.Text <> "" Then
            If IsNumeric(txtLista_cr1.Text) = False Then
                MessageBox.Show("Número de lista inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLista_cr1.Focus()
                Exit Sub
            End If
        End If
        If txtCategoriaDesde1.Text <> "" Then
            If IsNumeric(txtCategoriaDesde1.Text) = False Then
                MessageBox.Show("Código de categoría inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCategoriaDesde1.Focus()
                Exit Sub
            End If
        End If
        If txtCategoriaHasta1.Text <> "" Then
            If IsNumeric(txtCategoriaHasta1.Text) = False Then
                MessageBox.Show("Código de categoría inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCategoriaHasta1.Focus()
                Exit Sub
            End If
        End If
        If txtAreaDesde1.Text <> "" Then
            If IsNumeric(txtAreaDesde1.Text) = False Then
                MessageBox.Show("Código de categoría inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtAreaDesde1.Focus()
                Exit Sub
            End If
        End If
        If txtAreaHasta1.Text <> "" Then
            If IsNumeric(txtAreaHasta1.Text) = False Then
                MessageBox.Show("Código de categoría inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtAreaHasta1.Focus()
                Exit Sub
            End If
        End If
        If txtDescripcion_grupo.Text = "" Then
            MessageBox.Show("Describa el grupo seleccionado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion_grupo.Focus()
            Exit Sub
        End If

        '-----------------ARMO WHERE-----------------------
        If txtLista_cr1.Text <> "" Then
            sWhere = sWhere & " AND LISTAS_CR.CODIGO = @LISTA_CR"
            ' Each filter appends its condition and a matching parameter together, so placeholders
            ' and parameters stay paired. For example, list "12" adds "LISTAS_CR.CODIGO =
            ' @LISTA_CR" with @LISTA_CR = 12 as a Decimal.
            parametros.Add(New SqlClient.SqlParameter("@LISTA_CR", CDec(txtLista_cr1.Text)))
        End If
        ' The blank entry yields DBNull here, so only a real situation code adds this condition.
        ' The code is sent as its string form.
        If txtSituacion.SelectedValue IsNot DBNull.Value Then
            sWhere = sWhere & " AND LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @SITUACION"
            parametros.Add(New SqlClient.SqlParameter("@SITUACION", txtSituacion.SelectedValue.ToString))
        End If
        ' The bounds are inclusive and independent, so either can be given alone. From 10 to 20
        ' keeps categories 10 through 20. From 30 to 20 matches nothing, since no check orders the
        ' two bounds.
        If txtCategoriaDesde1.Text <> "" Then
            sWhere = sWhere & " AND LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA >= @CATEGORIA_DESDE"
            parametros.Add(New SqlClient.SqlParameter("@CATEGORIA_DESDE", CDec(txtCategoriaDesde1.Text)))
        End If
        If txtCategoriaHasta1.Text <> "" Then
            sWhere = sWhere & " AND LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA <= @CATEGORIA_HASTA"
            parametros.Add(New SqlClient.SqlParameter("@CATEGORIA_HASTA", CDec(txtCategoriaHasta1.Text)))
        End If
        If txtAreaDesde1.Text <> "" Then
            sWhere = sWhere & " AND LIQUIDACIONES_RECIBOS.CODIGO_AREA >= @AREA_DESDE"
            parametros.Add(New SqlClient.SqlParameter("@AREA_DESDE", CDec(txtAreaDesde1.Text)))
        End If
        If txtAreaHasta1.Text <> "" Then
            sWhere = sWhere & " AND LIQUIDACIONES_RECIBOS.CODIGO_AREA <= @AREA_HASTA"
            parametros.Add(New SqlClient.SqlParameter("@AREA_HASTA", CDec(txtAreaHasta1.Text)))
        End If

        Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConn.Open()

            ' SALDO is NETO minus the amounts already recorded for the same year, month, run and
            ' employee in LIQUIDACIONES_CR_MACRO2 and LIQUIDACIONES_PAGOS2. ISNULL turns a missing
            ' sum into 0, so NETO 1000 with 300 in CR entries and no payments gives 700. The inner
            ' joins drop employees with no matching CR list.
            Using adapter As New SqlClient.SqlDataAdapter("SELECT LEGAJOS.LEGAJO, LEGAJOS.NOMBRE, LEGAJOS.NUMERO_DOCUMENTO, LEGAJOS.CUIL, LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, LIQUIDACIONES_RECIBOS.NETO, LIQUIDACIONES_RECIBOS.NETO - ISNULL((SELECT SUM(IMPORTE) FROM LIQUIDACIONES_CR_MACRO2 WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO),0) - ISNULL((SELECT SUM(IMPORTE) FROM LIQUIDACIONES_PAGOS2 WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO),0) AS SALDO FROM LIQUIDACIONES_RECIBOS INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO INNER JOIN LISTAS_CR ON LISTAS_CR.CODIGO = LEGAJOS.CODIGO_LISTA_CR WHERE " & sWhere & " AND LIQUIDACIONES_RECIBOS.ANIO = " & anio & " AND LIQUIDACIONES_RECIBOS.MES = " & mes & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & liquidacion & " ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE", oConn)
                ' Only the parameters gathered above are attached. Their names must match the
                ' placeholders appended to sWhere.
                adapter.SelectCommand.Parameters.AddRange(parametros.ToArray())
                dtOutput.Clear()
                adapter.Fill(dtOutput)
            End Using

        End Using

        ' When nothing matches, the form stays open so the user can change the criteria and try
        ' again.
        If dtOutput.Rows.Count = 0 Then
            MessageBox.Show("No se encontraron coincidencias.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            ' The grid dialog receives a reference to dtOutput itself, not a separate table.
            With frmMovimientosCrMacro_agregar_grupo2
                .dt = dtOutput
                .ShowDialog()
                If .cancelado = False Then
                    'CARGAR CALCULO Y VALOR
                    With frmMovimientosCrMacro_agregar_valor
                        ' The stored Calculo is used as an index into the value dialog's combo, so
                        ' it must be a valid index for that list.
                        .txtCalculo.SelectedIndex = Calculo
                        .txtValor.Text = Valor.ToString
                        .ShowDialog()
                        If .cancelado = False Then
                            Calculo = .txtCalculo.SelectedIndex
                            Valor = Decimal.Parse(.txtValor.Text)
                            ' This is the only path that reports success to the caller, after both
                            ' dialogs are accepted.
                            cancelado = False
                            Me.Hide()
                        End If
                    End With
                End If
                ' The grid dialog is disposed whether or not it was accepted, so the next search
                ' gets a fresh default instance.
                .Dispose()
            End With
        End If
    End Sub

    Private Sub cmdBuscarCategoriaDesde_Click(sender As Object, e As EventArgs) Handles cmdBuscarCategoriaDesde.Click
        With frmBuscarCategoria1
            .ShowDialog()
            If .Cancelado = False Then
                txtCategoriaDesde1.Text = .Codigo.ToString
                ' The description is fetched from the code just written into the text box,
                ' converted to Integer.
                txtCategoriaDesde2.Text = oCATEGORIAS.SELECT_DESCRIPCION(CInt(txtCategoriaDesde1.Text))

                ' Focusing the code field and then tabbing away moves on to the next control. It
                ' also raises that field's LostFocus, which looks up the description again.
                txtCategoriaDesde1.Focus()
                SendTab()
            End If
        End With
    End Sub

    Private Sub cmdBuscarCategoriaHasta_Click(sender As Object, e As EventArgs) Handles cmdBuscarCategoriaHasta.Click
        With frmBuscarCategoria1
            .ShowDialog()
            If .Cancelado = False Then
                txtCategoriaHasta1.Text = .Codigo.ToString
                txtCategoriaHasta2.Text = oCATEGORIAS.SELECT_DESCRIPCION(CInt(txtCategoriaHasta1.Text))

                txtCategoriaHasta1.Focus()
                SendTab()
            End If
        End With
    End Sub

    Private Sub txtLista_cr1_GotFocus(sender As Object, e As EventArgs) Handles txtLista_cr1.GotFocus
        txtLista_cr1.SelectAll()
    End Sub

    Private Sub txtLista_cr1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLista_cr1.KeyDown
        ' F3 in the code box opens the same lookup as its search button.
        If e.KeyCode = Keys.F3 Then
            cmdBuscarListaCr_Click(sender, e)
        End If
    End Sub

    Private Sub txtLista_cr1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLista_cr1.KeyPress
        ' Keystroke filtering for this field is delegated to KeyPressed in integer mode. The area
        ' and category code fields do the same.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtAreaDesde1_GotFocus(sender As Object, e As EventArgs) Handles txtAreaDesde1.GotFocus
        txtAreaDesde1.SelectAll()
    End Sub

    Private Sub txtAreaDesde1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAreaDesde1.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarAreaDesde_Click(sender, e)
        End If
    End Sub

    Private Sub txtAreaDesde1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAreaDesde1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtAreaHasta1_GotFocus(sender As Object, e As EventArgs) Handles txtAreaHasta1.GotFocus
        txtAreaHasta1.SelectAll()
    End Sub

    Private Sub txtAreaHasta1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAreaHasta1.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarAreaHasta_Click(sender, e)
        End If
    End Sub

    Private Sub txtAreaHasta1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAreaHasta1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCategoriaDesde1_GotFocus(sender As Object, e As EventArgs) Handles txtCategoriaDesde1.GotFocus
        txtCategoriaDesde1.SelectAll()
    End Sub

    Private Sub txtCategoriaDesde1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCategoriaDesde1.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarCategoriaDesde_Click(sender, e)
        End If
    End Sub

    Private Sub txtCategoriaDesde1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCategoriaDesde1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCategoriaHasta1_GotFocus(sender As Object, e As EventArgs) Handles txtCategoriaHasta1.GotFocus
        txtCategoriaHasta1.SelectAll()
    End Sub

    Private Sub txtCategoriaHasta1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCategoriaHasta1.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarCategoriaHasta_Click(sender, e)
        End If
    End Sub

    Private Sub txtCategoriaHasta1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCategoriaHasta1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDescripcion_grupo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion_grupo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarAreaDesde_Click(sender As Object, e As EventArgs) Handles cmdBuscarAreaDesde.Click
        With frmBuscarArea1
            .ShowDialog()
            If .Cancelado = False Then
                txtAreaDesde1.Text = .Codigo.ToString
                txtAreaDesde2.Text = oAREAS.SELECT_DESCRIPCION(.Codigo)

                txtAreaDesde1.Focus()
                SendTab()
            End If
            ' Disposing the lookup means each search opens a new default instance of the area
            ' dialog.
            .Dispose()
        End With
    End Sub

    Private Sub cmdBuscarAreaHasta_Click(sender As Object, e As EventArgs) Handles cmdBuscarAreaHasta.Click
        With frmBuscarArea1
            .ShowDialog()
            If .Cancelado = False Then
                txtAreaHasta1.Text = .Codigo.ToString
                txtAreaHasta2.Text = oAREAS.SELECT_DESCRIPCION(.Codigo)

                txtAreaHasta1.Focus()
                SendTab()
            End If
            .Dispose()
        End With

    End Sub

    Private Sub txtSituacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSituacion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarListaCr_Click(sender As Object, e As EventArgs) Handles cmdBuscarListaCr.Click
        With frmBuscarListasCr1
            .ShowDialog()
            If .Cancelado = False Then
                txtLista_cr1.Text = .Codigo.ToString
                ' Unlike the category and area lookups, this one fills the description directly
                ' and does not move the focus.
                txtLista_cr2.Text = oLISTAS_CR.SELECT_DESCRIPCION(.Codigo)
            End If
            .Dispose()
        End With
    End Sub

    Private Sub txtLista_cr1_LostFocus(sender As Object, e As EventArgs) Handles txtLista_cr1.LostFocus
        ' The description is cleared first, so stale text never remains when the code is erased or
        ' invalid.
        txtLista_cr2.Text = ""
        Dim codigo As Short
        ' Short.TryParse rejects text outside the Short range. For example, "40000" leaves the
        ' description empty instead of raising an error.
        If Short.TryParse(txtLista_cr1.Text, codigo) Then
            txtLista_cr2.Text = oLISTAS_CR.SELECT_DESCRIPCION(codigo)
        End If
    End Sub

    Private Sub txtCategoriaDesde1_LostFocus(sender As Object, e As EventArgs) Handles txtCategoriaDesde1.LostFocus
        txtCategoriaDesde2.Text = ""
        ' Category codes go through IsNumeric and are then parsed as Integer, not as Short like
        ' the list and area codes.
        If IsNumeric(txtCategoriaDesde1.Text) = True Then
            txtCategoriaDesde2.Text = oCATEGORIAS.SELECT_DESCRIPCION(Integer.Parse(txtCategoriaDesde1.Text))
        End If
    End Sub

    Private Sub txtCategoriaHasta1_LostFocus(sender As Object, e As EventArgs) Handles txtCategoriaHasta1.LostFocus
        txtCategoriaHasta2.Text = ""
        If IsNumeric(txtCategoriaHasta1.Text) = True Then
            txtCategoriaHasta2.Text = oCATEGORIAS.SELECT_DESCRIPCION(Integer.Parse(txtCategoriaHasta1.Text))
        End If
    End Sub

    Private Sub txtAreaDesde1_LostFocus(sender As Object, e As EventArgs) Handles txtAreaDesde1.LostFocus
        txtAreaDesde2.Text = ""
        Dim codigo As Short
        ' The area description is looked up only for a code that fits in a Short; any other text
        ' leaves it blank.
        If Short.TryParse(txtAreaDesde1.Text, codigo) Then
            txtAreaDesde2.Text = oAREAS.SELECT_DESCRIPCION(codigo)
        End If
    End Sub

    Private Sub txtAreaHasta1_LostFocus(sender As Object, e As EventArgs) Handles txtAreaHasta1.LostFocus
        txtAreaHasta2.Text = ""
        Dim codigo As Short
        If Short.TryParse(txtAreaHasta1.Text, codigo) Then
            txtAreaHasta2.Text = oAREAS.SELECT_DESCRIPCION(codigo)
        End If
    End Sub

End Class
