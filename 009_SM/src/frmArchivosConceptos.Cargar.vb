' Builds the concepts-file form's lookup controls before the user can edit anything. The
' constructor detaches the deposits tab when the parameter says the company does not use it, but
' keeps its bindings alive. The Load handler then disables editing and fills each type and account
' combo box from its SQL Server lookup table through a sorted BindingSource. It also fills the
' liquidation-type and agreement list boxes with a data reader, and only then calls FillGrid and
' clears the status text.
Imports System.Data.SqlClient
Imports BrimeLin

Partial Public Class frmArchivosConceptos
    Inherits System.Windows.Forms.Form

    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape

    ''' <summary>
    ''' Starts at 0; the table and binding source are created empty when the form is built.
    ''' </summary>
    Dim Codigo As Integer = 0
    Dim dtConceptos As New DataTable
    Dim bsConceptos As New BindingSource


    Sub New()
        ' Llamada requerida para el diseñador.
        InitializeComponent()

        'Esto es para saber si la empresa usa Depositos Judiciales
        'Son en la base del SRT
        If oPARAMETROS.SELECT_PARAMETROS_MOSTRAR_DEJOS() = False Then
            ' Removing the page from its TabControl hides the tab, but the page and its controls
            ' still exist.
            TabPageDejos.Parent = Nothing
            ' Its lists still bind (type 0, none), as the concept is saved and exported with them.
            TabPageDejos.BindingContext = BindingContext
        End If
        'Agrega cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub frmArchivosConceptos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'EMPAREJAMIENTO DE LOS TIPOS DE REMUNERACION
        Hablilitacion(False)

        ' This connection is never opened here, because Fill opens and closes it by itself.
        Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' STR right-justifies the number, LTRIM strips the padding, and LEFT pads it to two
            ' characters, so TIPO 5 shows as "5  - " plus the description.
            Using oAdapter As New SqlClient.SqlDataAdapter("SELECT TIPO, LEFT(LTRIM(STR(TIPO)) + '  ', 2) + ' - ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_CONCEPTO ORDER BY TIPO", oConn)
                Dim dt As New DataTable
                oAdapter.Fill(dt)
                txtTipo.DataSource = dt
                txtTipo.DisplayMember = "DESCRIPCION"
                txtTipo.ValueMember = "TIPO"
            End Using
        End Using

        Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            Using oAdapter As New SqlClient.SqlDataAdapter("SELECT TIPO, LEFT(LTRIM(STR(TIPO)) + '  ', 2) + ' - ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_DEJOS ORDER BY TIPO", oConn)
                Dim dt As New DataTable
                oAdapter.Fill(dt)

                ' Adds a "none" entry with TIPO 0 and an empty description.
                Dim fila As DataRow = dt.NewRow()
                fila("tipo") = 0
                fila("descripcion") = ""
                dt.Rows.Add(fila)

                Dim desc As New BindingSource
                desc.DataSource = dt
                ' Sorting through the BindingSource moves the appended row from the end of the
                ' table to its place by TIPO.
                desc.Sort = "TIPO"

                txtTipo_dejos.DataSource = desc
                txtTipo_dejos.DisplayMember = "DESCRIPCION"
                txtTipo_dejos.ValueMember = "TIPO"

            End Using
        End Using

        Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            ' This table pads to three characters instead of two, so TIPO 12 shows as "12  - "
            ' plus the description.
            Using oAdapter As New SqlClient.SqlDataAdapter("SELECT TIPO, LEFT(LTRIM(STR(TIPO)) + '   ', 3) + ' - ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_GANANCIAS ORDER BY TIPO", oConn)
                Dim dt As New DataTable
                oAdapter.Fill(dt)

                Dim fila As DataRow = dt.NewRow()
                fila("tipo") = 0
                fila("descripcion") = ""
                dt.Rows.Add(fila)

                Dim desc As New BindingSource
                desc.DataSource = dt
                desc.Sort = "TIPO"

                txtTipo_ganancias.DataSource = desc
                txtTipo_ganancias.DisplayMember = "DESCRIPCION"
                txtTipo_ganancias.ValueMember = "TIPO"
            End Using
        End Using

        ' Selects the first row by TIPO, which is the blank 0 row unless the table holds a lower
        ' code.
        txtTipo_ganancias.SelectedIndex = 0


        'EMPAREJAMIENTO DE LAS CUENTAS
        Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            Using oAdapter As New SqlClient.SqlDataAdapter("SELECT CODIGO, LTRIM(STR(CODIGO)) + ' - ' + DESCRIPCION AS DESCRIPCION FROM CUENTAS ORDER BY CODIGO", oConn)
                Dim dt As New DataTable
                Dim fila As DataRow

                Dim desc As New BindingSource

                oAdapter.Fill(dt)

                ' This row is left all DBNull, and an ascending sort puts nulls first, so index 0
                ' becomes the empty account.
                fila = dt.NewRow()
                dt.Rows.Add(fila)

                desc.DataSource = dt
                desc.Sort = "CODIGO"

                txtCuenta.DataSource = desc
                txtCuenta.DisplayMember = "DESCRIPCION"
                txtCuenta.ValueMember = "CODIGO"
                If dt.Rows.Count > 0 Then txtCuenta.SelectedIndex = 0 Else txtCuenta.SelectedValue = DBNull.Value

            End Using

            'EMPAREJAMIENTO DE LOS TIPOS DE LIQUIDACION

            Dim oCmd As New SqlClient.SqlCommand("SELECT * FROM TIPOS_LIQUIDACION ORDER BY DESCRIPCION", oConn)

            Dim oDr As SqlDataReader

            oDr = oCmd.ExecuteReader

            While oDr.Read
                ' Only the description text goes into the list, not the code.
                lbxTipos_liquidacion.Items.Add(oDr.Item("descripcion").ToString)
            End While
            oDr.Close()

            'EMPAREJAMIENTO DE LOS CONVENIOS

            Dim oCmda As New SqlClient.SqlCommand("SELECT * FROM CONVENIOS ORDER BY CODIGO", oConn)

            Dim oDra As SqlDataReader

            oDra = oCmda.ExecuteReader

            While oDra.Read
                ' Pads or cuts the code to four characters and then adds two spaces, so code 12
                ' shows as "12    " followed by the description.
                lbxConvenios.Items.Add(Strings.Left(oDra.Item("codigo").ToString & "    ", 4) & "  " & oDra.Item("descripcion").ToString)
            End While
            oDra.Close()

            ' No blank row is added and the query has no ORDER BY, so the order comes only from
            ' the BindingSource sort.
            Using oAdapter As New SqlClient.SqlDataAdapter("SELECT TIPO, LEFT(LTRIM(STR(TIPO)) + '  ', 2) + ' - ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_CONCEPTO_SICOSS", oConn)
                Dim dt As New DataTable
                oAdapter.Fill(dt)

                Dim desc As New BindingSource

                desc.DataSource = dt
                desc.Sort = "TIPO"

                txtTipo_sicoss.DataSource = desc
                txtTipo_sicoss.DisplayMember = "DESCRIPCION"
                txtTipo_sicoss.ValueMember = "TIPO"
            End Using
            txtTipo_sicoss.SelectedIndex = 0

            Using oAdapter As New SqlClient.SqlDataAdapter("SELECT TIPO, LEFT(LTRIM(STR(TIPO)) + '  ', 2) + ' - ' + DESCRIPCION AS DESCRIPCION FROM TIPOS_CONCEPTO_TC", oConn)
                Dim dt As New DataTable
                oAdapter.Fill(dt)

                Dim desc As New BindingSource

                desc.DataSource = dt
                desc.Sort = "TIPO"

                txtTipoConceptoTC.DataSource = desc
                txtTipoConceptoTC.DisplayMember = "DESCRIPCION"
                txtTipoConceptoTC.ValueMember = "TIPO"
            End Using
            ' With -1 the TC combo starts with no selection, unlike the SICOSS combo above.
            txtTipoConceptoTC.SelectedIndex = -1
            ' Runs last, once every combo box and list box has its data source.
            FillGrid()
        End Using
        ' Clears the status strip item named "proceso".
        ProcesoStatusStrip.Items("proceso").Text = ""
    End Sub


End Class
