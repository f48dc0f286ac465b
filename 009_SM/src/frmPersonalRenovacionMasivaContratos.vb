Imports System.Data.SqlClient
Imports BrimeLin.Module1
Imports BrimeLin

Public Class frmPersonalRenovacionMasivaContratos
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks the legajo search dialog for a filter, runs the joined query with it and fills lv with
    ''' one row per legajo. EgresoToolStripButton_Click later reads these columns by position, so
    ''' their order here must not change.
    ''' </summary>
    Private Sub BuscarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarToolStripButton.Click
        Dim SQL_WHERE As String = ""
        Dim ds As DataTable
        Dim SQL As String

        ' The search dialog starts with only active records checked. Its SQL_WHERE is taken only
        ' when the dialog was not cancelled, and the instance is disposed either way.
        With frmBuscarLegajos1
            .chkActivos.Checked = True
            .chkBajas.Checked = False
            .ShowDialog()
            If Not .Cancelado Then
                SQL_WHERE = .SQL_WHERE
            End If
            .Dispose()
        End With
        ' A cancelled dialog, or an empty filter, stops here and leaves the current list
        ' untouched.
        If SQL_WHERE = "" Then Return

        ' The LEFT JOINs keep legajos whose category, area, situation or condition code has no
        ' matching row. The related description columns then come back as DBNull and show as empty
        ' text.
        SQL = "SELECT LEGAJO, NOMBRE, CUIL, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, NACIMIENTO, SEXO, NACIONALIDAD, ESTADO_CIVIL, INGRESO, EGRESO, ANTIGUEDAD_ACUMULADA, CODIGO_CATEGORIA, CODIGO_AREA, TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_CONDICION, CODIGO_SITUACION, TITULO, ACTIVO, AREAS.DESCRIPCION AS DESCRIPCION_AREA, CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " &
              "SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION " &
              "FROM LEGAJOS LEFT JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA " &
              "LEFT JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA " &
              "LEFT JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = CODIGO_SITUACION " &
              "LEFT JOIN TIPOS_CONDICION ON TIPOS_CONDICION.TIPO = LEGAJOS.CONDICION " &
              "WHERE " & SQL_WHERE & " ORDER BY NOMBRE"
        ds = New DataTable
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using da As New SqlDataAdapter(SQL, cn)
                da.Fill(ds)
            End Using
        End Using
        ' When the query finds nothing, the rows already in lv stay as they were.
        If ds.Rows.Count = 0 Then
            MessageBox.Show("La consulta no produjo resultados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        lv.Items.Clear()
        Dim i As Integer
        For i = 0 To ds.Rows.Count - 1
            ' The item text is left empty, so SubItems index 0 is blank and the data starts at
            ' index 1, as the numbered column comments show.
            With lv.Items.Add("")
                .SubItems.Add(ds.Rows(i).Item("legajo").ToString) ' 1 LEGAJO
                .SubItems.Add(ds.Rows(i).Item("nombre").ToString) ' 2 NOMBRE
                ' Dates are written as dd/MM/yyyy text. The renewal handler later turns the
                ' ingreso column back into a date with Date.Parse.
                .SubItems.Add(Format(ds.Rows(i).Item("ingreso"), "dd/MM/yyyy")) ' 3 INGRESO
                ' An empty egreso cell marks a legajo with no end date on file, and the renewal
                ' handler rejects such rows.
                If Not IsDBNull(ds.Rows(i).Item("egreso")) Then
                    .SubItems.Add(Format(ds.Rows(i).Item("egreso"), "dd/MM/yyyy")) ' 4 EGRESO
                Else
                    .SubItems.Add("")
                End If
                .SubItems.Add(ds.Rows(i).Item("descripcion_categoria").ToString & "") ' 5 CATEGORIA
                .SubItems.Add(ds.Rows(i).Item("descripcion_situacion").ToString & "") ' 6 SITUACION
                .SubItems.Add(ds.Rows(i).Item("descripcion_condicion").ToString & "") ' 7 CONDICION

                .SubItems.Add(ds.Rows(i).Item("codigo_area").ToString & "") ' 8 COD. AREA
                .SubItems.Add(ds.Rows(i).Item("descripcion_area").ToString & "") ' 9 DESC. AREA
                ' Column 10 starts empty. The renewal handler fills it with the reason a row was
                ' not renewed.
                .SubItems.Add("") ' 10 ERROR

            End With
        Next
        RegistrosToolStripStatusLabel.Text = "Registros: " & lv.Items.Count.ToString
    End Sub

    ''' <summary>
    ''' Gets a new end date and a comment, then handles each listed legajo in turn. For each one it
    ''' adds a contract running from the day after its stored egreso to the new date, and then
    ''' stores the new date as its egreso.
    ''' </summary>
    Private Sub EgresoToolStripButton_Click(sender As Object, e As EventArgs) Handles EgresoToolStripButton.Click
        If lv.Items.Count = 0 Then
            MessageBox.Show("Debe seleccionar el grupo de legajos para establecer una nueva fecha de contrato.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim EGRESO As Date
        Dim COMENTARIOS As String = ""
        Dim cancelado As Boolean
        With frmPersonalRenovacionMasivaContratos_DialogoFecha
            .ShowDialog()
            If Not .cancelado Then
                ' Date.Parse throws if the dialog's text is not a valid date.
                EGRESO = Date.Parse(.txtEgreso.Text)
                COMENTARIOS = .txtComentarios.Text
                cancelado = False
            Else
                cancelado = True
            End If
            .Dispose()
        End With
        Dim casos_ok As Integer
        Dim casos_con_error As Integer
        Dim casos_totales As Integer
        If Not cancelado Then
            ' No is the default button, so pressing Enter answers No and cancels the whole run.
            If MessageBox.Show("Este proceso es irreversible." & vbCrLf & vbCrLf &
                           "Está seguro que desea renovar los contratos marcados?",
                           "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            Cursor = Cursors.WaitCursor
            ' The maximum equals the row count, and every row advances the bar once, including
            ' rows with errors, so the bar is full after the last row.
            ProgressBarToolStripProgressBar.Maximum = lv.Items.Count
            ProgressBarToolStripProgressBar.Visible = True
            For Each r As ListViewItem In lv.Items

                ' Aqui pueden haber muchas condiciones, por ejemplo la que exista un egreso posterior al de ingreso, al nuevo egreso, etc

                If r.SubItems.Item(4).Text <> "" Then ' EGRESO DEBE ESTAR PROPUESTO

                    ' The comparison is strict. With ingreso 01/03/2020, a new egreso of
                    ' 01/03/2020 is rejected and 02/03/2020 passes.
                    If EGRESO > Date.Parse(r.SubItems.Item(3).Text) Then ' EL EGRESO NO PUEDE SER INFERIOR O IGUAL AL INGRESO 

                        'Puede ser que al existir una licencia, el egreso dado sea inferior al último egreso, por eso verifico que la fecha de egreso sea superior

                        ' Ahora verifico si el egreso importante no es al egreso actual (contrato que está terminando)
                        Dim egreso_actual As Date = oLEGAJOS.SELECT_EGRESO(Int64.Parse(r.SubItems.Item(1).Text))
                        ' Adds one day to the egreso read from the database, not to the listed
                        ' one. DateSerial rolls the day over, so 31/12/2023 becomes 01/01/2024.
                        Dim INGRESO_DEFINITIVO As Date = DateSerial(egreso_actual.Year, egreso_actual.Month, egreso_actual.Day + 1)
                        ' With a stored egreso of 30/06/2024 the new contract starts 01/07/2024. A
                        ' new egreso of 01/07/2024 passes and gives a one-day contract, while
                        ' 30/06/2024 fails.
                        If INGRESO_DEFINITIVO <= EGRESO Then
                            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                                cn.Open()
                                ' Only the contract insert runs inside this transaction. The
                                ' egreso update below is called after the commit and is not part
                                ' of it.
                                Dim tr As SqlTransaction = cn.BeginTransaction
                                ' GENERO EL NUEVO CONTRATO
                                oLEGAJOS_CONTRATOS.INSERT(tr, Int64.Parse(r.SubItems.Item(1).Text), INGRESO_DEFINITIVO, EGRESO, COMENTARIOS)
                                tr.Commit()
                            End Using
                            ' GENERO EGRESO ACTUALIZADO
                            oLEGAJOS.UPDATE_EGRESO(Int64.Parse(r.SubItems.Item(1).Text), EGRESO)
                            ' FECHA DE EGRESO ACTUALIZADA
                            r.SubItems.Item(4).Text = Format(EGRESO, "dd/MM/yyyy")
                            ' The egreso cell now shows the new date, so a second run against the
                            ' same list starts from the updated value.
                            casos_ok += 1
                        Else
                            casos_con_error += 1
                            r.SubItems.Item(10).Text = "La fecha de egreso no puede ser inferior o igual a la de contratación"
                        End If
                    Else
                        casos_con_error += 1
                        r.SubItems.Item(10).Text = "La fecha de egreso no puede ser inferior o igual a la de ingreso"
                    End If
                Else
                    casos_con_error += 1
                    r.SubItems.Item(10).Text = "Para renonvar contratos en el proceso masivo se requiere una fecha de egreso, la que quedará como la fecha Desde del nuevo contrato. Resuélvalo por datos del Legajo"
                End If
                casos_totales += 1
                ' Each row advances the bar once, whatever its outcome.
                ProgressBarToolStripProgressBar.Value = casos_totales
            Next
            Cursor = Cursors.Default
            ProgressBarToolStripProgressBar.Visible = False
            RegistrosToolStripStatusLabel.Text = "Registros: " & lv.Items.Count.ToString
            ' The dialog reports counts only. The reason for each failed row stays in column 10 of
            ' the list.
            If casos_ok > 0 Then
                MessageBox.Show(casos_ok.ToString & " registros han sido generados. " & vbCrLf &
                                casos_con_error.ToString & " registros contienen errores." &
                                vbCrLf & vbCrLf & "Como resultado del proceso se han actualizado los Historiales en las tablas de CONTRATOS.",
                                "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(casos_con_error.ToString & " registros contienen errores. No se han hecho actualizaciones.",
                                "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            If casos_con_error > 0 Then
                MessageBox.Show("Verifique la columna Errores para establecer el motivo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Places the form at the top-left corner of the screen when it loads.
    ''' </summary>
    Private Sub frmPersonalRenovacionMasivaContratos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
    End Sub

    ''' <summary>
    ''' Removes the selected rows from the list only, so a later renewal skips them. Nothing in the
    ''' database changes.
    ''' </summary>
    Private Sub EditarColumnaToolStripButton_Click(sender As Object, e As EventArgs) Handles EditarColumnaToolStripButton.Click
        For Each i As ListViewItem In lv.SelectedItems
            lv.Items.Remove(i)
        Next
        RegistrosToolStripStatusLabel.Text = "Registros: " & lv.Items.Count.ToString
    End Sub
End Class
