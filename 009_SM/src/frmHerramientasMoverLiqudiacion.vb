Imports BrimeLin
Imports BrimeLin.oLIQUIDACIONES
Imports System.Data.SqlClient

''' <summary>
''' Moves a payroll run, keyed by year, month and run number, to another key. The three key columns
''' are rewritten in every related table inside one SQL Server transaction.
''' </summary>
Public Class frmHerramientasMoverLiqudiacion

    ''' <summary>
    ''' Opens the run search dialog and copies the chosen run into the origin box.
    ''' </summary>
    Private Sub cmdBuscarPeriodo_Click(sender As Object, e As EventArgs) Handles cmdBuscarPeriodo.Click
        ' The With block works on the project's default instance of the search form. Every member
        ' read inside it (.cancelado, .anio, .mes, .liquidacion) therefore comes from the same
        ' form object the user has just closed.
        With frmBuscarLiquidacion
            ' ShowDialog is modal, so execution waits here until the user closes the search form.
            ' By the time the next line runs, the fields read below already hold either the user's
            ' choice or the cancel state.
            .ShowDialog()
            ' A cancelled search leaves whatever origin text was already typed.
            If Not .cancelado Then
                ' Builds the text in the "0000/00-00" mask format. Format pads month and run
                ' number to two digits, so month 3 and run 1 become "/03-01" after the year.
                ' Without the padding the mask positions would not line up.
                Me.txtPeriodo_origen.Text = .anio.ToString & "/" & Format(.mes, "00") & "-" & Format(.liquidacion, "00")
                ' Focus moves to the origin box before SendTab is called, so SendTab acts with
                ' that box as the active control rather than with the search button.
                Me.txtPeriodo_origen.Focus()
                ' This runs only on the path where the search was not cancelled, after the text is
                ' set. A cancelled search leaves focus wherever it already was.
                SendTab()
            End If
            ' The dialog's results are read above, before this call. After Dispose, the next
            ' reference to the default instance frmBuscarLiquidacion creates a new form.
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Validates the destination format, checks that the origin run exists and the destination does
    ''' not, asks for confirmation, then moves the run. Each failed check focuses the field at fault
    ''' and stops before any database work.
    ''' </summary>
    Private Sub cmdIniciar_Click(sender As Object, e As EventArgs) Handles cmdIniciar.Click
        ' The destination is checked first because it is typed by hand. The origin is usually
        ' filled from the search dialog in its mask format.
        If Not PeriodoOk(Me.txtPeriodo_destino.Text) Then
            ' Nothing has touched the database yet. Leaving here keeps both boxes exactly as
            ' typed, so the user only has to correct the destination.
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ' Focus returns to the destination box so the user can retype the value that PeriodoOk
            ' rejected without clicking into it first.
            Me.txtPeriodo_destino.Focus()
            ' Exit Sub skips the existence checks, the confirmation and the connection. The wait
            ' cursor is set only further down, so there is no cursor to restore on this path.
            Exit Sub
        End If
        ' The origin must exist. Otherwise the updates would match no rows and the transaction
        ' would commit an empty move.
        If Not EXISTE_LIQUIDACIONES(GetAnioPeriodo(Me.txtPeriodo_origen.Text), GetMesPeriodo(Me.txtPeriodo_origen.Text), GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text)) Then
            ' The origin text is split by the same three helpers used for the destination. The
            ' values checked here are therefore the same ones that later go into every WHERE
            ' clause.
            MessageBox.Show("La liquidación indicada como orígen no existe.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ' Focus goes to the origin box, the field whose run was not found, so the user can
            ' pick or type another one.
            Me.txtPeriodo_origen.Focus()
            ' Leaving here skips the destination check, so a missing origin is reported first even
            ' when the destination key is also taken.
            Exit Sub
        End If
        ' The destination key must be free. Moving onto an existing run would leave two runs' rows
        ' under one year, month and run number.
        If EXISTE_LIQUIDACIONES(GetAnioPeriodo(Me.txtPeriodo_destino.Text), GetMesPeriodo(Me.txtPeriodo_destino.Text), GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text)) Then
            ' Both existence checks go through EXISTE_LIQUIDACIONES before the connection below is
            ' opened. They are not part of the transaction that later rewrites the keys.
            MessageBox.Show("La liquidación indicada como destino ya existe. Debe indicar una liquidación nueva.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ' Focus returns to the destination box because that is the value the user must change
            ' to get past this check.
            Me.txtPeriodo_destino.Focus()
            ' The origin run is left untouched. The move can only start once a destination key
            ' that EXISTE_LIQUIDACIONES does not find has been entered.
            Exit Sub
        End If
        ' MessageBoxDefaultButton.Button2 makes No the default. Pressing Enter therefore cancels
        ' rather than starting the move.
        If MessageBox.Show("Ejecute esta tarea únicamente si comprendiendo los alcances técnicos de lo qaue está a punto de producir." & vbNewLine & vbNewLine &
                           "Está seguro que desea mover la liquidación?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        ' The updates run on the UI thread, so the form does not respond until the Using block
        ' ends. The wait cursor shows that the form is busy.
        Me.Cursor = Cursors.WaitCursor
        ' One connection serves the whole move. End Using disposes it on every way out of this
        ' block, including each Exit Sub inside it.
        Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' Only the open step is guarded here. A failure to reach the server is reported before
            ' any transaction exists, so there is nothing to roll back.
            Try
                ' Open is called synchronously on the UI thread, so a slow connect also keeps the
                ' form unresponsive under the wait cursor.
                cn.Open()
            Catch ex As Exception
                ' The cursor is reset before the message box so the error is not shown under the
                ' wait cursor.
                Me.Cursor = Cursors.Default
                ' ex.Message is shown exactly as the exception carries it. No command has run, so
                ' no table has changed.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                ' Exit Sub leaves through End Using, which disposes the connection, and the
                ' success message at the end of the method is not shown.
                Exit Sub
            End Try
            ' All updates below share this transaction. Each SqlCommand must be given oTrans,
            ' because SqlClient refuses to run a command without it while the connection has a
            ' pending local transaction. Committing only at the end means either every table moves
            ' or none does.
            Dim oTrans = cn.BeginTransaction()
            ' Any exception from an ExecuteNonQuery or from Commit lands in the Catch below.
            ' Statements after the failing one are not run, and the ones before it are undone
            ' there.
            Try
                ' Each statement has the same shape: SET takes the destination parts and WHERE
                ' matches the origin parts. A table left out of this list keeps its rows under the
                ' origin key while the header moves. Any new table that carries ANIO, MES and
                ' LIQUIDACION for a run must be added here with the same pattern.
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' The header table is rewritten first. Within this transaction its row now
                    ' sits under the destination key, while other connections still find the
                    ' committed row under the origin key until Commit.
                    cmd.ExecuteNonQuery()
                End Using
                ' Detail tables for the run's concepts, one table per kind of value.
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_CONCEPTOS_ACTIVO SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' ExecuteNonQuery returns the number of rows changed, and that count is
                    ' ignored here. A table with no rows under the origin key therefore updates
                    ' zero rows, raises no error and the move goes on.
                    cmd.ExecuteNonQuery()
                End Using
                ' Worked example: if the helpers return 3 and 1 for the origin month and run, and
                ' 4 and 2 for the destination, this statement reads SET ... MES = 4, LIQUIDACION =
                ' 2 ... WHERE ... MES = 3 AND LIQUIDACION = 1, with the years filled in the same
                ' way.
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_CONCEPTOS_CANTIDAD SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' Each Using block disposes only its own command at End Using. cn and oTrans
                    ' stay open and are reused by the next statement.
                    cmd.ExecuteNonQuery()
                End Using
                ' Me.txtPeriodo_destino.Text and Me.txtPeriodo_origen.Text are read again for
                ' every statement. This handler holds the UI thread, so the user cannot edit them
                ' in between, and every statement uses the same key values.
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_CONCEPTOS_IMPORTE SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' If this or any later statement throws, the tables already updated above are
                    ' rolled back with it in the Catch rather than left under the destination key.
                    cmd.ExecuteNonQuery()
                End Using
                ' The helper results are concatenated without quotes. Whatever text each helper
                ' returns becomes part of the SQL exactly as returned.
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_CONCEPTOS_INCLUIR SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' Rows changed by each UPDATE stay locked by this transaction until Commit or
                    ' Rollback, so other sessions that write those rows wait until this handler
                    ' finishes.
                    cmd.ExecuteNonQuery()
                End Using
                ' The WHERE clause needs all three origin parts to match together. Rows of another
                ' run in the same year and month, or with the same run number in another month,
                ' are left alone.
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_CONCEPTOS_MONTO SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' The SET clause lists only ANIO, MES and LIQUIDACION, so every other column
                    ' of the moved rows keeps its value.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_CONCEPTOS_PORCENTAJE SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' Like the statements before it, this one either finishes or throws before the
                    ' next one starts, because each ExecuteNonQuery runs synchronously on the
                    ' shared connection.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_CONCEPTOS_PRECIO SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' A run with rows in only some of these concept tables still moves completely,
                    ' because each table is matched on its own and an empty match is not treated
                    ' as a failure.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_CONCEPTOS_VALIDO SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' This statement uses the same origin WHERE as the header update. It still
                    ' matches the right rows even though the header has already moved, because
                    ' each table is filtered only by its own columns.
                    cmd.ExecuteNonQuery()
                End Using
                ' The CR_MACRO tables get the same three-column rewrite. The key values come from
                ' the same text boxes, so they cannot drift from the header's new key.
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_CR_MACRO1 SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' Within the transaction, rows already rekeyed here would be seen by any later
                    ' statement that filtered on the destination key. None of the statements here
                    ' does that, so the order of tables does not change what each WHERE matches.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_CR_MACRO2 SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' A failure on either CR_MACRO table undoes the concept and header updates
                    ' above it as well.
                    cmd.ExecuteNonQuery()
                End Using
                ' Per-employee concept tables for the run, moved with the same key change.
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' Per-employee rows are matched by the run key alone. Every employee's rows
                    ' for the origin run move in this single statement, whatever the number of
                    ' employees.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' The row count is discarded here as well. Employees with no quantity rows for
                    ' the run simply contribute nothing to the update.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' The per-employee tables mirror the run-level concept tables above. Both sets
                    ' are moved, so the run-level and per-employee values end up under the same
                    ' destination key.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' If the transaction is rolled back later, these per-employee rows return to
                    ' the origin key together with the run-level rows.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' The destination key was checked only against EXISTE_LIQUIDACIONES before the
                    ' transaction, not against this table, so any rows already stored here under
                    ' the destination key are not looked at by this statement.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' Each statement is sent as a separate round trip on the same connection, so
                    ' the total time grows with the number of tables listed.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' The destination values come from the same helper calls as in the header
                    ' update, so every per-employee row ends up under exactly the header's new
                    ' key.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' This is the last per-employee table. Payment, sheet and receipt tables
                    ' follow under the same transaction.
                    cmd.ExecuteNonQuery()
                End Using
                ' Payment, sheet and receipt tables for the run, moved with the same key change.
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_PAGOS1 SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' Payment rows are moved by run key only, so every payment row tied to the
                    ' origin run goes to the destination, whatever its other columns hold.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_PAGOS2 SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' The second payment table is matched independently of the first, so rows in
                    ' one do not need matching rows in the other.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_PLANILLAS SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' The sheet rows keep every column except the three key parts, as with every
                    ' statement here.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_RECIBOS SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' The receipt header rows move here. The receipt concept and family tables
                    ' below are matched by the same run key, not through these rows.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_RECIBOS_CONCEPTOS SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' Receipt concept rows are found by ANIO, MES and LIQUIDACION directly. They
                    ' move even if no receipt header matched in the statement above.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_RECIBOS_FAMILIARES SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' The family rows on receipts follow the same three-part match on the origin
                    ' key.
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_RECIBOS SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd = New SqlCommand("UPDATE LIQUIDACIONES_RECIBOS_GANANCIAS SET ANIO = " & GetAnioPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", MES = " & GetMesPeriodo(Me.txtPeriodo_destino.Text) &
                                           ", LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_destino.Text) &
                                           " WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND MES = " & GetMesPeriodo(Me.txtPeriodo_origen.Text) &
                                           " AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo_origen.Text), cn, oTrans)
                    ' This is the last statement before Commit. If it throws, Commit is skipped
                    ' and the Catch undoes everything from the header onward.
                    cmd.ExecuteNonQuery()
                End Using
                ' Reached only when every UPDATE above returned without an exception. Only then do
                ' the rows appear under the destination key to other connections.
                oTrans.Commit()
            Catch ex As Exception
                ' Undoes every UPDATE already run in this transaction, so the origin run stays as
                ' it was before the attempt.
                oTrans.Rollback()
                ' The cursor is reset only after Rollback returns, so the form stays in the wait
                ' state until the undo has finished.
                Me.Cursor = Cursors.Default
                ' Both boxes keep their text. After reading the error, the user can try the same
                ' move again without entering the keys again.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                ' Exit Sub leaves through End Using, which disposes the connection, and the
                ' success message below is skipped.
                Exit Sub
            End Try
        End Using
        ' This line is reached only after Commit. Both failure paths reset the cursor themselves
        ' before leaving, so the cursor is restored exactly once on every path.
        Me.Cursor = Cursors.Default

        ' The message appears after End Using has closed the connection, so the move is already
        ' committed when the user sees it. The boxes are not cleared, and the origin box still
        ' shows the key the run was moved away from.
        MessageBox.Show("El proceso ha concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
