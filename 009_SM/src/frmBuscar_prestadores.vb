' Lets the user pick one active provider from a grid and hands back its CUIT. The constructor
' loads active rows once into a DataTable, sorted by NOMBRE through a BindingSource. Typing in the
' search box only changes that BindingSource's filter, without going back to the database. Aceptar
' or Cancelar set the public fields CANCELADO and CUIT and then hide the form rather than closing
' it, so the caller can still read them after ShowDialog returns.
Imports SM
Imports System.Data.SqlClient


Public Class frmBuscar_prestadores

    ''' <summary>
    ''' Assigning Nothing to a Boolean gives False, so the field starts as False until one of the
    ''' buttons sets it.
    ''' </summary>
    Public CANCELADO As Boolean = Nothing
    Public CUIT As String

    ''' <summary>
    ''' Holds every active row loaded at construction; filtering hides rows through bsREGISTROS and
    ''' never removes them from this table.
    ''' </summary>
    Public dt As DataTable = New DataTable
    Dim bsREGISTROS As BindingSource = New BindingSource


    Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada InitializeComponent().
        Using con As New SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            con.Open()
            ' The base SQL from oTABLA_PRESTADORES is concatenated with a WHERE clause, so that
            ' SQL must not already end in a WHERE or ORDER BY.
            Using da As New SqlDataAdapter(BrimeLin.oTABLA_PRESTADORES.SQL & " WHERE ACTIVO = 1", con)
                da.Fill(dt)
                bsREGISTROS.DataSource = dt
                bsREGISTROS.Sort = "NOMBRE"
            End Using
        End Using

        ' Only the designer's columns are shown, including dgcCUIT, which cmdAceptar_Click reads
        ' by name.
        dg.AutoGenerateColumns = False
        dg.DataSource = bsREGISTROS
        ' Shows the total number of rows loaded, not the number left visible by a filter.
        RegistrosToolStripStatusLabel.Text = dt.Rows.Count.ToString
    End Sub


    Private Sub txtNombre_item_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscar.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Mayusculas)

    End Sub

    Private Sub txtTipo_sexo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Mayusculas)

    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            If dg.CurrentRow IsNot Nothing Then
                ' Passing the KeyEventArgs as EventArgs is allowed because cmdAceptar_Click
                ' ignores both arguments.
                Call cmdAceptar_Click(sender, e)
            End If
        End If

    End Sub

    Private Sub txtDescripcion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged
        Filtro()
    End Sub

    Private Sub txtDescripcion_convenio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Filtro()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' With an empty result, or no selected row, the method stops here and CANCELADO keeps its
        ' previous value.
        If dg.CurrentRow Is Nothing Then
            Sylania_Mensajes_Pantalla.oMessageBox.MostrarError("Seleccione un registro.", "BUSCAR > LEGAJO > Aceptar", "", Nothing)
            Exit Sub
        End If

        CANCELADO = False
        ' Reads the cell through the column's Name, so renaming dgcCUIT in the designer must keep
        ' this in step.
        CUIT = dg.CurrentRow.Cells(dgcCUIT.Name).Value.ToString
        ' Hiding ends the modal ShowDialog loop while keeping the form and its fields alive for
        ' the caller.
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub Filtro()
        ' Builds a contains-match on the TEXTO_BUSCAR column. For example, typing 50% becomes
        ' TEXTO_BUSCAR LIKE '%50[%]%'. Empty text gives LIKE '%%', which matches every row whose
        ' TEXTO_BUSCAR is not null.
        bsREGISTROS.Filter = "TEXTO_BUSCAR LIKE '%" & EscaparLike(txtBuscar.Text) & "%'"

    End Sub

    ''' <summary>
    ''' Makes user text literal inside a DataColumn LIKE expression, where * and % are wildcards and
    ''' [ ] are the escape brackets. For example, O'BRIEN becomes O''BRIEN so the quoted string
    ''' literal is not cut short.
    ''' </summary>
    Private Function EscaparLike(ByVal s As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In s
            If c = "["c OrElse c = "]"c OrElse c = "*"c OrElse c = "%"c Then
                sb.Append("[").Append(c).Append("]")
            ElseIf c = "'"c Then
                sb.Append("''")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString
    End Function

    Private Sub chkActivos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Filtro()
    End Sub

    Private Sub chkBajas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Filtro()
    End Sub

    Private Sub txtNumero_documento_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtTipo_estado_civil_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCuil_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_categoria_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_situacion_revista_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCodigo_condicion_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFuncion_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtEgreso_desde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtEgreso_hasta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtIngreso_hasta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtIngreso_desde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNombre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBuscar.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the grid so the user can go from typing to choosing a row with
            ' the arrow keys.
            Me.dg.Focus()
        End If
    End Sub

    Private Sub txtCodigo_categoria_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Filtro()
    End Sub

    Private Sub txtCodigo_condicion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Filtro()
    End Sub

    Private Sub txtCodigo_situacion_revista_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Filtro()
    End Sub

    Private Sub txtCuil_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Filtro()
    End Sub

    Private Sub txtEgreso_desde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Filtro()
    End Sub

    Private Sub txtEgreso_hasta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Filtro()
    End Sub

    Private Sub txtFuncion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Filtro()
    End Sub

    Private Sub txtIngreso_desde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Filtro()
    End Sub

    Private Sub txtIngreso_hasta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Filtro()
    End Sub

    Private Sub txtNumero_documento_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Filtro()
    End Sub

    Private Sub txtTipo_estado_civil_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Filtro()
    End Sub


End Class

