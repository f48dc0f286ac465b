' Maintains the monthly list of loan discounts stored in PLANILLAS_PRESTAMOS_MACRO for the year
' and month parsed from txtPeriodo, and shows it through the form-level dt and bs. FillDataGrid
' reloads dt from SQL Server with debtor and payer names joined from LEGAJOS. It runs on load,
' when txtPeriodo loses focus and after an import. The import handler reads a spreadsheet row by
' row, matches each loan number against LEGAJOS_PRESTAMOS_MACRO and marks rows that cannot be
' discounted with an error text. After the user confirms in a dialog, it replaces the whole
' period's rows with the imported ones. The add, modify and delete handlers each check a
' permission first, write through oPLANILLAS_PRESTAMOS_MACRO, and then patch dt in place instead
' of reloading it.
Imports System.IO
Imports System.Security.AccessControl
Imports System.Data.OleDb
Imports System.Data
Imports BrimeLin
Imports QuaneVan

Public Class frmMovimientosPrestamosMacro

    ''' <summary>
    ''' Form-level table behind the grid. Its columns are added in the load handler and keyed on
    ''' NUMERO_PRESTAMO. FillDataGrid adds F_ALTA on the first fill, because a data adapter by
    ''' default appends any query column the table lacks.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Sits between dt and dg. The sort chosen in txtOrderBy and the Find calls that reposition
    ''' after an add or edit both go through it.
    ''' </summary>
    Dim bs As New BindingSource


    ''' <summary>
    ''' Places the form at the top-left corner. Only when ANIO_ACTIVADO is true does it build dt's
    ''' schema and load the active period; otherwise dt stays without columns and nothing is loaded.
    ''' </summary>
    Private Sub frmMovimientosPrestamosMacro_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0

        If ANIO_ACTIVADO Then

            txtPeriodo.Text = PERIODO_ACTIVO()

            dt.Columns.Add(New DataColumn("NUMERO_PRESTAMO", GetType(String)))
            dt.Columns.Add(New DataColumn("LEGAJO", GetType(Long)))
            dt.Columns.Add(New DataColumn("NOMBRE", GetType(String)))
            dt.Columns.Add(New DataColumn("IMPORTE", GetType(Decimal)))

            dt.Columns.Add(New DataColumn("LEGAJO_PAGADOR", GetType(Long)))
            dt.Columns.Add(New DataColumn("NOMBRE_PAGADOR", GetType(String)))

            dt.Columns.Add(New DataColumn("DESCONTAR", GetType(Boolean)))
            dt.Columns.Add(New DataColumn("COMENTARIOS", GetType(String)))

            ' The key lets dt.Rows.Find in cmdModificar locate a row by loan number. It also makes
            ' the loan number unique in dt: Fill merges a repeated key into the existing row, and
            ' Rows.Add throws on one.
            dt.PrimaryKey = New DataColumn() {dt.Columns("NUMERO_PRESTAMO")}

            FillDataGrid()
            ' Setting the index after FillDataGrid has bound bs raises SelectedIndexChanged, which
            ' applies the NOMBRE sort to the freshly loaded rows.
            txtOrderBy.SelectedIndex = 0
            Me.ProgressBarToolStripProgressBar1.Visible = False

        End If


    End Sub

    ''' <summary>
    ''' Imports a month of discounts from a spreadsheet. Each data row becomes a row of a local
    ''' table with debtor, payer and an ERROR text, and the user reviews it in a dialog. On
    ''' acceptance, the period's rows in PLANILLAS_PRESTAMOS_MACRO are deleted and every imported
    ''' row is inserted.
    ''' </summary>
    Private Sub cmdImportarXLS_X_Click(sender As Object, e As EventArgs) Handles cmdImportarXLS_X.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "PRESTAMOS BANCO MACRO - DESCUENTOS DEL MES") = False Then
            Exit Sub
        End If

        ' Local table that hides the form's dt inside this method. It carries the PRESTAMO_EXISTE,
        ' PRESTAMO_ACTIVO and ERROR columns that the form's table lacks, and it is what the review
        ' dialog receives.
        Dim dt As New DataTable
        dt.Columns.Add(New DataColumn("LEGAJO", GetType(Long)))
        dt.Columns.Add(New DataColumn("NOMBRE", GetType(String)))
        dt.Columns.Add(New DataColumn("NUMERO_PRESTAMO", GetType(String)))
        dt.Columns.Add(New DataColumn("PRESTAMO_EXISTE", GetType(Boolean)))
        dt.Columns.Add(New DataColumn("IMPORTE", GetType(Decimal)))
        dt.Columns.Add(New DataColumn("LEGAJO_PAGADOR", GetType(Long)))
        dt.Columns.Add(New DataColumn("NOMBRE_PAGADOR", GetType(String)))
        dt.Columns.Add(New DataColumn("PRESTAMO_ACTIVO", GetType(Short)))
        dt.Columns.Add(New DataColumn("ERROR", GetType(String)))

        With OpenDlg
            ' The filter offers only .XLS, but a typed name with another extension still reaches
            ' the provider choice further down.
            .Filter = "Archivo de Microsoft Excel (*.XLS)|*.XLS"
            .FileName = "*.XLS"
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            ' Open the dialog.
            If .ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                Dim ArchivoOK As String = OpenDlg.FileName
                Dim nombreHoja As String


                ' Excel is started through interop only to learn the first worksheet's name, which
                ' the OLE DB queries need in the form [name$]. The workbook is closed and Excel
                ' quit before any data is read.
                Dim oExcel As New Microsoft.Office.Interop.Excel.Application
                Dim oBooks As Microsoft.Office.Interop.Excel.Workbooks
                Dim oBook As Microsoft.Office.Interop.Excel._Workbook
                Dim oSheets As Microsoft.Office.Interop.Excel.Sheets

                Try

                    oBook = oExcel.Workbooks.Open(ArchivoOK)
                    oSheets = oBook.Sheets

                    ' Interop collections start at 1, so this is the workbook's first sheet.
                    nombreHoja = CType(oSheets(1), Microsoft.Office.Interop.Excel.Worksheet).Name

                    oBook.Close()
                    oExcel.Quit()

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Quit also runs on failure, so the Excel instance started above is ended. The
                    ' import stops before the cursor or the progress bar has changed.
                    oExcel.Quit()
                    Exit Sub
                End Try


                Cursor = Cursors.WaitCursor
                Me.ProgressBarToolStripProgressBar1.Visible = True

                Dim connectionString As New OleDbConnectionStringBuilder()
                ' Provide the location of your Excel file.
                connectionString.DataSource = ArchivoOK


                ' Decide which providers to use depending on the extension
                ' Provide all properties specific to the XLS or XLSX file format
                If UCase(System.IO.Path.GetExtension(ArchivoOK)) = ".XLS" Then
                    ' Jet handles the older binary .XLS format; any other extension goes to ACE
                    ' with Excel 12.0 Xml. HDR=YES turns the first sheet row into column names,
                    ' which is where the operacion, mes and import names read through oDr come
                    ' from.
                    connectionString.Provider = "Microsoft.Jet.OLEDB.4.0"
                    ' Header=True should be the default, but to be safe!
                    connectionString.Add("Extended Properties", "Excel 8.0;HDR=YES;IMEX=0;")
                Else
                    connectionString.Provider = "Microsoft.ACE.OLEDB.12.0"
                    connectionString.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
                End If

                Dim progreso As Integer = 0

                ' Each failure below shows the error, restores the cursor, hides the progress bar
                ' and leaves the method; the Using blocks close the connection on that exit.
                Using cn As OleDbConnection = New OleDbConnection(connectionString.ConnectionString)
                    Try
                        cn.Open()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Cursor = Cursors.Default
                        Me.ProgressBarToolStripProgressBar1.Visible = False
                        Exit Sub
                    End Try

                    ' Get the number of items (Rows) so the ProgressBar can update properly


                    Try
                        Using _
                                cmd As OleDbCommand =
                                    New OleDbCommand("SELECT COUNT(*) FROM [" & nombreHoja & "$]", cn)
                            ' With HDR=YES the header row is not counted, so the count matches the
                            ' number of Read calls in the loop and the bar ends full.
                            ProgressBarToolStripProgressBar1.Maximum = CInt(cmd.ExecuteScalar())
                        End Using
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Cursor = Cursors.Default
                        Me.ProgressBarToolStripProgressBar1.Visible = False
                        Exit Sub
                    End Try


                    Using _
                        cmd As OleDbCommand =
                            New OleDbCommand("SELECT * FROM [" & nombreHoja & "$]", cn)
                        ' Instantiate the DataReader.
                        Dim oDr As OleDbDataReader
                        Try
                            oDr = cmd.ExecuteReader
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Cursor = Cursors.Default
                            Me.ProgressBarToolStripProgressBar1.Visible = False
                            Exit Sub
                        End Try


                        ProgressBarToolStripProgressBar1.Minimum = 0

                        ' Every row read from the sheet is added to the table, whether or not it
                        ' passes the checks.
                        While oDr.Read
                            progreso = progreso + 1

                            Dim dr As DataRow = dt.NewRow


                            ' Left-pads the operation number with zeros and keeps the last ten
                            ' characters. For example, 12345 becomes 0000012345, and a value
                            ' longer than ten characters loses its leading ones. This padded text
                            ' is what the SQL lookup searches for.
                            dr("NUMERO_PRESTAMO") = Strings.Right(New String("0"c, 10) + oDr("operacion").ToString, 10)

                            ' In VB, a loop-local without an initializer keeps its value between
                            ' iterations. Each of these that is read after the lookup is assigned
                            ' on both of the lookup's branches, so nothing carries over from the
                            ' previous row.
                            Dim LEGAJO_deudor As Long
                            Dim LEGAJO_pagador As Long
                            Dim Periodo_Archivo As Short
                            Dim Periodo_Pampero As Short
                            Dim Legajo_Prestamo_Activo As Boolean
                            Dim Prestamo_Activo As Short
                            Dim Prestamo_Existe As Boolean
                            Dim Legajo_Pagador_Activo As Short

                            ' One SQL Server connection per spreadsheet row serves the loan lookup
                            ' and the LEGAJOS lookups nested inside it.
                            Using cnSql As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
                                cnSql.Open()
                                Using cmdSql As New SqlClient.SqlCommand("SELECT * FROM LEGAJOS_PRESTAMOS_MACRO WHERE NUMERO_PRESTAMO = @NUMERO_PRESTAMO", cnSql)
                                    cmdSql.Parameters.AddWithValue("@NUMERO_PRESTAMO", dr("NUMERO_PRESTAMO").ToString)
                                    Dim drSql As SqlClient.SqlDataReader = cmdSql.ExecuteReader

                                    ' If the loan is found, its debtor comes from the legajo
                                    ' column and its active flag from activo. If not, every legajo
                                    ' and flag gets its type's MinValue, which the error checks
                                    ' read as missing.
                                    If drSql.Read Then ' legajos_prestamos_macro

                                        LEGAJO_deudor = drSql("legajo")


                                        ' Expects "mes" as MM/yyyy. The right four characters are
                                        ' the year and the left two are the month. Any other shape
                                        ' leaves them at 0; nothing below reads them.
                                        Short.TryParse(Strings.Right(oDr("mes").ToString, 4), Periodo_Archivo)
                                        Short.TryParse(Strings.Left(oDr("mes").ToString, 2), Periodo_Pampero)

                                        Using cmdSql1 As New SqlClient.SqlCommand(
                                                "SELECT * FROM LEGAJOS WHERE LEGAJO = " & LEGAJO_deudor, cnSql)
                                            Dim drSql1 As SqlClient.SqlDataReader = cmdSql1.ExecuteReader
                                            If drSql1.Read() Then
                                                Legajo_Prestamo_Activo = drSql1("ACTIVO")
                                            Else
                                                Legajo_Prestamo_Activo = False
                                            End If
                                            drSql1.Close()
                                        End Using

                                        Prestamo_Existe = True

                                        ' Prestamo_Activo is kept as 1 or 0 in a Short, so that
                                        ' Short.MinValue can mark a loan that was not found.
                                        If drSql("activo") Then
                                            Prestamo_Activo = 1
                                        Else
                                            Prestamo_Activo = 0
                                        End If

                                        ' A loan whose legajo_pagador is null gets Long.MinValue
                                        ' as payer, which the checks further down turn into the
                                        ' "not configured" error.
                                        If Not IsDBNull(drSql("legajo_pagador")) Then

                                            LEGAJO_pagador = drSql("legajo_pagador")

                                            Using cmdSql1 As New SqlClient.SqlCommand(
                                                    "SELECT * FROM LEGAJOS WHERE LEGAJO = " & LEGAJO_pagador, cnSql)
                                                Dim drSql1 As SqlClient.SqlDataReader = cmdSql1.ExecuteReader
                                                drSql1.Read()

                                                ' The payer's activo column gives 1 or 0; a 0
                                                ' produces the "histórico" error further down.
                                                If drSql1("activo") Then
                                                    Legajo_Pagador_Activo = 1
                                                Else
                                                    Legajo_Pagador_Activo = 0
                                                End If

                                                drSql1.Close()
                                            End Using


                                        Else

                                            LEGAJO_pagador = Long.MinValue

                                            Legajo_Pagador_Activo = Short.MinValue

                                        End If

                                    Else

                                        Prestamo_Existe = False

                                        LEGAJO_deudor = Long.MinValue
                                        LEGAJO_pagador = Long.MinValue

                                        Prestamo_Activo = Short.MinValue
                                        Legajo_Pagador_Activo = Short.MinValue

                                    End If


                                End Using

                            End Using

                            ' LEGAJO_PAGADOR never stores Long.MinValue: a missing payer is
                            ' written as 0. LEGAJO is assigned again from the debtor a few lines
                            ' down, so the debtor's number is what the row keeps.
                            dr("PRESTAMO_EXISTE") = Prestamo_Existe
                            dr("LEGAJO_PAGADOR") = LEGAJO_pagador

                            If LEGAJO_pagador <> Long.MinValue Then
                                dr("LEGAJO") = LEGAJO_pagador
                            Else
                                dr("LEGAJO_PAGADOR") = 0
                            End If

                            dr("NOMBRE_PAGADOR") = oLEGAJOS.SELECT_NOMBRE(LEGAJO_pagador)
                            dr("IMPORTE") = oDr("import")
                            dr("PRESTAMO_ACTIVO") = Prestamo_Activo
                            dr("LEGAJO") = LEGAJO_deudor
                            dr("NOMBRE") = oLEGAJOS.SELECT_NOMBRE(LEGAJO_deudor)

                            ' Only the first failing check sets ERROR, in this order: loan not
                            ' found, payer missing, payer inactive, wrong month. A row that passes
                            ' them all keeps ERROR as DBNull, which ToString reads back as an
                            ' empty string. The month check compares text exactly and expects the
                            ' month after the period. For month 12 of year Y, DateSerial(Y, 13, 1)
                            ' rolls into January of Y+1, so the file must say 01/ followed by Y+1.
                            If LEGAJO_deudor = Long.MinValue Then

                                dr("ERROR") = "No se encontró el prestamo. No se podrá hacer el descuento."

                            ElseIf LEGAJO_pagador = Long.MinValue Then

                                dr("ERROR") = "El legajo pagador no está configurado. No se podrá hacer el descuento."

                            ElseIf Legajo_Pagador_Activo = 0 Then

                                dr("ERROR") = "El legajo pagador está en el histórico. No se podrá hacer el descuento."

                            ElseIf oDr("mes").ToString <> Format(DateSerial(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text) + 1, 1), "MM/yyyy") Then

                                dr("ERROR") = "El archivo no corresponde al período indicado."

                            End If

                            dt.Rows.Add(dr)

                            ProgressBarToolStripProgressBar1.Value = progreso
                        End While

                        ProgressBarToolStripProgressBar1.Visible = False
                    End Using
                End Using

                Cursor = Cursors.Default

                ' Because every read row is added, this only triggers for a sheet with no data
                ' rows.
                If dt.Rows.Count = 0 Then
                    MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                Dim registros As Integer = 0

                ' Uses the dialog's default instance. Close and Dispose at the end run whether or
                ' not the user cancelled, and the next access through the form name creates a
                ' fresh instance.
                With frmMovimientosPrestamosMacroDialogoImportarXLS_X

                    .dt = dt

                    .ShowDialog()

                    If .cancelado = False Then


                        Using _
                            cn As SqlClient.SqlConnection =
                                New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())

                            cn.Open()

                            ' The delete clears the whole period before any insert, so an import
                            ' replaces earlier imported and manually added rows alike.
                            Using _
                                cm As SqlClient.SqlCommand =
                                    New SqlClient.SqlCommand(
                                        "DELETE PLANILLAS_PRESTAMOS_MACRO WHERE ANIO = " &
                                        GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " &
                                        GetMesPeriodo(txtPeriodo.Text), cn)

                                cm.ExecuteNonQuery()

                            End Using

                        End Using

                        For Each dr As DataRow In dt.Rows

                            Dim ok As Boolean

                            ' A DBNull ERROR reads as an empty string here, so only rows that
                            ' passed every check get ok True.
                            If dr("ERROR").ToString = "" Then
                                ok = True
                            Else
                                ok = False
                            End If

                            ' Rows with an error are inserted too, with ok False and their
                            ' message, so they appear after the reload. ok goes in the same
                            ' argument position where cmdNuevo passes the Descontar choice.
                            oPLANILLAS_PRESTAMOS_MACRO.INSERT_PLANILLAS_PRESTAMOS_MACRO(GetAnioPeriodo(txtPeriodo.Text),
                                                                                        GetMesPeriodo(txtPeriodo.Text),
                                                                                        dr("LEGAJO"),
                                                                                        dr("NUMERO_PRESTAMO").ToString,
                                                                                        dr("LEGAJO_PAGADOR"),
                                                                                        dr("IMPORTE"),
                                                                                        ok,
                                                                                        dr("ERROR").ToString)
                            ' Every row is counted, errors included, so the message reports the
                            ' sheet's total number of data rows.
                            registros = registros + 1
                        Next

                        If registros <> 0 Then

                            FillDataGrid()
                            ' After reloading, index 1 switches the sort from name to F_ALTA.
                            txtOrderBy.SelectedIndex = 1
                            MessageBox.Show("Se han insertado " & registros & " registros.", "ATENCION",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Information)

                        Else

                            MessageBox.Show("No hay registros para agregar.", "ATENCION", MessageBoxButtons.OK,
                                            MessageBoxIcon.Error)

                        End If

                    End If

                    .Close()
                    .Dispose()

                End With


            End If
        End With

    End Sub

    ''' <summary>
    ''' Reloads dt with the period's rows. The payer's name is joined directly through
    ''' LEGAJO_PAGADOR. NOMBRE is the name of the loan's debtor in LEGAJOS_PRESTAMOS_MACRO, not of
    ''' the row's own LEGAJO. LEFT JOINs keep rows whose loan or payer is not registered, with a
    ''' null name. If PeriodoOk rejects the text, it returns before touching dt, so the grid keeps
    ''' the previous rows.
    ''' </summary>
    Private Sub FillDataGrid()

        If PeriodoOk(txtPeriodo.Text) = False Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' Clearing first is needed because the primary key would make Fill merge into the old
        ' rows, keeping previous-period rows that this period lacks.
        dt.Rows.Clear()

        Using _
            cn As SqlClient.SqlConnection =
                New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())

            cn.Open()

            Using _
                da As SqlClient.SqlDataAdapter =
                    New SqlClient.SqlDataAdapter(
                        "SELECT PLANILLAS_PRESTAMOS_MACRO.NUMERO_PRESTAMO, PLANILLAS_PRESTAMOS_MACRO.LEGAJO, LEGAJOS_DEUDOR.NOMBRE, " & _
                        "PLANILLAS_PRESTAMOS_MACRO.IMPORTE, PLANILLAS_PRESTAMOS_MACRO.DESCONTAR, PLANILLAS_PRESTAMOS_MACRO.COMENTARIOS, " & _
                        "PLANILLAS_PRESTAMOS_MACRO.LEGAJO_PAGADOR, LEGAJOS_PAGADOR.NOMBRE AS NOMBRE_PAGADOR, PLANILLAS_PRESTAMOS_MACRO.F_ALTA " & _
                        "FROM PLANILLAS_PRESTAMOS_MACRO " & _
                        "LEFT JOIN LEGAJOS AS LEGAJOS_PAGADOR ON LEGAJOS_PAGADOR.LEGAJO = PLANILLAS_PRESTAMOS_MACRO.LEGAJO_PAGADOR " & _
                        "LEFT JOIN LEGAJOS_PRESTAMOS_MACRO ON LEGAJOS_PRESTAMOS_MACRO.NUMERO_PRESTAMO = PLANILLAS_PRESTAMOS_MACRO.NUMERO_PRESTAMO " & _
                        "LEFT JOIN LEGAJOS AS LEGAJOS_DEUDOR ON LEGAJOS_DEUDOR.LEGAJO = LEGAJOS_PRESTAMOS_MACRO.LEGAJO " & _
                        "WHERE PLANILLAS_PRESTAMOS_MACRO.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) &
                        " AND PLANILLAS_PRESTAMOS_MACRO.MES = " & GetMesPeriodo(txtPeriodo.Text),
                        cn)

                da.Fill(dt)

                bs.DataSource = dt
                ' With automatic columns off, dg shows only the columns defined on it, which the
                ' handlers address by names such as dgcNumero_prestamo and dgcLegajo.
                dg.AutoGenerateColumns = False
                dg.DataSource = bs

            End Using

        End Using

        Me.Cursor = Cursors.Default

    End Sub


    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Keystrokes are filtered through KeyPressed in its Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        ' Leaving the box reloads the list for whatever was typed, even if unchanged; FillDataGrid
        ' ignores text that PeriodoOk rejects.
        FillDataGrid()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds one row for the current period from the entry dialog, then appends a matching row to dt
    ''' instead of reloading. F_ALTA therefore stays empty for that row until the next FillDataGrid.
    ''' </summary>
    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "PRESTAMOS BANCO MACRO - DESCUENTOS DEL MES") = False Then
            Exit Sub
        End If

        With frmMovimientosPrestamosMacroNuevoRenglon

            .anio = GetAnioPeriodo(txtPeriodo.Text)
            .mes = GetMesPeriodo(txtPeriodo.Text)

            .ShowDialog()

            If .cancelado = False Then


                ' An empty payer box becomes Long.MinValue, the same no-payer marker that the
                ' import uses.
                Dim legajo_pagador As Long

                If .txtLegajo_pagador1.Text <> "" Then
                    legajo_pagador = Long.Parse(.txtLegajo_pagador1.Text)
                Else
                    legajo_pagador = Long.MinValue
                End If

                Try
                    ' The Parse calls run while the arguments are built, so a debtor or amount
                    ' that does not parse throws into the Catch before anything is written. A
                    ' SelectedIndex of 1 in txtDescontar means True; any other index means False.
                    oPLANILLAS_PRESTAMOS_MACRO.INSERT_PLANILLAS_PRESTAMOS_MACRO(GetAnioPeriodo(txtPeriodo.Text),
                                                                                GetMesPeriodo(txtPeriodo.Text),
                                                                                Long.Parse(.txtLegajo_deudor1.Text),
                                                                                .txtPrestamo.Text,
                                                                                legajo_pagador,
                                                                                Decimal.Parse(.txtImporte.Text),
                                                                                IIf(.txtDescontar.SelectedIndex = 1,
                                                                                    True, False),
                                                                                .txtComentarios.Text)

                    Dim dr As DataRow = dt.NewRow

                    dr("numero_prestamo") = .txtPrestamo.Text
                    dr("legajo") = Long.Parse(.txtLegajo_deudor1.Text)
                    dr("nombre") = .txtLegajo_deudor2.Text
                    dr("importe") = CDec(.txtImporte.Text)

                    ' With no payer, legajo_pagador stays DBNull in dt rather than holding the
                    ' MinValue marker.
                    If legajo_pagador <> Long.MinValue Then dr("legajo_pagador") = legajo_pagador
                    dr("nombre_pagador") = .txtLegajo_pagador2.Text

                    If .txtDescontar.SelectedIndex = 1 Then
                        dr("descontar") = True
                    Else
                        dr("descontar") = False
                    End If

                    dr("comentarios") = .txtComentarios.Text

                    ' dt is keyed on NUMERO_PRESTAMO, so a number already listed makes Add throw
                    ' into the Catch after the insert above has returned.
                    dt.Rows.Add(dr)

                    ' Find returns the index in bs's sorted view, so the current row follows the
                    ' new entry wherever the sort placed it.
                    bs.Position = bs.Find("numero_prestamo", .txtPrestamo.Text)

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            .Close()
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Edits the grid's current row through the same dialog. The dialog is filled from the row's
    ''' cells, and the debtor is re-read from the loan master when the loan exists. The loan number
    ''' is locked, so it remains the key that dt.Rows.Find uses after the update.
    ''' </summary>
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "PRESTAMOS BANCO MACRO - DESCUENTOS DEL MES") = False Then
            Exit Sub
        End If

        With frmMovimientosPrestamosMacroNuevoRenglon

            .anio = GetAnioPeriodo(txtPeriodo.Text)
            .mes = GetMesPeriodo(txtPeriodo.Text)

            .txtPrestamo.Text = dg.CurrentRow.Cells("dgcNumero_prestamo").Value.ToString

            If oLEGAJOS.EXISTE_PRESTAMOS_MACRO(.txtPrestamo.Text) = True Then

                .txtLegajo_deudor1.Text = oLEGAJOS.SELECT_PRESTAMOS_MACRO_LEGAJO_DEUDOR(dg.CurrentRow.Cells("dgcNumero_prestamo").Value.ToString).ToString


                .txtLegajo_deudor2.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(.txtLegajo_deudor1.Text))

            End If

            .txtLegajo_pagador1.Text = dg.CurrentRow.Cells("dgcLegajo_pagador").Value.ToString
            .txtLegajo_pagador2.Text = oLEGAJOS.SELECT_NOMBRE(CLng(dg.CurrentRow.Cells("dgcLegajo_pagador").Value))

            .txtImporte.Text = dg.CurrentRow.Cells("dgcImporte").Value.ToString

            ' True selects index 1 and False selects index 2; when the dialog is read back, only
            ' index 1 counts as True.
            If CBool(dg.CurrentRow.Cells("dgcDescontar").Value) Then
                .txtDescontar.SelectedIndex = 1
            Else
                .txtDescontar.SelectedIndex = 2
            End If

            .txtComentarios.Text = dg.CurrentRow.Cells("dgcComentarios").Value.ToString
            .txtPrestamo.Enabled = False
            .ShowDialog()

            If .cancelado = False Then

                Try
                    ' As in cmdNuevo, the Parse calls run before the update call. An empty payer
                    ' box makes Long.Parse throw, so neither the database nor dt is changed.
                    oPLANILLAS_PRESTAMOS_MACRO.UPDATE_PLANILLAS_PRESTAMOS_MACRO(GetAnioPeriodo(txtPeriodo.Text),
                                                                                GetMesPeriodo(txtPeriodo.Text),
                                                                                Long.Parse(.txtLegajo_deudor1.Text),
                                                                                .txtPrestamo.Text,
                                                                                Long.Parse(.txtLegajo_pagador1.Text),
                                                                                Decimal.Parse(.txtImporte.Text),
                                                                                IIf(.txtDescontar.SelectedIndex = 1,
                                                                                    True, False),
                                                                                .txtComentarios.Text)

                    ' Only payer, amount, flag and comments are copied back; the debtor's number
                    ' and name in dt keep their old values until the next reload.
                    Dim dr As DataRow = dt.Rows.Find(.txtPrestamo.Text)

                    dr("importe") = CDec(.txtImporte.Text)
                    dr("legajo_pagador") = Long.Parse(.txtLegajo_pagador1.Text)
                    dr("nombre_pagador") = .txtLegajo_pagador2.Text

                    If .txtDescontar.SelectedIndex = 1 Then
                        dr("descontar") = True
                    Else
                        dr("descontar") = False
                    End If

                    dr("comentarios") = .txtComentarios.Text

                    bs.Position = bs.Find("numero_prestamo", .txtPrestamo.Text)

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            .Close()
            .Dispose()
        End With

    End Sub


    ''' <summary>
    ''' After confirmation, deletes every selected grid row from PLANILLAS_PRESTAMOS_MACRO by
    ''' period, legajo and loan number.
    ''' </summary>
    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "PRESTAMOS BANCO MACRO - DESCUENTOS DEL MES") = False Then
            Exit Sub
        End If

        If dg.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione el o los registros que desea eliminar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' No is the default button, and any answer other than No proceeds.
        If MessageBox.Show("Está seguro que desea eliminar " & dg.SelectedRows.Count & " registros?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then

            Try

                ' The count is read once when the loop starts. Each pass deletes and removes
                ' SelectedRows(0), which drops that row from the selection, so with three rows
                ' selected, three passes each handle whichever selected row is first at that
                ' moment.
                For i As Integer = 0 To dg.SelectedRows.Count - 1

                    oPLANILLAS_PRESTAMOS_MACRO.DELETE_PLANILLAS_PRESTAMOS_MACRO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), CLng(dg.SelectedRows(0).Cells("dgcLegajo").Value), dg.SelectedRows(0).Cells("dgcNumero_prestamo").Value.ToString)

                    ' Removing a row from the bound grid removes its item through bs as well, so
                    ' it leaves dt's view without a reload.
                    dg.Rows.Remove(dg.SelectedRows(0))

                Next

                MessageBox.Show("Los registros has sido sido eliminados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                ' A failure stops the loop; rows already deleted stay deleted and stay out of the
                ' grid.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If


    End Sub

    ''' <summary>
    ''' Index 0 sorts by debtor name; every other index sorts by F_ALTA, the column that
    ''' FillDataGrid's query adds to dt.
    ''' </summary>
    Private Sub txtOrderBy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtOrderBy.SelectedIndexChanged

        If txtOrderBy.SelectedIndex = 0 Then
            bs.Sort = "NOMBRE"
        Else
            bs.Sort = "F_ALTA"
        End If

    End Sub

End Class
