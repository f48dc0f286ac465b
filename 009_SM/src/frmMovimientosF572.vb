' Lets the user pick a legajo and an ejercicio, shows the legajo's name and checks each item of
' lvMenu that already has data for that pair. Load prefills the ejercicio, and leaving either text
' box runs txtLegajo_LostFocus, which clears and refills the name and then reloads the check
' marks. cmdCargar_Click opens the dialog for the selected item with the same ejercicio and
' legajo, then reruns that lookup so the marks follow whatever the dialog changed. The order of
' lvMenu's items must match both the Select Case indexes in cmdCargar_Click and the Items(n)
' indexes in txtLegajo_LostFocus.
Imports SM
Imports System.Data.SqlClient
Imports BrimeLin

Public Class frmMovimientosF572

    ''' <summary>
    ''' Puts the form at the top-left corner. The ejercicio box is prefilled only when ANIO_ACTIVADO
    ''' is nonzero; with zero it keeps its designer text.
    ''' </summary>
    Private Sub frmMovimientosF572_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        If ANIO_ACTIVADO <> 0 Then
            txtEjercicio.Text = ANIO_ACTIVADO.ToString
        End If
    End Sub

    ''' <summary>
    ''' Nothing happens without a selected item. txtLegajo2 is cleared at the start of every lookup
    ''' and refilled only for numeric legajo text, so an empty name here blocks every dialog and
    ''' sends focus back to the legajo box.
    ''' </summary>
    Private Sub cmdCargar_Click(sender As Object, e As EventArgs) Handles cmdCargar.Click
        If lvMenu.SelectedItems.Count = 0 Then
            Return
        End If
        If txtLegajo2.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Return
        End If

        ' Index 0 opens the family dialog, 1 to 7 share one general-deductions dialog, 8 opens the
        ' other-employers dialog and 9 the accumulated-tax dialog. Each form is reached through
        ' its Visual Basic default instance, so after Dispose the next access builds a new
        ' instance and the values set here start fresh.
        Select Case lvMenu.SelectedItems(0).Index
            Case 0
                With frmMovimientosF572CargasFamiliares
                    .ejercicio = txtEjercicio.Text
                    ' Long.Parse throws on non-numeric text; reaching this line means the last
                    ' lookup found numeric text and a non-empty name.
                    .legajo = Long.Parse(txtLegajo.Text)
                    .ShowDialog()
                    .Dispose()
                End With
            Case 1
                ' Cases 1 to 7 differ only in concepto and instructivo, which the shared dialog
                ' receives before ShowDialog; adding a category here also needs a new lvMenu item
                ' and a new check-mark line in txtLegajo_LostFocus.
                With frmMovimientosF572DeduccionesGenerales
                    .ejercicio = txtEjercicio.Text
                    .legajo = Long.Parse(txtLegajo.Text)
                    .concepto = "PERSONAL DOMESTICO"
                    .instructivo = "Se informan en forma mensual antes del 20 de cada mes o anual antes del 5 de Enero del siguiente ejercicio.  Exigir comprobante de pago de aportes."
                    .ShowDialog()
                    .Dispose()
                End With
            Case 2
                With frmMovimientosF572DeduccionesGenerales
                    .ejercicio = txtEjercicio.Text
                    .legajo = Long.Parse(txtLegajo.Text)
                    .concepto = "CUOTAS MEDICAS"
                    .instructivo = "Comprende tanto los abonos del agente como los de los familiares declarados. Es de carácter anual. Se informa durante el mes de Diciembre hasta el 5 de Enero del siguiente ejercicio."
                    .ShowDialog()
                    .Dispose()
                End With
            Case 3
                With frmMovimientosF572DeduccionesGenerales
                    .ejercicio = txtEjercicio.Text
                    .legajo = Long.Parse(txtLegajo.Text)
                    .concepto = "SEPELIO"
                    .instructivo = "Corresponde rectificativa del F.572 en el mes de fallecimiento del agente o cargas de familia declaradas."
                    .ShowDialog()
                    .Dispose()
                End With
            Case 4
                With frmMovimientosF572DeduccionesGenerales
                    .ejercicio = txtEjercicio.Text
                    .legajo = Long.Parse(txtLegajo.Text)
                    .concepto = "SEGURO DE VIDA"
                    .instructivo = "Se declara en forma mensual antes del 20 de cada mes o anualmente antes del 5 de Enero del siguienet ejercicio."
                    .ShowDialog()
                    .Dispose()
                End With
            Case 5
                With frmMovimientosF572DeduccionesGenerales
                    .ejercicio = txtEjercicio.Text
                    .legajo = Long.Parse(txtLegajo.Text)
                    .concepto = "DONACIONES"
                    .instructivo = "Comprenden únicamente las correspondientes al fisco nacional, provincial y municipal. Se declaran durante el mes de Diciembre hasta el 5 del mes de Enero del siguiente ejercicio."
                    .ShowDialog()
                    .Dispose()
                End With
            Case 6
                With frmMovimientosF572DeduccionesGenerales
                    .ejercicio = txtEjercicio.Text
                    .legajo = Long.Parse(txtLegajo.Text)
                    .concepto = "INTERESES HIPOTECARIOS"
                    .instructivo = "Comprenden las correspondientes al casas o habitación. Se declaran durante el mes de Diciembre hasta el 5 del mes de Enero del siguiente ejercicio."
                    .ShowDialog()
                    .Dispose()
                End With
            Case 7
                With frmMovimientosF572DeduccionesGenerales
                    .ejercicio = txtEjercicio.Text
                    .legajo = Long.Parse(txtLegajo.Text)
                    .concepto = "GASTOS MEDICOS"
                    .instructivo = "Esta declaración es de carácter anual. Se declaran durante el mes de Diciembre hasta el 5 del mes de Enero del siguiente ejercicio."
                    .ShowDialog()
                    .Dispose()
                End With
            Case 8
                ' The other-employers dialog takes only ejercicio and legajo, like the family
                ' dialog in case 0.
                With frmMovimientosF572OtrosEmpleadores
                    .ejercicio = txtEjercicio.Text
                    .legajo = Long.Parse(txtLegajo.Text)
                    .ShowDialog()
                    .Dispose()
                End With
            Case 9
                ' This dialog uses upper-case property names, and its check mark comes from EXISTE
                ' rather than from a COUNT query.
                With frmMovimientosGananciasDeduccionImpuestoAcumulado
                    .EJERCICIO = txtEjercicio.Text
                    .LEGAJO = Long.Parse(txtLegajo.Text)
                    .ShowDialog()
                    .Dispose()
                End With
        End Select

        ' Reruns the lookup after the modal dialog has closed, so the name and every check mark
        ' reflect the current data for this legajo and ejercicio.
        txtLegajo_LostFocus(sender, e)
    End Sub

    ''' <summary>
    ''' Selecting all the text on focus lets a new legajo replace the old one as it is typed.
    ''' </summary>
    Private Sub txtLegajo_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyDown_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo.KeyDown
        ' F3 opens the same legajo search as the search button.
        If e.KeyCode = Keys.F3 Then cmdBuscarLegajo_Click(sender, e)
    End Sub

    Private Sub txtLegajo1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo.KeyPress
        ' Keystrokes go through the shared KeyPressed helper in its Entero mode, as the ejercicio
        ' box does.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Both text boxes, cmdCargar_Click and cmdBuscarLegajo_Click call this lookup. When the legajo
    ''' text is not numeric, it stops after clearing the name, and the check marks keep whatever
    ''' state the previous lookup left.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo.LostFocus
        txtLegajo2.Text = ""

        If Not IsNumeric(txtLegajo.Text) Then
            Exit Sub
        End If

        ' The name shown comes from oLEGAJOS.SELECT_NOMBRE. cmdCargar_Click treats an empty result
        ' as no legajo.
        txtLegajo2.Text = oLEGAJOS.SELECT_NOMBRE(CLng(txtLegajo.Text))

        ' One counter per table, each filled by a COUNT query below and read only after the
        ' connection is closed.
        Dim CONTADOR_DEDUCCIONES_FAMILIA As Integer = 0
        Dim CONTADOR_DEDUCCIONES_DOMESTICAS As Integer = 0
        Dim CONTADOR_DEDUCCIONES_CUOTAS_MEDICAS As Integer = 0
        Dim CONTADOR_DEDUCCION_SEPELIO As Integer = 0
        Dim CONTADOR_DEDUCCION_SEGUROS_VIDA As Integer = 0
        Dim CONTADOR_DEDUCCION_DONACIONES As Integer = 0
        Dim CONTADOR_DEDUCCION_HIPOTECARIO As Integer = 0
        Dim CONTADOR_DEDUCCION_GASTOS_MEDICOS As Integer = 0
        Dim CONTADOR_OTROS_EMPLEADORES As Integer = 0
        Dim CONTADOR_DEDUCCION_IMPUESTO_DH As Integer = 0
        Dim CONTADOR_DEDUCCIONES_GENERALES As Integer = 0

        ' A single connection is opened once and shared by all the COUNT queries. The Using block
        ' closes it even if a query throws, and a thrown error leaves the check marks unchanged.
        Using _oSqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            _oSqlConnection.Open()

            ' COUNT(*) always returns one row, 0 when nothing matches, so ExecuteScalar yields a
            ' number and CInt does not meet a null. Both parameters come straight from the text
            ' boxes as strings, and SQL Server converts them for the comparison.
            Using cmConsulta As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", _oSqlConnection)
                cmConsulta.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                cmConsulta.Parameters.AddWithValue("@EJERCICIO", txtEjercicio.Text)

                CONTADOR_DEDUCCIONES_FAMILIA = CInt(cmConsulta.ExecuteScalar())
            End Using

            ' The same pattern repeats for each table below: the legajo and the ejercicio filter
            ' the rows, and only whether the count is above zero is used later.
            Using cmConsulta As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_F572_DEDUCCIONES_DOMESTICAS WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", _oSqlConnection)
                cmConsulta.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                cmConsulta.Parameters.AddWithValue("@EJERCICIO", txtEjercicio.Text)

                CONTADOR_DEDUCCIONES_DOMESTICAS = CInt(cmConsulta.ExecuteScalar())
            End Using

            Using cmConsulta As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_F572_DEDUCCIONES_CUOTAS_MEDICAS WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", _oSqlConnection)
                cmConsulta.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                cmConsulta.Parameters.AddWithValue("@EJERCICIO", txtEjercicio.Text)

                CONTADOR_DEDUCCIONES_CUOTAS_MEDICAS = CInt(cmConsulta.ExecuteScalar())
            End Using

            Using cmConsulta As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_F572_DEDUCCIONES_SEPELIO WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", _oSqlConnection)
                cmConsulta.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                cmConsulta.Parameters.AddWithValue("@EJERCICIO", txtEjercicio.Text)

                CONTADOR_DEDUCCION_SEPELIO = CInt(cmConsulta.ExecuteScalar())
            End Using

            Using cmConsulta As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_F572_DEDUCCIONES_SEGURO_VIDA WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", _oSqlConnection)
                cmConsulta.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                cmConsulta.Parameters.AddWithValue("@EJERCICIO", txtEjercicio.Text)

                CONTADOR_DEDUCCION_SEGUROS_VIDA = CInt(cmConsulta.ExecuteScalar())
            End Using

            Using cmConsulta As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_F572_DEDUCCIONES_DONACIONES WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", _oSqlConnection)
                cmConsulta.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                cmConsulta.Parameters.AddWithValue("@EJERCICIO", txtEjercicio.Text)

                CONTADOR_DEDUCCION_DONACIONES = CInt(cmConsulta.ExecuteScalar())
            End Using

            Using cmConsulta As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_F572_DEDUCCIONES_HIPOTECARIO WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", _oSqlConnection)
                cmConsulta.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                cmConsulta.Parameters.AddWithValue("@EJERCICIO", txtEjercicio.Text)

                CONTADOR_DEDUCCION_HIPOTECARIO = CInt(cmConsulta.ExecuteScalar())
            End Using

            Using cmConsulta As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_F572_DEDUCCIONES_GASTOS_MEDICOS WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", _oSqlConnection)
                cmConsulta.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                cmConsulta.Parameters.AddWithValue("@EJERCICIO", txtEjercicio.Text)

                CONTADOR_DEDUCCION_GASTOS_MEDICOS = CInt(cmConsulta.ExecuteScalar())
            End Using

            ' Other employers have their own table, counted the same way, and it feeds item 8.
            Using cmConsulta As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_F572_OTROS_EMPLEADORES WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", _oSqlConnection)
                cmConsulta.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                cmConsulta.Parameters.AddWithValue("@EJERCICIO", txtEjercicio.Text)

                CONTADOR_OTROS_EMPLEADORES = CInt(cmConsulta.ExecuteScalar())
            End Using

            Using cmConsulta As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_F572_DEDUCCIONES_IMPUESTO_DH WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", _oSqlConnection)
                cmConsulta.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                cmConsulta.Parameters.AddWithValue("@EJERCICIO", txtEjercicio.Text)

                CONTADOR_DEDUCCION_IMPUESTO_DH = CInt(cmConsulta.ExecuteScalar())
            End Using

            Using cmConsulta As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", _oSqlConnection)
                cmConsulta.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                cmConsulta.Parameters.AddWithValue("@EJERCICIO", txtEjercicio.Text)

                CONTADOR_DEDUCCIONES_GENERALES = CInt(cmConsulta.ExecuteScalar())
            End Using
        End Using

        ' A count above zero checks the item and zero unchecks it. For example, 3 family rows for
        ' the typed legajo and ejercicio check item 0, and no rows clear it.
        lvMenu.Items(0).Checked = (CONTADOR_DEDUCCIONES_FAMILIA > 0)
        lvMenu.Items(1).Checked = (CONTADOR_DEDUCCIONES_DOMESTICAS > 0)
        lvMenu.Items(2).Checked = (CONTADOR_DEDUCCIONES_CUOTAS_MEDICAS > 0)
        lvMenu.Items(3).Checked = (CONTADOR_DEDUCCION_SEPELIO > 0)
        lvMenu.Items(4).Checked = (CONTADOR_DEDUCCION_SEGUROS_VIDA > 0)
        lvMenu.Items(5).Checked = (CONTADOR_DEDUCCION_DONACIONES > 0)
        lvMenu.Items(6).Checked = (CONTADOR_DEDUCCION_HIPOTECARIO > 0)
        lvMenu.Items(7).Checked = (CONTADOR_DEDUCCION_GASTOS_MEDICOS > 0)
        lvMenu.Items(8).Checked = (CONTADOR_OTROS_EMPLEADORES > 0)
        ' Item 9 is set from EXISTE, given the legajo as a Long and the ejercicio as text, instead
        ' of from one of the counters above.
        lvMenu.Items(9).Checked = oLEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO.EXISTE(CLng(txtLegajo.Text), txtEjercicio.Text)
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajo.Click
        ' BuscarLegajo returns the chosen legajo, and a result of 0 is treated as no choice, which
        ' leaves the box untouched.
        Dim fLegajo As Long = mBusarLegajo.BuscarLegajo(True, False)

        If fLegajo <> 0 Then
            txtLegajo.Text = fLegajo.ToString
            ' Setting Text does not raise LostFocus, so the lookup is called directly to fill the
            ' name and check marks before focus returns to the box and SendTab is called.
            txtLegajo_LostFocus(sender, e)
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub

    ''' <summary>
    ''' Selecting all the text on focus lets a new ejercicio replace the old one as it is typed.
    ''' </summary>
    Private Sub txtEjercicio_GotFocus(sender As Object, e As EventArgs) Handles txtEjercicio.GotFocus
        txtEjercicio.SelectAll()
    End Sub

    ''' <summary>
    ''' Only keystrokes that KeyPressed accepts in Entero mode reach the ejercicio box.
    ''' </summary>
    Private Sub txtEjercicio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEjercicio.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A double-click goes through cmdCargar_Click, with the same checks for a selected item and a
    ''' known legajo.
    ''' </summary>
    Private Sub lvMenu_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lvMenu.MouseDoubleClick
        cmdCargar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The counts depend on both the legajo and the ejercicio, so leaving the ejercicio box reruns
    ''' the same lookup.
    ''' </summary>
    Private Sub txtEjercicio_LostFocus(sender As Object, e As EventArgs) Handles txtEjercicio.LostFocus
        txtLegajo_LostFocus(sender, e)
    End Sub
End Class
