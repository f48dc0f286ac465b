' Lets the user pick optional filters (credit list, situation, category range, area range) and a
' required group description, then loads the matching receipts of one payroll run into
' dtREGISTROS, each with the employee's remaining net balance. The caller sets anio, mes and
' liquidacion before the form is shown, and reads CANCELADO and dtREGISTROS after it hides.
' CANCELADO becomes False only when the query returns at least one row; Cancel sets it back to
' True. Each lookup button and the F3 key open a search dialog that fills a code box and the
' description box beside it. Leaving a code box by hand looks the description up again.
Imports SM
Imports System.Data.SqlClient
Imports BrimeLin

Public Class frmMovimientos_pagos_ventanilla_agregar_grupo1

    ''' <summary>
    ''' The year, month and run number of the payroll being worked on. cmdAceptar_Click appends them
    ''' straight into the query, so they must be set before Accept is pressed.
    ''' </summary>
    Public anio As Short
    Public mes As Short
    Public liquidacion As Short

    ''' <summary>
    ''' Starts as True, so a caller that reads it without a successful Accept sees a cancelled form.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public Calculo As Integer
    Public Valor As Decimal



    ''' <summary>
    ''' Filled by cmdAceptar_Click and read by the caller once the form hides. It is never rebuilt,
    ''' so its columns come from the first fill.
    ''' </summary>
    Public dtREGISTROS As New DataTable
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        ' Hide rather than Close keeps the instance and its public fields readable by the caller.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Fills the situation combo from SITUACIONES_REVISTA and adds one extra empty row whose CODIGO
    ''' is DBNull, which stands for "any situation".
    ''' </summary>
    Private Sub frmMovimientosCrMacroAgregarGrupo1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        txtSituacion.Items.Add("")

        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cn.Open()

            Dim cmd As New SqlClient.SqlCommand("SELECT * FROM SITUACIONES_REVISTA", cn)
            Dim da As New SqlClient.SqlDataAdapter("SELECT * FROM SITUACIONES_REVISTA", cn)
            Dim dt1 As New DataTable
            da.Fill(dt1)
            ' The blank row has DBNull in every column. In an ascending DataView sort, nulls come
            ' before text, so the blank row is listed first.
            Dim dr As DataRow = dt1.NewRow
            dt1.Rows.Add(dr)

            Dim bs As New BindingSource
            bs.DataSource = dt1
            bs.Sort = "DESCRIPCION"


            txtSituacion.DisplayMember = "DESCRIPCION"
            txtSituacion.ValueMember = "CODIGO"
            txtSituacion.DataSource = bs

            ' Index 0 is the blank row, so by default no situation filter is applied.
            txtSituacion.SelectedIndex = 0


        End Using

    End Sub

    ''' <summary>
    ''' Checks the inputs, builds the WHERE clause, fills dtREGISTROS and hides the form only if
    ''' rows were found. Any failed check shows a message, focuses the offending box and leaves
    ''' CANCELADO unchanged.
    ''' </summary>
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click

        ' Starting the clause with "1 = 1" lets each optional filter be appended as " AND ..."
        ' without tracking whether it is the first one. With no filters, the clause reduces to the
        ' period condition.
        Dim sSQL As String = "1 = 1"
        Dim parametros As New List(Of SqlClient.SqlParameter)


        ' An empty box means "no filter"; only non-empty text has to be numeric. These checks run
        ' before any parameter is built, so the later CDec calls get numeric text.
        If txtLista_cr1.Text <> "" AndAlso Not IsNumeric(txtLista_cr1.Text) Then

            MessageBox.Show("Número de lista inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLista_cr1.Focus()
            Exit Sub

        End If

        If txtCategoriaDesde1.Text <> "" AndAlso Not IsNumeric(txtCategoriaDesde1.Text) Then

            MessageBox.Show("Código de categoría inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCategoriaDesde1.Focus()
            Exit Sub

        End If

        If txtCategoriaHasta1.Text <> "" AndAlso Not IsNumeric(txtCategoriaHasta1.Text) Then

            MessageBox.Show("Código de categoría inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCategoriaHasta1.Focus()
            Exit Sub

        End If

        If txtAreaDesde1.Text <> "" AndAlso Not IsNumeric(txtAreaDesde1.Text) Then

            MessageBox.Show("Código de categoría inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAreaDesde1.Focus()
            Exit Sub

        End If

        If txtAreaHasta1.Text <> "" AndAlso Not IsNumeric(txtAreaHasta1.Text) Then

            MessageBox.Show("Código de categoría inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAreaHasta1.Focus()
            Exit Sub

        End If

        ' The description is required even though this handler never uses it. The caller can read
        ' the box after the form hides.
        If txtDescripcion_grupo.Text = "" Then

            MessageBox.Show("Describa el grupo seleccionado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion_grupo.Focus()
            Exit Sub

        End If

        If txtLista_cr1.Text <> "" Then
            sSQL &= " AND LISTAS_CR.CODIGO = @LISTA_CR"
            parametros.Add(New SqlClient.SqlParameter("@LISTA_CR", CDec(txtLista_cr1.Text)))
        End If

        ' The blank combo row yields DBNull, which skips this filter. Any real row adds its code
        ' as a string parameter.
        If txtSituacion.SelectedValue IsNot DBNull.Value Then
            sSQL &= " AND LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @SITUACION"
            parametros.Add(New SqlClient.SqlParameter("@SITUACION", txtSituacion.SelectedValue.ToString))
        End If

        ' Each from/to bound is optional and inclusive. Supplying only one bound leaves the range
        ' open on the other side, for example only Desde = 5 keeps categories 5 and above.
        If txtCategoriaDesde1.Text <> "" Then
            sSQL &= " AND LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA >= @CATEGORIA_DESDE"
            parametros.Add(New SqlClient.SqlParameter("@CATEGORIA_DESDE", CDec(txtCategoriaDesde1.Text)))
        End If
        If txtCategoriaHasta1.Text <> "" Then
            sSQL &= " AND LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA <= @CATEGORIA_HASTA"
            parametros.Add(New SqlClient.SqlParameter("@CATEGORIA_HASTA", CDec(txtCategoriaHasta1.Text)))
        End If

        If txtAreaDesde1.Text <> "" Then
            sSQL &= " AND LIQUIDACIONES_RECIBOS.CODIGO_AREA >= @AREA_DESDE"
            parametros.Add(New SqlClient.SqlParameter("@AREA_DESDE", CDec(txtAreaDesde1.Text)))
        End If
        If txtAreaHasta1.Text <> "" Then
            sSQL &= " AND LIQUIDACIONES_RECIBOS.CODIGO_AREA <= @AREA_HASTA"
            parametros.Add(New SqlClient.SqlParameter("@AREA_HASTA", CDec(txtAreaHasta1.Text)))
        End If

        ' The user's filters travel as SQL parameters. The period values are concatenated as
        ' numbers, and each SqlParameter name matches its placeholder in sSQL.
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))


            cn.Open()

            ' SALDO is NETO minus the IMPORTE sums that LIQUIDACIONES_CR_MACRO2 and
            ' LIQUIDACIONES_PAGOS2 hold for the same year, month, run and employee. ISNULL turns a
            ' missing sum into 0. For example, NETO 50000 with 20000 in the first table and
            ' nothing in the second gives SALDO 30000. The inner join on LISTAS_CR keeps only
            ' employees whose CODIGO_LISTA_CR matches a list.
            Using da As New SqlClient.SqlDataAdapter("SELECT LEGAJOS.LEGAJO, LEGAJOS.NOMBRE, LEGAJOS.NUMERO_DOCUMENTO, LEGAJOS.CUIL, LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, LIQUIDACIONES_RECIBOS.NETO, LIQUIDACIONES_RECIBOS.NETO - ISNULL((SELECT SUM(IMPORTE) FROM LIQUIDACIONES_CR_MACRO2 WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO),0) - ISNULL((SELECT SUM(IMPORTE) FROM LIQUIDACIONES_PAGOS2 WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO),0) AS SALDO FROM LIQUIDACIONES_RECIBOS INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO INNER JOIN LISTAS_CR ON LISTAS_CR.CODIGO = LEGAJOS.CODIGO_LISTA_CR WHERE " & sSQL & " AND LIQUIDACIONES_RECIBOS.ANIO = " & anio & " AND LIQUIDACIONES_RECIBOS.MES = " & mes & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & liquidacion & " ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE", cn)

                da.SelectCommand.Parameters.AddRange(parametros.ToArray())

                ' Clearing first stops a second Accept from adding rows to those of an earlier
                ' search.
                dtREGISTROS.Clear()
                da.Fill(dtREGISTROS)

            End Using

        End Using


        ' An empty result keeps the form open and CANCELADO as it was, so the user can widen the
        ' filters.
        If dtREGISTROS.Rows.Count = 0 Then

            MessageBox.Show("No se encontraron coincidencias.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub

        End If

        CANCELADO = False

        Me.Hide()

    End Sub

    ''' <summary>
    ''' Opens the category search. Only a confirmed pick overwrites the code and fetches its
    ''' description.
    ''' </summary>
    Private Sub cmdBuscarCategoriaDesde_Click(sender As Object, e As EventArgs) Handles cmdBuscarCategoriaDesde.Click

        With frmBuscarCategoria1

            .ShowDialog()

            If .Cancelado = False Then

                'solo tomo el codigo si no cancelo
                txtCategoriaDesde1.Text = .Codigo.ToString

                txtCategoriaDesde2.Text = oCATEGORIAS.SELECT_DESCRIPCION(CInt(txtCategoriaDesde1.Text))

                ' Focus goes to the code box first, so SendTab moves on from that box rather than
                ' from the button.
                txtCategoriaDesde1.Focus()
                SendTab()

            End If

        End With

    End Sub

    Private Sub cmdBuscarCategoriaHasta_Click(sender As Object, e As EventArgs) Handles cmdBuscarCategoriaHasta.Click

        With frmBuscarCategoria1

            .ShowDialog()

            If .Cancelado = False Then

                'solo tomo el codigo si no cancelo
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

    ''' <summary>
    ''' F3 in a code box does the same as its search button. The KeyEventArgs is passed on as the
    ''' handler's EventArgs.
    ''' </summary>
    Private Sub txtLista_cr1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLista_cr1.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarListaCr_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Typing in the code boxes goes through KeyPressed with KeyPressedEnum.Entero, while the
    ''' description and the situation combo use KeyPressedEnum.Otros.
    ''' </summary>
    Private Sub txtLista_cr1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLista_cr1.KeyPress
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

    ''' <summary>
    ''' Works the same way as the category search, but with the area dialog, which is disposed after
    ''' each use.
    ''' </summary>
    Private Sub cmdBuscarAreaDesde_Click(sender As Object, e As EventArgs) Handles cmdBuscarAreaDesde.Click

        With frmBuscarArea1

            .ShowDialog()

            If .Cancelado = False Then

                'solo tomo el codigo si no cancelo
                txtAreaDesde1.Text = .Codigo.ToString

                txtAreaDesde2.Text = oAREAS.SELECT_DESCRIPCION(.Codigo)

                txtAreaDesde1.Focus()
                SendTab()

            End If

            ' Dispose runs whether or not the user cancelled.
            .Dispose()

        End With
    End Sub

    Private Sub cmdBuscarAreaHasta_Click(sender As Object, e As EventArgs) Handles cmdBuscarAreaHasta.Click

        With frmBuscarArea1

            .ShowDialog()

            If .Cancelado = False Then

                'solo tomo el codigo si no cancelo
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

    ''' <summary>
    ''' Unlike the category and area searches, this one leaves focus where it was after a pick.
    ''' </summary>
    Private Sub cmdBuscarListaCr_Click(sender As Object, e As EventArgs) Handles cmdBuscarListaCr.Click

        With frmBuscarListasCr1

            .ShowDialog()

            If .Cancelado = False Then

                'solo tomo el codigo si no cancelo
                txtLista_cr1.Text = .Codigo.ToString
                txtLista_cr2.Text = oLISTAS_CR.SELECT_DESCRIPCION(.Codigo)

            End If

            .Dispose()

        End With
    End Sub

    ''' <summary>
    ''' The description is cleared first, so an emptied or non-numeric code leaves no stale text.
    ''' Only numeric text is parsed and looked up.
    ''' </summary>
    Private Sub txtLista_cr1_LostFocus(sender As Object, e As EventArgs) Handles txtLista_cr1.LostFocus

        txtLista_cr2.Text = ""

        If IsNumeric(txtLista_cr1.Text) Then
            txtLista_cr2.Text = oLISTAS_CR.SELECT_DESCRIPCION(Short.Parse(txtLista_cr1.Text))
        End If

    End Sub

    ''' <summary>
    ''' The category boxes are parsed as Integer, while the list and area boxes are parsed as Short
    ''' before the lookup.
    ''' </summary>
    Private Sub txtCategoriaDesde1_LostFocus(sender As Object, e As EventArgs) Handles txtCategoriaDesde1.LostFocus

        txtCategoriaDesde2.Text = ""

        If IsNumeric(txtCategoriaDesde1.Text) Then
            txtCategoriaDesde2.Text = oCATEGORIAS.SELECT_DESCRIPCION(Integer.Parse(txtCategoriaDesde1.Text))
        End If
    End Sub

    Private Sub txtCategoriaHasta1_LostFocus(sender As Object, e As EventArgs) Handles txtCategoriaHasta1.LostFocus

        txtCategoriaHasta2.Text = ""

        If IsNumeric(txtCategoriaHasta1.Text) Then
            txtCategoriaHasta2.Text = oCATEGORIAS.SELECT_DESCRIPCION(Integer.Parse(txtCategoriaHasta1.Text))
        End If

    End Sub

    Private Sub txtAreaDesde1_LostFocus(sender As Object, e As EventArgs) Handles txtAreaDesde1.LostFocus

        txtAreaDesde2.Text = ""

        If IsNumeric(txtAreaDesde1.Text) Then
            txtAreaDesde2.Text = oAREAS.SELECT_DESCRIPCION(Short.Parse(txtAreaDesde1.Text))
        End If

    End Sub

    ''' <summary>
    ''' Keeps the "to" area description in step with whatever code was typed, in the same way as the
    ''' "from" box.
    ''' </summary>
    Private Sub txtAreaHasta1_LostFocus(sender As Object, e As EventArgs) Handles txtAreaHasta1.LostFocus

        txtAreaHasta2.Text = ""

        If IsNumeric(txtAreaHasta1.Text) Then
            txtAreaHasta2.Text = oAREAS.SELECT_DESCRIPCION(Short.Parse(txtAreaHasta1.Text))
        End If

    End Sub
End Class
