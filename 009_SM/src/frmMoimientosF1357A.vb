' Lists, for the year typed in txtAnio, the annual records stored in table F1357, and lets the
' user generate, delete, print and export them. Typing a year fills lvGrabados through
' MostrarGrabados. Nuevo takes a selection mode from a first dialog and builds a list of candidate
' legajos. A second dialog narrows that list by its checked rows, and Calcular then computes and
' inserts one record per legajo, each in its own transaction. Delete and print read the legajo
' from SubItems(1) of the checked lvGrabados rows, and during a run the Enabled state of the Nuevo
' button serves as the cancel signal.
Imports System.IO
Public Class frmMoimientosF1357A

    Private sw As StreamWriter

    Private Sub txtEjercicio_GotFocus(sender As Object, e As EventArgs) Handles txtAnio.GotFocus
        txtAnio.SelectAll()
    End Sub

    ''' <summary>
    ''' Typing goes through the shared KeyPressed helper in its integer mode, so the year box is
    ''' meant to take whole numbers.
    ''' </summary>
    Private Sub txtEjercicio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAnio.KeyPress
        KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Opens maximized at the top-left corner of the screen.
    ''' </summary>
    Private Sub frmMoimientosF649_Anual_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Rebuilds lvGrabados from the F1357 rows of type 1 for the typed year, ordered by name. Each
    ''' row has a blank first column, then legajo, name, determined tax, withheld plus payments on
    ''' account, the resulting balance, the year and a blank last column. Delete and print depend on
    ''' the legajo staying in SubItems(1).
    ''' </summary>
    Private Sub MostrarGrabados()

        Me.lvGrabados.Items.Clear()

        ' *** Abro la Conexion.
        Using SQLConexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SQLConexion.Open()

            ' *** Armo el Objeto Comando y el DataAdapeter para Traer Datos.
            Using SQLCommad As New System.Data.SqlClient.SqlCommand("SELECT * FROM F1357 WHERE ANIO = @ANIO AND TIPO = 1 ORDER BY NOMBRE", SQLConexion)
                ' The year is bound as the raw text of the box, so callers parse it first
                ' (LostFocus and the end of Nuevo) to keep an invalid entry from reaching the
                ' query.
                SQLCommad.Parameters.AddWithValue("@ANIO", Me.txtAnio.Text)
                Dim DRLECTOR As SqlClient.SqlDataReader = SQLCommad.ExecuteReader()
                While DRLECTOR.Read()
                    Dim ITEM = Me.lvGrabados.Items.Add("")
                    ITEM.SubItems.Add(DRLECTOR("legajo").ToString())
                    ITEM.SubItems.Add(DRLECTOR("nombre").ToString())
                    ITEM.SubItems.Add(Format(CDec(DRLECTOR("IMPUESTO_DETERMINADO")), "0.00"))
                    ' Both credits are shown as one figure, for example 600.00 withheld plus
                    ' 100.00 on account gives 700.00.
                    ITEM.SubItems.Add(Format(CDec(DRLECTOR("IMPUESTO_RETENIDO")) + CDec(DRLECTOR("IMPUESTO_PAGOS_CUENTA")), "0.00"))
                    ' The balance is determined minus both credits: 1000.00 - 600.00 - 100.00
                    ' gives 300.00, and a negative result means the credits exceed the tax.
                    ITEM.SubItems.Add(Format(CDec(DRLECTOR("IMPUESTO_DETERMINADO")) - CDec(DRLECTOR("IMPUESTO_RETENIDO")) - CDec(DRLECTOR("IMPUESTO_PAGOS_CUENTA")), "0.00"))
                    ITEM.SubItems.Add(DRLECTOR("ANIO").ToString())
                    ITEM.SubItems.Add("")
                End While
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Leaving the year box always clears the list, and it reloads only when the text parses as a
    ''' Short, so an empty or invalid year leaves the list empty.
    ''' </summary>
    Private Sub txtEjercicio_LostFocus(sender As Object, e As EventArgs) Handles txtAnio.LostFocus

        Me.lvGrabados.Items.Clear()

        If Short.TryParse(Me.txtAnio.Text, Nothing) = True Then
            Call Me.MostrarGrabados()
        End If

    End Sub

    Private Sub SalirToolStripButton1_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the whole annual generation: checks permission and the year, picks a candidate set,
    ''' lets the user confirm it, calls Calcular once per legajo with a progress bar and a cancel
    ''' option, then reloads the grid.
    ''' </summary>
    Private Sub NuevoToolStripButton1_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton1.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION ANUAL") = False Then
            Exit Sub
        End If
        '  **  Valido los datos de entrada.
        If Me.txtAnio.Text = "" Then
            MessageBox.Show("Indique el ejercicio.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtAnio.Focus()
            Exit Sub
        End If

        Dim oAnio As Short
        If Short.TryParse(Me.txtAnio.Text, oAnio) = False Then
            MessageBox.Show("Ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtAnio.Focus()
            Exit Sub
        End If

        ' ** DIALOGO
        Dim DPENDIENTE As frmMovimientosF1357A_Pendientes1
        Dim OPCION As Integer

        ' Both dialogs are the My.Forms default instances, read back through their CANCELADO and
        ' OPCION members after ShowDialog returns.
        DPENDIENTE = My.Forms.frmMovimientosF1357A_Pendientes1
        DPENDIENTE.ShowDialog()
        ' On cancel, OPCION stays 0, so no Case below matches, LEGAJOS stays empty and the run
        ' ends with the "No se hallaron legajos." message.
        If DPENDIENTE.CANCELADO = False Then
            OPCION = DPENDIENTE.OPCION
        End If

        DPENDIENTE.Dispose()
        DPENDIENTE = Nothing

        Me.Cursor = Cursors.WaitCursor

        Dim LEGAJOS As New List(Of Long)

        Select Case OPCION

            ' Mode 1 takes a single legajo. It is refused if it left before 31 December of the
            ' year or already has an annual record.
            Case 1
                ' * para un legajo
                Dim oLegajo = BuscarLegajo(True, False)

                ' A result of 0 from BuscarLegajo ends the run quietly, with the cursor restored
                ' first.
                If oLegajo = 0 Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                Using SQLConexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    SQLConexion.Open()

                    Using SQLCommad As New SqlClient.SqlCommand("SELECT * FROM LEGAJOS WHERE LEGAJO = @LEGAJO", SQLConexion)
                        SQLCommad.Parameters.AddWithValue("@LEGAJO", oLegajo)
                        Dim DRLEGAJO As SqlClient.SqlDataReader = SQLCommad.ExecuteReader()

                        DRLEGAJO.Read()

                        Dim egreso As Date
                        ' A missing exit date, or one on or after 31 December, becomes
                        ' Date.MaxValue, so the check below rejects only exits strictly before
                        ' that day. For year 2023, an exit on 2023-12-31 passes and one on
                        ' 2023-11-30 is refused.
                        If IsDBNull(DRLEGAJO("egreso")) = True Then
                            egreso = Date.MaxValue
                        Else
                            If CType(DRLEGAJO("egreso"), Date) >= DateSerial(CInt(Me.txtAnio.Text), 12, 31) Then
                                egreso = Date.MaxValue
                            Else
                                egreso = CType(DRLEGAJO("egreso"), Date)
                            End If
                        End If

                        ' ** Me fijo si el egreso es anterior al 31/12.

                        If egreso < DateSerial(Int32.Parse(Me.txtAnio.Text), 12, 31) Then
                            MessageBox.Show("Legajo con fecha de egreso anterior al 31/12.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else

                            ' When EXISTE_ANUAL reports true for this year, the
                            ' employee is refused.
                            If oF1357.EXISTE_ANUAL(oAnio, oLegajo) = True Then
                                MessageBox.Show("Liquidación anual existente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Else
                                LEGAJOS.Add(oLegajo)
                            End If
                        End If
                    End Using
                End Using

            ' Mode 2 walks the legajos with ACTIVO = 1. It keeps those that have income-tax
            ' concepts, have no annual record yet, and have no exit date or one on or after 12
            ' December.
            Case 2
                ' * dados de baja
                Using SQLConexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    SQLConexion.Open()

                    Using SQLCommad As New SqlClient.SqlCommand("SELECT * FROM LEGAJOS WHERE ACTIVO = 1 ORDER BY NOMBRE", SQLConexion)
                        Dim DRLEGAJO As SqlClient.SqlDataReader = SQLCommad.ExecuteReader()

                        Dim egreso As Date

                        Me.Cursor = Cursors.WaitCursor

                        While DRLEGAJO.Read()
                            Dim legajo = CType(DRLEGAJO("LEGAJO"), Long)

                            If IsDBNull(DRLEGAJO("egreso")) = True Then
                                egreso = Date.MaxValue
                            Else
                                ' Here the cutoff is 12 December. Any exit on or after it becomes
                                ' Date.MaxValue, so the test further down keeps the legajo: for
                                ' 2023, an exit on 2023-12-15 is kept and one on 2023-12-10 is
                                ' dropped.
                                If CType(DRLEGAJO("egreso"), Date) >= DateSerial(CInt(Me.txtAnio.Text), 12, 12) Then
                                    egreso = Date.MaxValue
                                Else
                                    egreso = CType(DRLEGAJO("egreso"), Date)
                                End If
                            End If

                            '  ** Me fijo que tenga conceptos utilizados para el IG el año anterior.
                            Using SQLCommand_0 As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                                                           "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO AND LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " &
                                                                           "INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                                                                           "WHERE LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO AND ((LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND CONCEPTOS.TIPO_GANANCIAS = 90) OR (LIQUIDACIONES_RECIBOS.ANIO = @ANIO_SIGUIENTE AND CONCEPTOS.TIPO_GANANCIAS = 91)) " &
                                                                           "GROUP BY LIQUIDACIONES_RECIBOS.LEGAJO", SQLConexion)
                                SQLCommand_0.Parameters.AddWithValue("@LEGAJO", DRLEGAJO("legajo"))
                                SQLCommand_0.Parameters.AddWithValue("@ANIO", Me.txtAnio.Text)
                                ' The following year is computed from the typed year, so entering
                                ' 2023 looks for type 91 concepts in 2024.
                                SQLCommand_0.Parameters.AddWithValue("@ANIO_SIGUIENTE", CShort(Me.txtAnio.Text) + 1)
                                ' GROUP BY returns no row when nothing matches. ExecuteScalar then
                                ' gives Nothing, which CLng turns into 0, so the legajo is
                                ' skipped.
                                If CLng(SQLCommand_0.ExecuteScalar()) > 0 Then
                                    ' ** Me fijo que no tenga generado el impuesto.
                                    If oF1357.EXISTE_ANUAL(oAnio, legajo) = False Then
                                        ' ** Me fijo si el egreso es mayor al 12/12 o no existe.
                                        If egreso >= DateSerial(oAnio, 12, 12) Then
                                            LEGAJOS.Add(legajo)
                                        End If
                                    End If
                                End If
                            End Using
                        End While

                        Me.Cursor = Cursors.Default

                    End Using
                End Using

            ' Mode 3 uses the same active-legajo scan and 12 December exit rule as mode 2, but
            ' without the concept-count test.
            Case 3
                ' * que no tengan generado el impuesto.
                Using SQLConexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    SQLConexion.Open()

                    Using SQLCommad As New SqlClient.SqlCommand("SELECT * FROM LEGAJOS WHERE ACTIVO = 1 ORDER BY NOMBRE", SQLConexion)
                        Dim DRLEGAJO As SqlClient.SqlDataReader = SQLCommad.ExecuteReader()

                        Dim egreso As Date

                        While DRLEGAJO.Read()
                            Dim legajo = CType(DRLEGAJO("LEGAJO"), Long)

                            If IsDBNull(DRLEGAJO("egreso")) = True Then
                                egreso = Date.MaxValue
                            Else
                                If CType(DRLEGAJO("egreso"), Date) >= DateSerial(CInt(Me.txtAnio.Text), 12, 12) Then
                                    egreso = Date.MaxValue
                                Else
                                    egreso = CType(DRLEGAJO("egreso"), Date)
                                End If
                            End If
                            ' *** Me fijo que no tenga generado el impuesto.
                            If oF1357.EXISTE_ANUAL(oAnio, legajo) = False Then
                                '  ** Me fijo si el egreso es mayor al 12/12 o no existe.
                                If egreso >= DateSerial(oAnio, 12, 12) Then
                                    LEGAJOS.Add(legajo)
                                End If
                            End If
                        End While
                    End Using
                End Using

            ' Mode 4 reads every legajo, with no ACTIVO filter, into a DataTable first. It keeps
            ' those whose gross remuneration for the year, as RemuneracionBrutaGanancias computes
            ' it, is at least 1500000 and which have no annual record yet.
            Case 4
                ' ** Todos
                Dim DT As New DataTable()
                Using SQLAdapter As New SqlClient.SqlDataAdapter("SELECT LEGAJO FROM LEGAJOS ORDER BY NOMBRE", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    SQLAdapter.Fill(DT)
                End Using

                Using SQLConexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    SQLConexion.Open()
                    For Each REGISTRO As DataRow In DT.Rows
                        Dim oLEGAJO = CType(REGISTRO(0), Long)

                        '  ** Me fijo que el legajo tenga la remuneración bruta mayor o igual a 1500000.
                        If LansaLin.M_GANANCIAS.RemuneracionBrutaGanancias(oLEGAJO, oAnio) >= 1500000 Then
                            '  ** Me fijo que no tenga generado el impuesto.
                            If oF1357.EXISTE_ANUAL(oAnio, oLEGAJO) = False Then
                                LEGAJOS.Add(oLEGAJO)
                            End If
                        End If
                    Next

                End Using

        End Select

        Me.Cursor = Cursors.Default

        ' An empty candidate list, including the case where the first dialog was cancelled, ends
        ' the run here with a message.
        If LEGAJOS.Count = 0 Then
            Fenix_Mensajes_Pantalla.oMessageBox.MostrarError("No se hallaron legajos.", "MOVIMIENTOS > F1357 Anual", "", Nothing)

            Exit Sub
        End If

        Dim LEGAJOS_SUJETOS As New List(Of Long)

        Dim DSUJETO As frmMovimientosF1357A_Pendientes2
        DSUJETO = My.Forms.frmMovimientosF1357A_Pendientes2
        ' The second dialog receives the candidates and the year. Only the rows the user leaves
        ' checked come back, with the legajo parsed from their SubItems(1).
        DSUJETO.PARAMETRO_LEGAJOS = LEGAJOS
        DSUJETO.PARAMETRO_EJERCICIO = oAnio
        DSUJETO.ShowDialog()
        If DSUJETO.CANCELADO = False Then
            For Each FILA As ListViewItem In DSUJETO.lv.CheckedItems
                LEGAJOS_SUJETOS.Add(Long.Parse(FILA.SubItems(1).Text))
            Next
        End If

        DSUJETO.Dispose()
        DSUJETO = Nothing

        ' Cancelling the second dialog, or checking nothing, ends the run quietly.
        If LEGAJOS_SUJETOS.Count = 0 Then
            Exit Sub
        End If

        ' Disabling Nuevo and showing Cancel arms the cancel signal.
        ' CancelarToolStripButton2_Click sets Enabled back to True, and the loop watches that
        ' flag.
        Me.CancelarToolStripButton2.Visible = True
        Me.NuevoToolStripButton1.Enabled = False

        Me.Cursor = Cursors.WaitCursor

        '  ** Empieza el proceso mensual de grabación.
        Me.ToolStripProgressBar1.Minimum = 0
        ' The bar runs from 0 to the number of selected legajos and advances by one after each
        ' success, so with 5 legajos it reads 5 when the last one is done.
        Me.ToolStripProgressBar1.Maximum = LEGAJOS_SUJETOS.Count
        For I = 0 To LEGAJOS_SUJETOS.Count - 1
            Dim oLEGAJO = LEGAJOS_SUJETOS.Item(I)

            Try
                ' Each Calcular commits its own transaction, so legajos already processed stay
                ' saved if a later one fails or the user cancels.
                Call Calcular(oLEGAJO, oAnio)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The first exception is shown and stops the whole batch instead of moving on to
                ' the next legajo.
                Exit For

            End Try

            Me.ToolStripProgressBar1.Value = I + 1

            ' DoEvents lets a pending Cancel click run, so the Enabled check just below can see it
            ' between legajos.
            Application.DoEvents()

            If Me.NuevoToolStripButton1.Enabled = True Then
                MessageBox.Show("El proceso fue interrumpido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit For
            End If
        Next

        Me.Cursor = Cursors.Default

        Me.ToolStripProgressBar1.Value = 0

        Call Me.MostrarGrabados()

        Me.NuevoToolStripButton1.Enabled = True

        ' Cancel is still visible only if the user did not press it, so the closing message is not
        ' shown after a cancel, because the cancel handler has already hidden the button.
        If Me.CancelarToolStripButton2.Visible = True Then
            Me.CancelarToolStripButton2.Visible = False
            MessageBox.Show("Proceso concluido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Restoring Nuevo's Enabled state is the whole cancel signal. The running loop in Nuevo sees
    ''' it after its next DoEvents and stops.
    ''' </summary>
    Private Sub CancelarToolStripButton2_Click(sender As Object, e As EventArgs) Handles CancelarToolStripButton2.Click

        Me.NuevoToolStripButton1.Enabled = True
        Me.CancelarToolStripButton2.Visible = False

    End Sub

    ''' <summary>
    ''' Deletes the annual record of each checked row for the typed year, after a permission check
    ''' and a confirmation whose default button is No.
    ''' </summary>
    Private Sub BorrarToolStripButton1_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton1.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION ANUAL") = False Then
            Exit Sub
        End If

        '  ** Valido antes de grabar.
        Dim oAnio As Short

        ' An unparsable year ends the delete quietly, with no message.
        If Short.TryParse(Me.txtAnio.Text, oAnio) = False Then
            Exit Sub
        End If

        If Me.lvGrabados.CheckedItems.Count = 0 Then
            MessageBox.Show("Debe seleccionar los items que desea eliminar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Ha seleccionado eliminar los items." & vbCrLf & vbCrLf & "Está seguro que desea eliminarlos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' ** Abro la Conexion.
        Using SQLConexion = New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SQLConexion.Open()

            For Each ELEMENTO As ListViewItem In Me.lvGrabados.CheckedItems
                ' Each row gets its own transaction, committed right away, so if a later row
                ' fails, earlier deletions stay done.
                Dim SQLTransaction As SqlClient.SqlTransaction = SQLConexion.BeginTransaction()
                ' The legajo comes from SubItems(1), the column MostrarGrabados fills. The 0
                ' passed next to the year matches the 0 that Calcular uses when it inserts.
                Call oF1357.DELETE(SQLTransaction, oAnio, 0, Long.Parse(ELEMENTO.SubItems(1).Text))
                SQLTransaction.Commit()
            Next

        End Using

        ' ** Previamente codeo la carga.
        Call Me.MostrarGrabados()

        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

    Private Sub TodosToolStripButton1_Click(sender As Object, e As EventArgs) Handles TodosToolStripButton1.Click

        For Each ITEM As ListViewItem In Me.lvGrabados.Items
            ITEM.Checked = True
        Next

    End Sub

    ''' <summary>
    ''' Builds a parameter table of the checked legajos and shows the report produced for them and
    ''' the typed year in the shared, non-modal report viewer.
    ''' </summary>
    Private Sub ImprimirToolStripButton1_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripButton1.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION ANUAL") = False Then
            Exit Sub
        End If

        Dim LEGAJOS = New DataSetF1357.PARAMETRO_LEGAJOSDataTable()

        For Each ITEM As ListViewItem In Me.lvGrabados.CheckedItems
            Dim OROW = LEGAJOS.NewPARAMETRO_LEGAJOSRow()
            OROW.LEGAJO = Long.Parse(ITEM.SubItems(1).Text)
            LEGAJOS.AddPARAMETRO_LEGAJOSRow(OROW)
        Next

        ' ** Le paso los datos a imprimir.
        Dim CR As crF1357
        ' The report is built for the year with 0 as its third argument, the same 0 used when
        ' records are inserted and deleted.
        CR = oMovimientosF1357Imprimir.Reporte(LEGAJOS, Short.Parse(Me.txtAnio.Text), 0)

        ' ** Chequeo que tenga por lo menos uno.
        If Me.lvGrabados.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione un legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The viewer is the My.Forms default instance opened with Show, so this form stays usable
        ' while the report is open.
        My.Forms.frmReportesViewer.crv.ReportSource = CR
        My.Forms.frmReportesViewer.Text = Me.Text
        My.Forms.frmReportesViewer.WindowState = FormWindowState.Maximized
        My.Forms.frmReportesViewer.Show()

    End Sub

    ''' <summary>
    ''' Flips the check state of every row, so rows that were checked become unchecked and the
    ''' others become checked.
    ''' </summary>
    Private Sub InvertirToolStripButton1_Click(sender As Object, e As EventArgs) Handles InvertirToolStripButton1.Click
        For Each ITEM As ListViewItem In Me.lvGrabados.Items
            ITEM.Checked = Not ITEM.Checked
        Next
    End Sub

    ''' <summary>
    ''' Exports the annual records of the typed year to a text file, through oMovimientosF135DDJJ,
    ''' after asking for a sequence number and a file name.
    ''' </summary>
    Private Sub GenerarDDJJSIRADIGToolStripButton1_Click(sender As Object, e As EventArgs) Handles GenerarDDJJSIRADIGToolStripButton1.Click
        Dim SECUENCIA As Short
        If Short.TryParse(Me.txtAnio.Text, Nothing) = False Then
            MessageBox.Show("Ejercicio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtAnio.Focus()
            Exit Sub
        End If
        Dim DDIALOGO As frmMovimientosF1357_Secuencia
        DDIALOGO = My.Forms.frmMovimientosF1357_Secuencia
        DDIALOGO.ShowDialog()
        If DDIALOGO.CANCELADO = False Then
            ' The sequence comes from the dialog as a byte. Cancel stores -1 instead, a value a
            ' byte cannot hold, so the test below can tell the two cases apart.
            SECUENCIA = CByte(DDIALOGO.txtSecuencia.Value)
        Else
            SECUENCIA = -1
        End If

        DDIALOGO.Dispose()
        DDIALOGO = Nothing

        If SECUENCIA < 0 Then
            Exit Sub
        End If

        '  ** Me guardo el nombre , y la extensón.
        Dim SFD As New SaveFileDialog()
        Try
            ' If the Documents folder cannot be resolved, the error is ignored and the dialog
            ' falls back to its default folder.
            SFD.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Catch ex As Exception
        End Try
        SFD.DefaultExt = "TXT"
        ' The suggested name joins characters 0 to 1, 3 to 10 and 12 of the organization's CUIT,
        ' skipping positions 2 and 11. The year follows as four digits plus "0000", then the
        ' sequence as four digits. For year 2023 and sequence 3, the ending is ".20230000.0003".
        SFD.FileName = "F1357." + oORGANIZACION.SELECT_PARAMETROS_CUIT().Substring(0, 2) + oORGANIZACION.SELECT_PARAMETROS_CUIT().Substring(3, 8) + oORGANIZACION.SELECT_PARAMETROS_CUIT().Substring(12, 1) + "." + Format(Int32.Parse(Me.txtAnio.Text), "0000") + Format(0, "0000") + "." + Format(SECUENCIA, "0000")

        ' Cancelling the dialog, or clearing the name, ends the export before any file is written.
        If SFD.ShowDialog() = Windows.Forms.DialogResult.Cancel OrElse SFD.FileName = "" Then
            Exit Sub
        End If

        oMovimientosF135DDJJ.PARAMETRO_ANIO = Short.Parse(Me.txtAnio.Text)
        ' Month 0 and the type A liquidation select the annual records, matching how Calcular
        ' inserts them.
        oMovimientosF135DDJJ.PARAMETRO_MES = 0
        oMovimientosF135DDJJ.PARAMETRO_TIPO = Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.A
        oMovimientosF135DDJJ.PARAMETRO_SECUENCIA = CByte(SECUENCIA)
        oMovimientosF135DDJJ.PARAMETRO_ARCHIVO = SFD.FileName
        Call oMovimientosF135DDJJ.Generar()

        '  ** Muestro el mensaje.
        MessageBox.Show("El archivo ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Computes one legajo's annual income-tax figures for the year and inserts them as a type A
    ''' record with month 0. Nuevo calls it once per selected legajo and catches what it throws.
    ''' </summary>
    Sub Calcular(ByVal legajo As Long, ByVal anio As Short)

        Dim DRLEGAJO As DataRow
        ' ** Me fijo el periodo.
        Using SQLAdapter As New SqlClient.SqlDataAdapter("SELECT * FROM LEGAJOS WHERE LEGAJO = @LEGAJO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SQLAdapter.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
            Dim DTLEGAJOS = New DataTable
            SQLAdapter.Fill(DTLEGAJOS)
            ' Rows(0) throws if the legajo has no row in LEGAJOS, and Nuevo shows that exception
            ' and stops the batch.
            DRLEGAJO = DTLEGAJOS.Rows(0)
        End Using

        ' *** Capturo los importes.
        Dim oGANANCIAS As New LansaLin.ClassGanancias2023()
        ' The calculation covers month 12 for the type A liquidation. Its RESULTADO_ properties
        ' hold everything the insert below passes on.
        oGANANCIAS.Calcular(legajo, anio, 12, Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.A, Nothing, False)

        ' *** Abro la Conexion.
        Using SQLConexion As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            SQLConexion.Open()

            ' ** Abro la transacci?n.
            Dim SQLTransaction As SqlClient.SqlTransaction = SQLConexion.BeginTransaction()

            '  ** Inserto el encabezado.
            Call oF1357.INSERT(SQLTransaction, anio, 0, Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.A, legajo, DRLEGAJO("nombre").ToString(), oGANANCIAS.RESULTADO_FECHA_DESDE,
                              oGANANCIAS.RESULTADO_FECHA_HASTA, oGANANCIAS.RESULTADO_MESES, oGANANCIAS.RESULTADO_BENEFICIO, oGANANCIAS.RESULTADO_TRANSPORTE_LARGA_DISTANCIA,
                              oGANANCIAS.RESULTADO_REMUNERACION_BRUTA, oGANANCIAS.RESULTADO_REMUNERACION_BRUTA_EVENTUAL, oGANANCIAS.RESULTADO_REMUNERACION_SAC_1RACUOTA, oGANANCIAS.RESULTADO_REMUNERACION_SAC_2DACUOTA,
                              oGANANCIAS.RESULTADO_REMUNERACION_HORAS_EXTRAS, oGANANCIAS.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS, oGANANCIAS.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO, oGANANCIAS.RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD, oGANANCIAS.RESULTADO_REMUNERACION_FALLO_CAJA,
                              oGANANCIAS.RESULTADO_REMUNERACION_EXENTO, oGANANCIAS.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO, oGANANCIAS.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO, oGANANCIAS.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO, oGANANCIAS.RESULTADO_REMUNERACION_EXENTO_L27549,
                              oGANANCIAS.RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO, oGANANCIAS.RESULTADO_REMUNERACION_FALLO_CAJA_EXENTO, oGANANCIAS.RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO, oGANANCIAS.RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO,
                              oGANANCIAS.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA, oGANANCIAS.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL, oGANANCIAS.RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA, oGANANCIAS.RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA,
                              oGANANCIAS.RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES, oGANANCIAS.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES, oGANANCIAS.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES, oGANANCIAS.RESULTADO_REMUNERACION_EXENTO_EMPLEADORES,
                              oGANANCIAS.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES, oGANANCIAS.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES, oGANANCIAS.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES,
                              oGANANCIAS.RESULTADO_TOTAL_REMUNERACION_GRAVADA, oGANANCIAS.RESULTADO_TOTAL_REMUNERACION_EXENTA, oGANANCIAS.RESULTADO_TOTAL_REMUNERACION_GRAVADA + oGANANCIAS.RESULTADO_TOTAL_REMUNERACION_EXENTA,
                              oGANANCIAS.RESULTADO_DEDUCCION_JUBILACION, oGANANCIAS.RESULTADO_DEDUCCION_OBRA_SOCIAL, oGANANCIAS.RESULTADO_DEDUCCION_CUOTA_SINDICAL, oGANANCIAS.RESULTADO_DEDUCCION_OTROS_DESCUENTOS,
                              oGANANCIAS.RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES, oGANANCIAS.RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES, oGANANCIAS.RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES, oGANANCIAS.RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES,
                              oGANANCIAS.RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES, oGANANCIAS.RESULTADO_DEDUCCION_SEGURO_VIDA, oGANANCIAS.RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO, oGANANCIAS.RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION, oGANANCIAS.RESULTADO_DEDUCCION_GASTOS_SEPELIO,
                              oGANANCIAS.RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS, oGANANCIAS.RESULTADO_DEDUCCION_DONACIONES_FISCO, oGANANCIAS.RESULTADO_DEDUCCION_HONORARIOS_MEDICOS, oGANANCIAS.RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS, oGANANCIAS.RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL,
                              oGANANCIAS.RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION, oGANANCIAS.RESULTADO_DEDUCCION_ALQUILER_VIVIENDA, oGANANCIAS.RESULTADO_DEDUCCION_PERSONAL_DOMESTICO, oGANANCIAS.RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR, oGANANCIAS.RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO, oGANANCIAS.RESULTADO_TOTAL_DEDUCCION_GENERAL, oGANANCIAS.RESULTADO_DEDUCCION_GNI,
                              oGANANCIAS.RESULTADO_DEDUCCION_ESPECIAL, oGANANCIAS.RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628, oGANANCIAS.RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628,
                              oGANANCIAS.RESULTADO_DEDUCCION_ESPECIFICA,
                              oGANANCIAS.RESULTADO_DEDUCCION_FAMILIARES, oGANANCIAS.RESULTADO_DEDUCCION_CONYUGE, oGANANCIAS.RESULTADO_CANTIDAD_HIJOS, oGANANCIAS.RESULTADO_DEDUCCION_HIJOS, oGANANCIAS.RESULTADO_TOTAL_DEDUCCION_PERSONAL,
                              oGANANCIAS.RESULTADO_IMPUESTO_REMUNERACION_NETA, oGANANCIAS.RESULTADO_IMPUESTO_ALICUOTA_90, oGANANCIAS.RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS, oGANANCIAS.RESULTADO_IMPUESTO_DETERMINADO, oGANANCIAS.RESULTADO_IMPUESTO_RETENIDO,
                              oGANANCIAS.RESULTADO_IMPUESTO_PAGOS_CUENTA, oGANANCIAS.RESULTADO_IMPUESTO_SALDO)

            ' ** Cierro la Transacción y grabo.
            SQLTransaction.Commit()

        End Using

        oGANANCIAS = Nothing

    End Sub

End Class
