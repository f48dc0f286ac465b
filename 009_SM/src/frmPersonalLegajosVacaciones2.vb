' Dialog that adds or edits one vacation period for the employee record in legajo. The caller sets
' legajo, and for an edit also anio, dias_vacaciones, desde and hasta, then shows the form and
' reads cancelado once it hides. Load fills the boxes only in edit mode. Saving checks the fields,
' asks SQL Server whether the typed range overlaps another period of the same legajo, and then
' inserts or updates. The form hides instead of closing, so its public fields stay readable
' afterwards.
Imports BrimeLin

Public Class frmPersonalLegajosVacaciones2

    'Input
    Public legajo As Long
    'Input / Output
    Public anio As Short

    ''' <summary>
    ''' Only read on load in edit mode; the saved value always comes from txtDias_vacaciones.
    ''' </summary>
    Public dias_vacaciones As Short
    ''' <summary>
    ''' Left at Nothing (the default Date) for a new record. When set, desde and hasta hold the
    ''' original range and identify the row to update.
    ''' </summary>
    Public desde As Date = Nothing
    Public hasta As Date = Nothing
    Public tipo As Short = Short.MinValue

    'Output
    Public cancelado As Boolean = True

    Private Sub frmPersonalLegajosVacaciones2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only desde is tested to pick edit mode. txtResolucion and txtComentarios are not
        ' prefilled here, so an update writes whatever those boxes hold when saving.
        If desde <> Nothing Then
            txtAnio.Text = anio.ToString
            txtDias_vacaciones.Text = dias_vacaciones.ToString

            ' Shown as dd/MM/yyyy; cmdGrabar_Click reads it back with IsDate and Date.Parse under
            ' the current culture.
            txtDesde.Text = Format(desde, "dd/MM/yyyy")
            txtHasta.Text = Format(hasta, "dd/MM/yyyy")
        End If

    End Sub

    ''' <summary>
    ''' Each GotFocus handler selects the whole text, so typing replaces the value instead of
    ''' appending to it.
    ''' </summary>
    Private Sub txtDesde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesde.GotFocus
        txtDesde.SelectAll()
    End Sub
    ''' <summary>
    ''' The date boxes, year and days all use the Entero mode of KeyPressed; the real date check is
    ''' IsDate when saving.
    ''' </summary>
    Private Sub txtDesde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtComentarios_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub
    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtTipo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: year, days, from, to, then overlap. The first failure shows a
    ''' message, focuses that box and stops, so nothing is written.
    ''' </summary>
    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Dim existe_rango As Boolean

        ' IsNumeric also accepts text such as "70000" or "12.5". Short.Parse then throws inside
        ' the Try below, and the exception text is shown instead.
        If Not IsNumeric(txtAnio.Text) Then
            MessageBox.Show("Año incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAnio.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtDias_vacaciones.Text) Then
            MessageBox.Show("Días de vacaciones incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDias_vacaciones.Focus()
            Exit Sub
        End If

        If Not IsDate(txtDesde.Text) Then
            MessageBox.Show("Fecha desde incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If

        If Not IsDate(txtHasta.Text) Then
            MessageBox.Show("Fecha hasta incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If

        ' Both original dates at Nothing means a new record. The same test chooses insert versus
        ' update further down.
        If desde = Nothing And hasta = Nothing Then
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()

                'Verifica existencia de la fecha Desde/Hasta ingresada

                Using cm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_VACACIONES " & _
                                                     "WHERE LEGAJO = @legajo " & _
                                                     "AND DESDE <= @hasta_nueva " & _
                                                     "AND HASTA >= @desde_nueva", cn)
                    ' Two ranges overlap when the stored DESDE <= new hasta and the stored HASTA
                    ' >= new desde. Shared endpoints count: stored 01/02–15/02 against new
                    ' 15/02–20/02 gives 15/02 <= 20/02 and 15/02 >= 15/02, so it is a conflict.
                    cm.Parameters.Add("@legajo", SqlDbType.BigInt).Value = legajo
                    ' Dates are sent as 8-character yyyyMMdd text rather than as date parameters.
                    cm.Parameters.Add("@hasta_nueva", SqlDbType.VarChar, 8).Value = Format(Date.Parse(txtHasta.Text), "yyyyMMdd")
                    cm.Parameters.Add("@desde_nueva", SqlDbType.VarChar, 8).Value = Format(Date.Parse(txtDesde.Text), "yyyyMMdd")

                    ' COUNT(*) comes back as an Object; any count above zero blocks the save.
                    existe_rango = CInt(cm.ExecuteScalar()) > 0

                End Using
            End Using

            If existe_rango Then
                MessageBox.Show("El rango de fechas entra en conflicto con otras vacaciones.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

        Else

            ' Edit mode runs the same overlap test but leaves out the row being edited. Without
            ' that, changing 01/02–15/02 to 01/02–20/02 would conflict with itself.
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            'Verifica existencia de la fecha Desde/Hasta ingresada

            Using cm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_VACACIONES " & _
                                                     "WHERE LEGAJO = @legajo " & _
                                                     "AND DESDE <= @hasta_nueva " & _
                                                     "AND HASTA >= @desde_nueva " & _
                                                     "AND NOT (DESDE = @desde_original " & _
                                                     "AND HASTA = @hasta_original)", cn)
                    cm.Parameters.Add("@legajo", SqlDbType.BigInt).Value = legajo
                    cm.Parameters.Add("@hasta_nueva", SqlDbType.VarChar, 8).Value = Format(Date.Parse(txtHasta.Text), "yyyyMMdd")
                    cm.Parameters.Add("@desde_nueva", SqlDbType.VarChar, 8).Value = Format(Date.Parse(txtDesde.Text), "yyyyMMdd")
                    ' The original range is formatted from the fields, not from the boxes, so it
                    ' still matches the stored row after the user changes the dates.
                    cm.Parameters.Add("@desde_original", SqlDbType.VarChar, 8).Value = Format(desde, "yyyyMMdd")
                    cm.Parameters.Add("@hasta_original", SqlDbType.VarChar, 8).Value = Format(hasta, "yyyyMMdd")

                    existe_rango = CInt(cm.ExecuteScalar()) > 0

                End Using
            End Using

            If existe_rango Then
                MessageBox.Show("El rango de fechas entra en conflicto con otras vacaciones.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        If desde = Nothing And hasta = Nothing Then

            Try
                ' cancelado turns False only after the insert returns, so a failed insert leaves
                ' the caller seeing a cancel.
                INSERT_LEGAJOS_VACACIONES(legajo, Short.Parse(txtAnio.Text), Short.Parse(txtDias_vacaciones.Text), Date.Parse(txtDesde.Text), Date.Parse(txtHasta.Text), txtResolucion.Text, txtComentarios.Text)
                cancelado = False

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Me.Hide()

            Catch ex As Exception
                ' On any error the form stays open with the typed values, so the user can correct
                ' them and save again.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Else
            Try
                ' The original desde and hasta come first as the row key, followed by the new
                ' values taken from the boxes.
                UPDATE_LEGAJOS_VACACIONES(legajo, desde, hasta, Short.Parse(txtAnio.Text), Short.Parse(txtDias_vacaciones.Text), Date.Parse(txtDesde.Text), Date.Parse(txtHasta.Text), txtResolucion.Text, txtComentarios.Text)
                cancelado = False

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Me.Hide()

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Set back to True explicitly, so a cancel is reported even if an earlier save on this
        ' same instance had made it False.
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtHasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHasta.GotFocus
        txtHasta.SelectAll()
    End Sub

    Private Sub txtHasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtAnio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnio.GotFocus
        txtAnio.SelectAll()
    End Sub

  
    Private Sub txtAnio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnio.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDias_vacaciones_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDias_vacaciones.GotFocus
        txtDias_vacaciones.SelectAll()
    End Sub

    Private Sub txtDias_vacaciones_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDias_vacaciones.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtResolucion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResolucion.GotFocus
        txtResolucion.SelectAll()
    End Sub

    ''' <summary>
    ''' Resolution and comments use the Otros mode, unlike the Entero mode on the numeric and date
    ''' boxes.
    ''' </summary>
    Private Sub txtResolucion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtResolucion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
