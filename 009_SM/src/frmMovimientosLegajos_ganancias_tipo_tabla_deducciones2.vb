' Lets the user choose which income-tax deduction table type applies to the record in
' parametro_legajo for a given year, and saves that choice. The constructor loads the table types
' from the database into the combo with nothing preselected. Save checks the year and the
' selection, then inserts or updates through oLEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS and hides the
' form. Callers set parametro_legajo before saving and read cancelado once the form is hidden.
Imports BrimeLin

Public Class frmMovimientosLegajos_ganancias_tipo_tabla_deducciones2
    ''' <summary>
    ''' Starts True and only a successful save sets it False, so any other exit reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    Public parametro_legajo As Int64

    Public Sub New()
        InitializeComponent()
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM TIPOS_TABLA_DEDUCCION_GANANCIAS", cnn)
                Dim dt As New DataTable
                da.Fill(dt)
                Dim xBindingSource As New BindingSource
                xBindingSource.DataSource = dt
                txtTipo_tabla_deducciones.DataSource = xBindingSource
                txtTipo_tabla_deducciones.DisplayMember = "DESCRIPCION"
                txtTipo_tabla_deducciones.ValueMember = "TIPO"
                ' With no item selected, SelectedValue stays Nothing until the user picks one,
                ' which the check in the save handler relies on.
                txtTipo_tabla_deducciones.SelectedIndex = -1
            End Using
        End Using
    End Sub


    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim xEjercicio As Int16
        ' Empty text or values outside the Int16 range fail here, so "2024" passes and "" does
        ' not.
        If Int16.TryParse(txtEjercicio.Text, xEjercicio) = False Then
            MessageBox.Show("Ejercicio inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEjercicio.Focus()
            Exit Sub
        End If
        If xEjercicio < 2013 Then
            MessageBox.Show("El ejercicio no puede ser inferior a 2013.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEjercicio.Focus()
            Exit Sub
        End If
        If txtTipo_tabla_deducciones.SelectedValue Is Nothing Then
            MessageBox.Show("Seleccione la tabla de deduccines aplicable.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_tabla_deducciones.Focus()
            Exit Sub
        End If
        ' An existing row for this pair is updated instead of a second one being inserted.
        If oLEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS.EXISTE_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS(parametro_legajo, xEjercicio.ToString) = False Then
            oLEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS.INSERT_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS(parametro_legajo, xEjercicio.ToString, CShort(txtTipo_tabla_deducciones.SelectedValue))
        Else
            oLEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS.UDPATE_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS(parametro_legajo, xEjercicio.ToString, CShort(txtTipo_tabla_deducciones.SelectedValue))
        End If
        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        cancelado = False
        ' Hiding keeps the instance alive so the caller can still read cancelado.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtEjercicio_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtEjercicio.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtTabla_deducciones_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_tabla_deducciones.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub
End Class
