' Fills the lookup lists of the legajo history form and handles the behaviour of its entry fields.
' The constructor loads areas, situations, payroll groups, provinces, functions and conditions
' from SQL Server, each through its own short-lived connection, and adds fixed payment forms. Code
' boxes filter keys through KeyPressed, select their text on focus and fill a description box on
' LostFocus. Search buttons open dialogs that write back a code and its description. Choosing an
' area reloads the partition list for that area's two-character code.
Imports System.Data
Imports System.Data.SqlClient
Imports BrimeLin
Partial Public Class frmPersonalLegajosHistorico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The legajo passed to the loans dialog. It stays 0 unless a caller sets it, because the menu
    ''' handler validates txtLegajo but passes this field.
    ''' </summary>
    Public legajo As Long = 0

    ''' <summary>
    ''' Opens the loans dialog only after txtLegajo holds a number and oLEGAJOS.EXISTE confirms that
    ''' number.
    ''' </summary>
    Private Sub PrestamosMacroToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrestamosMacroToolStripMenuItem.Click
        If IsNumeric(txtLegajo.Text) = False Then
            MessageBox.Show("Debe seleccionar un legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) = False Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Closing and disposing the default instance after ShowDialog makes the next access create
        ' a fresh form.
        With frmPersonalLegajosPrestamos
            .legajo = Me.legajo
            .ShowDialog()
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Selecting all the text on focus lets typing replace the previous value instead of appending
    ''' to it.
    ''' </summary>
    Private Sub txtFecha_categoria_GotFocus(sender As Object, e As System.EventArgs) Handles txtFecha_categoria.GotFocus
        txtFecha_categoria.SelectAll()
    End Sub

    Private Sub txtCategoria1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo_categoria.GotFocus
        txtCodigo_categoria.SelectAll()
    End Sub

    Private Sub txtCategoria1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_categoria.KeyPress
        ' Entero filtering is applied to the numeric code boxes whose LostFocus handlers parse the
        ' text as a number.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCategoria1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo_categoria.LostFocus
        ' The description is cleared first, so non-numeric text leaves it empty instead of showing
        ' an old value.
        txtDescripcion_categoria.Text = ""

        If IsNumeric(txtCodigo_categoria.Text) Then
            txtDescripcion_categoria.Text = oCATEGORIAS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo_categoria.Text))
        End If
    End Sub

    Private Sub txtFecha_categoria_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_categoria.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    Private Sub txtResolucion_categoria_GotFocus(sender As Object, e As System.EventArgs) Handles txtResolucion_categoria.GotFocus
        txtResolucion_categoria.SelectAll()
    End Sub

    Private Sub txtResolucion_categoria_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtResolucion_categoria.KeyPress
        ' Mayusculas filtering is used for the free-text resolution box.
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub


    Private Sub txtArea_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtArea.KeyPress
        ' Otros filtering is applied to the area, partition, function and cutoff fields.
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub


    Private Sub txtParticion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtParticion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFuncion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFuncion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtDEJOS_Codigo_funcion1_GotFocus(sender As Object, e As System.EventArgs) Handles txtDEJOS_Codigo_funcion1.GotFocus
        txtDEJOS_Codigo_funcion1.SelectAll()
    End Sub

    Private Sub txtCorte_control_GotFocus(sender As Object, e As System.EventArgs) Handles txtCorte_control.GotFocus
        txtCorte_control.SelectAll()
    End Sub

    Private Sub txtCorte_control_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCorte_control.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCodigo_lista_cr1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo_lista_cr.GotFocus
        txtCodigo_lista_cr.SelectAll()
    End Sub

    Private Sub txtCodigo_lista_cr1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_lista_cr.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_lista_cr1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo_lista_cr.LostFocus
        ' Clearing first means a failed parse leaves the description blank.
        txtDescripcion_lista_cr.Text = ""

        Dim codigo As Short
        ' Short.TryParse rejects text outside -32768..32767. For example, "40000" leaves the
        ' description empty.
        If Short.TryParse(txtCodigo_lista_cr.Text, codigo) Then
            txtDescripcion_lista_cr.Text = oLISTAS_CR.SELECT_DESCRIPCION(codigo)
        End If
    End Sub


    Private Sub txtDejos_lugar_pago1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDejos_lugar_pago1.GotFocus
        txtDejos_lugar_pago1.SelectAll()
    End Sub

    Private Sub txtDejos_lugar_pago1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDejos_lugar_pago1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtDejos_lugar_pago1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDejos_lugar_pago1.LostFocus
        ' Same clear-then-lookup pattern, using the payment place description from
        ' oDEJOS_LUGARES_PAGO.
        txtDejos_lugar_pago2.Text = ""

        If IsNumeric(txtDejos_lugar_pago1.Text) Then
            txtDejos_lugar_pago2.Text = oDEJOS_LUGARES_PAGO.SELECT_DESCRIPCION(Integer.Parse(txtDejos_lugar_pago1.Text))
        End If
    End Sub

    Private Sub txtDEJOS_Codigo_funcion1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDEJOS_Codigo_funcion1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    Private Sub txtDEJOS_Codigo_funcion1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDEJOS_Codigo_funcion1.LostFocus
        txtDEJOS_Codigo_funcion2.Text = ""
        ' The function description comes from oTABLAS_DEJOS.DESCRIPCION and is filled only when
        ' the code is numeric.
        If IsNumeric(txtDEJOS_Codigo_funcion1.Text) Then txtDEJOS_Codigo_funcion2.Text = oTABLAS_DEJOS.DESCRIPCION(Short.Parse(txtDEJOS_Codigo_funcion1.Text))
    End Sub

    Private Sub cmdBuscarFuncionDejos_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarFuncionDejos.Click
        ' When the user accepts the dialog, it supplies the code, and the description is looked up
        ' again from that code. The dialog is disposed whether or not it was cancelled.
        With frmBuscarFuncionDejos1
            .ShowDialog()
            If .Cancelado = False Then
                txtDEJOS_Codigo_funcion1.Text = .Codigo.ToString
                txtDEJOS_Codigo_funcion2.Text = oTABLAS_DEJOS.DESCRIPCION(Short.Parse(txtDEJOS_Codigo_funcion1.Text))
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmdBuscarLugarPagoDejos_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarLugarPagoDejos.Click
        ' Works like the function search, but the dialog returns Numero, which becomes the payment
        ' place code.
        With frmBuscarLugarPagoDejos1
            .ShowDialog()
            If .Cancelado = False Then
                txtDejos_lugar_pago1.Text = .Numero.ToString
                txtDejos_lugar_pago2.Text = oDEJOS_LUGARES_PAGO.SELECT_DESCRIPCION(Integer.Parse(txtDejos_lugar_pago1.Text))
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first because it creates the combos and list boxes that the
    ''' queries below fill.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        Dim oConsulta As DataTable
        Dim oBindingSource As BindingSource

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using cm As SqlCommand = New SqlCommand("SELECT * FROM AREAS ORDER BY CODIGO", cn)
                Dim Reader1 As SqlDataReader = cm.ExecuteReader
                While Reader1.Read
                    ' The code is padded to two characters, so 7 becomes "7  - desc" and 12
                    ' becomes "12 - desc". txtArea_SelectedIndexChanged reads the first two
                    ' characters to get the code back, so this width must stay at two.
                    txtArea.Items.Add(Mid(Reader1("codigo").ToString & Space(2), 1, 2) & " - " & Reader1("descripcion").ToString)
                End While
                Reader1.Close()
            End Using
        End Using

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            ' SQL Server builds the display text as "code - description", while CODIGO remains the
            ' bound value.
            Using oAdapter = New SqlDataAdapter("SELECT CODIGO, LTRIM(STR(CODIGO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM SITUACIONES_REVISTA ORDER BY CODIGO", cn)
                oConsulta = New DataTable()
                oAdapter.Fill(oConsulta)

                txtSituacion.DataSource = oConsulta
                txtSituacion.DisplayMember = "DESCRIPCION"
                txtSituacion.ValueMember = "CODIGO"

                ' Index -1 leaves no situation selected after binding.
                txtSituacion.SelectedIndex = -1
            End Using
        End Using

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using cmGrupos As SqlCommand = New SqlCommand("SELECT * FROM GRUPOS_LIQUIDACION WHERE DESCRIPCION <> 'NADIE' AND DESCRIPCION <> 'TODOS' ORDER BY DESCRIPCION", cn)
                Dim ReaderGrupos As SqlDataReader = cmGrupos.ExecuteReader
                While ReaderGrupos.Read
                    lbxGrupos.Items.Add(ReaderGrupos("descripcion"))
                End While
            End Using
        End Using

        ' A blank first item, selected further down, means no province is chosen by default.
        txtProvincia.Items.Add("")
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using cm As SqlCommand = New SqlCommand("SELECT * FROM PROVINCIAS ORDER BY NOMBRE", cn)
                Dim Reader1 As SqlDataReader = cm.ExecuteReader
                While Reader1.Read
                    txtProvincia.Items.Add(Reader1("nombre").ToString)
                End While
            End Using
        End Using

        txtProvincia.SelectedIndex = 0

        'cargo la lista de funciones con todos los datos
        Using oAdapter = New SqlDataAdapter("SELECT FUNCION FROM LEGAJOS WHERE NOT FUNCION IS NULL GROUP BY FUNCION", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConsulta = New DataTable()
            oBindingSource = New BindingSource()

            oAdapter.Fill(oConsulta)
            'PERMITO BUSQUEDA NULA
            oConsulta.Rows.Add(oConsulta.NewRow)

            oBindingSource.DataSource = oConsulta
            oBindingSource.Sort = "FUNCION"

            txtFuncion.DataSource = oBindingSource
            txtFuncion.DisplayMember = "FUNCION"
            txtFuncion.ValueMember = "FUNCION"
            txtFuncion.SelectedIndex = 0
        End Using

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            ' Same pattern as the situations combo: the display text is "tipo - description", TIPO
            ' is the bound value, and nothing is selected.
            Using oAdapter = New SqlDataAdapter("SELECT TIPO, LTRIM(STR(TIPO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_CONDICION ORDER BY TIPO", cn)
                oConsulta = New DataTable()
                oAdapter.Fill(oConsulta)

                txtCondicion.DataSource = oConsulta
                txtCondicion.DisplayMember = "DESCRIPCION"
                txtCondicion.ValueMember = "TIPO"

                txtCondicion.SelectedIndex = -1
            End Using
        End Using


        ' Each option starts with its numeric payment code. The blank first item is selected, so
        ' no payment form is preset.
        txtSICOSS_Forma_pago.Items.Add("")
        txtSICOSS_Forma_pago.Items.Add("1 - Efectivo")
        txtSICOSS_Forma_pago.Items.Add("2 - Cheque")
        txtSICOSS_Forma_pago.Items.Add("3 - Acreditación en cuenta")
        txtSICOSS_Forma_pago.SelectedIndex = 0

    End Sub


    Private Sub cmdBuscarCategoria_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarCategoria.Click
        ' When the user accepts the dialog, it fills the category code and description. The code
        ' box then gets focus, and SendTab is called.
        With frmBuscarCategoria1
            .ShowDialog()
            If .Cancelado = False Then
                txtCodigo_categoria.Text = .Codigo.ToString
                txtDescripcion_categoria.Text = oCATEGORIAS.SELECT_DESCRIPCION(.Codigo)
                txtCodigo_categoria.Focus()
                SendTab()
            End If
            .Dispose()
        End With
    End Sub


    Private Sub cmdBuscarLista_cr_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarLista_cr.Click
        ' Works like the category search, applied to the list code and its description from
        ' oLISTAS_CR.
        With frmBuscarListasCr1
            .ShowDialog()
            If .Cancelado = False Then
                txtCodigo_lista_cr.Text = .Codigo.ToString
                txtDescripcion_lista_cr.Text = oLISTAS_CR.SELECT_DESCRIPCION(.Codigo)
                txtCodigo_lista_cr.Focus()
                SendTab()
            End If
            .Dispose()
        End With
    End Sub


    Private Sub txtArea_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles txtArea.SelectedIndexChanged
        ' The partition list is cleared on every change, so clearing the area selection (index -1)
        ' leaves it empty.
        txtParticion.Items.Clear()
        If txtArea.SelectedIndex <> -1 Then
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()

                Using cm As SqlCommand = New SqlCommand("SELECT * FROM AREAS_PARTICIONES WHERE CODIGO = @CODIGO", cn)
                    ' The first two characters of the area text hold the padded code built in the
                    ' constructor, for example "7 " or "12".
                    cm.Parameters.AddWithValue("@CODIGO", Microsoft.VisualBasic.Left(txtArea.Text, 2))
                    Dim Reader1 As SqlDataReader = cm.ExecuteReader

                    While Reader1.Read
                        ' Partition codes are shown with two digits, so 3 is displayed as "03 -
                        ' desc".
                        txtParticion.Items.Add(Format(CShort(Reader1("codigo_particion")), "00") & " - " & Reader1("descripcion").ToString)
                    End While
                End Using
            End Using
        End If

    End Sub

    Private Sub txtSICOSS_Omitir_931_observaciones_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSICOSS_Omitir_931_observaciones.KeyPress
        ' Mayusculas filtering applies to the free-text observations field.
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

End Class
