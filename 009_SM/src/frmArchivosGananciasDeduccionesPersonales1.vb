' Shows a fixed twelve-month grid of personal deduction amounts (minimum, spouse, child, family
' member, special) for a year typed by the user and a deduction table chosen in a combo box. The
' constructor builds the in-memory month table, binds it to the grid and fills the combo from
' TIPOS_TABLA_DEDUCCION_GANANCIAS. MostrarDataGrid refills the rows through
' oGANANCIAS_DEDUCCIONES, keyed by a period string "year/MM" plus the table type. LimpiarDataGrid
' blanks them. Editing one month opens a second form, and a copy action rebuilds the whole year
' from the year before.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Public Class frmArchivosGananciasDeduccionesPersonales1
    ''' <summary>
    ''' Holds one row per month, 1 to 12. Rows are never added or removed after the constructor,
    ''' only their amount columns are overwritten.
    ''' </summary>
    Private dtDatos As DataTable
    Private bsDatos As BindingSource

    Sub New()
        InitializeComponent()

        dtDatos = New DataTable

        Dim cl As DataColumn

        ' The column names are upper case, while later code reads them in lower case; DataRow
        ' lookup by name ignores case, so both refer to the same column.
        cl = dtDatos.Columns.Add("MES", GetType(Int16))
        cl = dtDatos.Columns.Add("DESCRIPCION_MES", GetType(String))
        cl = dtDatos.Columns.Add("MINIMO", GetType(Decimal))
        cl = dtDatos.Columns.Add("CONYUGE", GetType(Decimal))
        cl = dtDatos.Columns.Add("HIJO", GetType(Decimal))
        cl = dtDatos.Columns.Add("FAMILIAR", GetType(Decimal))
        cl = dtDatos.Columns.Add("ESPECIAL", GetType(Decimal))
        Dim row As DataRow

        For i = 1 To 12

            row = dtDatos.NewRow
            row.Item("mes") = i
            row.Item("descripcion_mes") = Format(i, "00") & " - " & oTIPOS_MES.SELECT_DESCRIPCION(CByte(i))
            row.Item("minimo") = DBNull.Value
            row.Item("conyuge") = DBNull.Value
            row.Item("hijo") = DBNull.Value
            row.Item("familiar") = DBNull.Value
            row.Item("especial") = DBNull.Value
            dtDatos.Rows.Add(row)
        Next

        bsDatos = New BindingSource

        bsDatos.DataSource = dtDatos

        ' Auto-generation is off, so the grid shows only the columns defined on it at design time,
        ' bound to these names.
        dg.AutoGenerateColumns = False
        dg.DataSource = bsDatos

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using da As SqlDataAdapter = New SqlDataAdapter("SELECT * FROM TIPOS_TABLA_DEDUCCION_GANANCIAS", cn)
                Dim dt As DataTable = New DataTable

                da.Fill(dt)

                Dim bs As BindingSource = New BindingSource
                bs.DataSource = dt
                ' Orders the combo entries by their TIPO code rather than by database order.
                bs.Sort = "TIPO"

                txtTipo_deduccion_personal.DisplayMember = "DESCRIPCION"
                txtTipo_deduccion_personal.ValueMember = "TIPO"
                txtTipo_deduccion_personal.DataSource = bs
                ' Starts with no table selected, so nothing is shown until the user picks one.
                txtTipo_deduccion_personal.SelectedIndex = -1
            End Using
        End Using

    End Sub

    Private Sub frmArchivosGananciasDeduccionesPersonales_Load(sender As Object, e As EventArgs) Handles Me.Load
        Top = 0
        Left = 0

        ' A zero ANIO_ACTIVADO means no preset year, and the year box stays as it is.
        If ANIO_ACTIVADO <> 0 Then
            txtEjercicio.Text = ANIO_ACTIVADO.ToString
            MostrarDataGrid()
        End If
    End Sub

    ''' <summary>
    ''' Clears the table choice when the year box loses focus, so the user must pick a table again
    ''' for the year entered. Clearing the selection raises SelectedIndexChanged, which may fill the
    ''' grid; LimpiarDataGrid runs afterwards, so the grid ends up blank.
    ''' </summary>
    Private Sub txtEjercicio_LostFocus(sender As Object, e As EventArgs) Handles txtEjercicio.LostFocus
        txtTipo_deduccion_personal.SelectedIndex = -1
        LimpiarDataGrid()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Close()
    End Sub

    Private Sub txtTabla_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtTipo_deduccion_personal.SelectedIndexChanged
        Dim ejercicio As Integer

        ' A year that is not an integer, including an empty box, blanks the grid instead of
        ' querying.
        If Not Integer.TryParse(txtEjercicio.Text, ejercicio) Then
            LimpiarDataGrid()
            Return
        End If

        MostrarDataGrid()
    End Sub

    Private Sub txtEjercicio_GotFocus(sender As Object, e As EventArgs) Handles txtEjercicio.GotFocus
        txtEjercicio.SelectAll()
    End Sub

    Private Sub txtEjercicio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEjercicio.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Builds each month's period key from the year text and the two-digit month, e.g. year 2024
    ''' and month 3 give "2024/03". Months with no stored record for that key and table get DBNull
    ''' in every amount column.
    ''' </summary>
    Private Sub MostrarDataGrid()
        For Each row As DataRow In dtDatos.Rows

            If oGANANCIAS_DEDUCCIONES.EXISTE(txtEjercicio.Text & "/" & Format(row.Item("mes"), "00"), CShort(txtTipo_deduccion_personal.SelectedValue)) = True Then

                row.Item("minimo") = oGANANCIAS_DEDUCCIONES.SELECT_MINIMO(txtEjercicio.Text & "/" & Format(row.Item("mes"), "00"), CShort(txtTipo_deduccion_personal.SelectedValue))
                row.Item("conyuge") = oGANANCIAS_DEDUCCIONES.SELECT_CONYUGE(txtEjercicio.Text & "/" & Format(row.Item("mes"), "00"), CShort(txtTipo_deduccion_personal.SelectedValue))
                row.Item("hijo") = oGANANCIAS_DEDUCCIONES.SELECT_HIJO(txtEjercicio.Text & "/" & Format(row.Item("mes"), "00"), CShort(txtTipo_deduccion_personal.SelectedValue))
                row.Item("familiar") = oGANANCIAS_DEDUCCIONES.SELECT_FAMILIAR(txtEjercicio.Text & "/" & Format(row.Item("mes"), "00"), CShort(txtTipo_deduccion_personal.SelectedValue))
                row.Item("especial") = oGANANCIAS_DEDUCCIONES.SELECT_ESPECIAL(txtEjercicio.Text & "/" & Format(row.Item("mes"), "00"), CShort(txtTipo_deduccion_personal.SelectedValue))

            Else
                row.Item("minimo") = DBNull.Value
                row.Item("conyuge") = DBNull.Value
                row.Item("hijo") = DBNull.Value
                row.Item("familiar") = DBNull.Value
                row.Item("especial") = DBNull.Value
            End If

        Next

    End Sub

    Private Sub LimpiarDataGrid()
        For Each row As DataRow In dtDatos.Rows
            row.Item("minimo") = DBNull.Value
            row.Item("conyuge") = DBNull.Value
            row.Item("hijo") = DBNull.Value
            row.Item("familiar") = DBNull.Value
            row.Item("especial") = DBNull.Value
        Next

    End Sub

    Private Sub cmdModificarRenglon_Click(sender As Object, e As EventArgs) Handles cmdModificarRenglon.Click
        Dim ejercicio As Integer

        If Not Integer.TryParse(txtEjercicio.Text, ejercicio) Then
            MessageBox.Show("Ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("No ha seleccionado el mes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Keeps the month number so the same row can be selected again after the grid is refilled.
        Dim fila As Int16 = CShort(dg.CurrentRow.Cells("dgcNumero_mes").Value)

        ' Passes the period key and table type to the edit form before showing it modally. The
        ' grid is reloaded only when the edit form reports it was not cancelled.
        With frmArchivosGananciasDeduccionesPersonales2
            .parametro_mes = txtEjercicio.Text & "/" & Format(dg.CurrentRow.Cells("dgcNumero_mes").Value, "00")
            .parametro_tabla = CShort(txtTipo_deduccion_personal.SelectedValue)
            .ShowDialog()

            If .cancelado = False Then
                MostrarDataGrid()

                bsDatos.Position = bsDatos.Find("MES", fila)
            End If

            ' Disposing the default instance means the next edit opens a fresh form with no
            ' leftover state.
            .Dispose()
        End With
    End Sub

    Private Sub cmdCopiarEjercicioAnterior_Click(sender As Object, e As EventArgs) Handles cmdCopiarEjercicioAnterior.Click

        ' Returns without any message when the user lacks the add permission for this screen.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "ARCHIVOS", "GANANCIAS - DEDUCCIONES PERSONALES") = False Then
            Return
        End If

        Dim ejercicio As Integer

        If Not Integer.TryParse(txtEjercicio.Text, ejercicio) Then
            MessageBox.Show("Ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' The default button is No, so pressing Enter does not start the replacement.
        If MessageBox.Show("Este proceso reemplazará cualquier dato existente en el ejercicio." & vbCrLf & vbCrLf & "Continuar?", _
                           "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Return
        End If

        Dim ejercicio_anterior = ejercicio - 1

        Using cn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' For each month, first deletes every row with the new period, whatever its TABLA, and
            ' then copies all rows of the same month one year earlier under the new period. For
            ' example, year 2024 month 5 deletes "2024/05" and copies from "2023/05". A month with
            ' no rows in the earlier year is left empty.
            For i As Int16 = 1 To 12

                Using cms As SqlCommand = New SqlCommand("DELETE FROM GANANCIAS_DEDUCCIONES " & _
                                                         "WHERE PERIODO = @PERIODO", cn)
                    cms.Parameters.AddWithValue("@PERIODO", txtEjercicio.Text & "/" & Format(i, "00"))
                    cms.ExecuteNonQuery()
                End Using

                Using cms2 As SqlCommand = New SqlCommand("INSERT GANANCIAS_DEDUCCIONES (PERIODO, TABLA, MINIMO, CONYUGE, HIJO, FAMILIAR, ESPECIAL) " & _
                                                        "SELECT @PERIODO, TABLA, MINIMO, CONYUGE, HIJO, FAMILIAR, ESPECIAL " & _
                                                        "FROM GANANCIAS_DEDUCCIONES " & _
                                                        "WHERE PERIODO = @PERIODO_ANTERIOR", cn)
                    cms2.Parameters.AddWithValue("@PERIODO", txtEjercicio.Text & "/" & Format(i, "00"))
                    cms2.Parameters.AddWithValue("@PERIODO_ANTERIOR", LTrim(ejercicio_anterior.ToString) & "/" & Format(i, "00"))
                    cms2.ExecuteNonQuery()
                End Using

            Next

        End Using

        ' Refreshes the grid for the currently selected table so the copied values show at once.
        MostrarDataGrid()

        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
End Class
