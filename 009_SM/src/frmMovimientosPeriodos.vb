' Manages settlement records (LIQUIDACIONES) through a tree of years and months and a list of the
' settlements in the chosen month. Each list row shows the settlement's lock mark, type,
' description, date and receipt count. LoadTV builds the tree and LoadLV fills the list for one
' month node. SeleccionarPeriodo joins the two by expanding, selecting and highlighting a given
' year, month and settlement. The create, edit, delete, lock and activate commands take their key
' from the list's sub-items, call oLIQUIDACIONES for the write, and then refresh the tree and the
' list. The shared ANIO_ACTIVADO, MES_ACTIVADO and LIQUIDACION_ACTIVADO values mark the active
' settlement with an icon and are changed here only through Activar.
Imports BrimeLin
Imports BrimeLin.Module1
Imports BrimeLin.cls_DB
Imports System.Data.SqlClient
Imports QuaneVan

''' <summary>
''' Node keys and item keys tie the methods together. Year nodes are keyed by the year and month
''' nodes by "yyyy/MM". List items are keyed by the settlement number without leading spaces.
''' Lookups in SeleccionarPeriodo and cmdModificar depend on these exact formats.
''' </summary>
Public Class frmMovimientosPeriodos

    ''' <summary>
    ''' Builds the tree first, because SeleccionarPeriodo looks up nodes that must already exist. It
    ''' then jumps to the active period so the form opens on the current settlement.
    ''' </summary>
    Private Sub frmMovimientosPeriodos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTV()
        ' The expression parses as (ANIO_ACTIVADO = Nothing) = False. The jump therefore happens
        ' only when the active year differs from its type's default value.
        If ANIO_ACTIVADO = Nothing = False Then
            SeleccionarPeriodo(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)
        End If
    End Sub

    ''' <summary>
    ''' Level 0 is the root, level 1 a year and level 2 a month. Only month nodes carry the
    ''' "yyyy/MM" name that LoadLV needs to filter settlements.
    ''' </summary>
    Private Sub tv_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv.NodeMouseClick
        If e.Node.Level >= 2 Then
            LoadLV(e.Node)
        End If
    End Sub

#Region " COMANDOS "
    ''' <summary>
    ''' Creates a settlement from the shared edit form. It derives the covered date range from the
    ''' type's class, inserts the record, refreshes the views and offers to activate it.
    ''' </summary>
    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click

        Dim liquidacion As Short = Nothing
        Dim mes As Short = Nothing
        Dim anio As Short = Nothing

        ' The Then branch is empty, so a user without add permission gets no action. All the work
        ' sits in the Else branch.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "LIQUIDACIONES") = False Then
        Else
            Dim Grabado As Boolean = False
            ' Works on the default instance of frmMovimientosPeriodosGrabar. Its text fields and
            ' its cancelado flag are read after ShowDialog returns.
            With frmMovimientosPeriodosGrabar
                .ShowDialog()
                If .cancelado = False Then
                    Dim fecha_liquidacion As Date
                    ' "  /  /" is the text of an empty date mask. An empty entry leaves
                    ' fecha_liquidacion at Date's default value, and INSERT receives that value
                    ' unchanged.
                    If .txtFecha_liquidacion.Text <> "  /  /" Then fecha_liquidacion = CDate(.txtFecha_liquidacion.Text) _
                    Else fecha_liquidacion = Nothing


                    ' The period text has the layout "yyyy/MM". Characters 1–4 give the year and
                    ' characters 6–7 the month, which skips the slash at position 5. Any other
                    ' layout makes Short.Parse throw before the Try further down.
                    anio = Short.Parse(Mid(.txtPeriodo.Text, 1, 4))
                    mes = Short.Parse(Mid(.txtPeriodo.Text, 6, 2))

                    Dim OBJETO_FECHA_PAGO As Date
                    ' The payment date uses the same empty-mask rule as the settlement date.
                    If .txtFecha_pago.Text <> "  /  /" Then OBJETO_FECHA_PAGO = Date.Parse(.txtFecha_pago.Text) Else OBJETO_FECHA_PAGO = Nothing

                    Dim inicio As Date
                    Dim fin As Date

                    Dim Tipo_Semi As Short

                    Using db As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        db.Open()
                        ' Looks up the settlement type by its description to get its class, which
                        ' decides the date range the settlement covers. Only the first row the
                        ' reader returns is used.
                        Using cmd As New SqlCommand("SELECT * FROM TIPOS_LIQUIDACION WHERE DESCRIPCION = @DESCRIPCION", db)
                            cmd.Parameters.AddWithValue("@DESCRIPCION", .txtTipo.Text)
                            Dim dr As SqlDataReader = cmd.ExecuteReader()
                            dr.Read()
                            Tipo_Semi = dr("clase")
                            ' Class 0 covers the whole month, class 1 covers days 1–15, and any
                            ' other value covers day 16 to the month end. Day 0 of the next month
                            ' is the last day of this one. For mes = 4, DateSerial(anio, 5, 0) is
                            ' April 30. For mes = 12, month 13 rolls into January of the next year
                            ' and day 0 gives December 31.
                            Select Case Tipo_Semi
                                Case 0
                                    inicio = DateSerial(anio, mes, 1)
                                    fin = DateSerial(anio, mes + 1, 0)
                                Case 1
                                    inicio = DateSerial(anio, mes, 1)
                                    fin = DateSerial(anio, mes, 15)

                                Case Else
                                    inicio = DateSerial(anio, mes, 16)
                                    fin = DateSerial(anio, mes + 1, 0)
                            End Select
                            dr.Close()
                        End Using
                    End Using
                    Try
                        ' A new settlement is stored unlocked through the False argument. If
                        ' Date.Parse rejects the retention date, the error is raised inside the
                        ' Try, the error message is shown and Grabado stays False.
                        oLIQUIDACIONES.INSERT(anio, mes, liquidacion, .txtDescripcion.Text, fecha_liquidacion, .txtTipo.Text, .txtGrupo.Text, Date.Parse(.txtFecha_retencion.Text), .txtLugar_retencion.Text, .txtObservaciones.Text, False, Tipo_Semi, inicio, fin, OBJETO_FECHA_PAGO)
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Grabado = True
                    Catch ex As Exception
                        MessageBox.Show(ex.Message & vbCrLf & vbCrLf & "No se pudo grabar el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                ' The dialog is closed whether the user saved or cancelled. The reload and the
                ' activation prompt run only after a successful save.
                .Close()
                If Grabado = True Then
                    ' The tree is rebuilt first so that a newly created year or month node exists
                    ' before SeleccionarPeriodo looks it up by key.
                    LoadTV()
                    SeleccionarPeriodo(anio, mes, liquidacion)
                    ' Yes is the default button, so pressing Enter activates the new settlement.
                    If MessageBox.Show("Desea activar la nueva liquidación?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        Activar(anio, mes, liquidacion)
                    End If
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the whole tree from the distinct years, newest first, and adds each year's distinct
    ''' months in ascending order. Month nodes are keyed "yyyy/MM" and labeled with the two-digit
    ''' month, "_" and the month name. The month holding the active settlement gets image 1 and
    ''' every other node gets image 0.
    ''' </summary>
    Private Sub LoadTV()
        tv.Nodes.Clear()
        Dim Root As TreeNode = tv.Nodes.Add("Periodos", "Períodos", 0, 0)

        Using db As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            db.Open()
            Using cmd As New SqlCommand("SELECT ANIO FROM LIQUIDACIONES GROUP BY ANIO ORDER BY ANIO DESC", db)
                Dim dr As SqlDataReader = cmd.ExecuteReader()
                Do While dr.Read
                    Dim Nodo As TreeNode = Root.Nodes.Add(dr("anio").ToString(), dr("anio").ToString(), 0, 0)
                    ' This inner query runs once per year, on the same connection, while the year
                    ' reader is still open.
                    Using dbc As New SqlClient.SqlCommand("SELECT ANIO, MES FROM LIQUIDACIONES WHERE ANIO = @ANIO GROUP BY ANIO, MES ORDER BY ANIO, MES", db)
                        dbc.Parameters.AddWithValue("@ANIO", dr("anio"))
                        Dim drc As SqlClient.SqlDataReader = dbc.ExecuteReader
                        Do While drc.Read
                            ' Only the active year and month compare here, because the tree shows
                            ' months, not individual settlements.
                            If ANIO_ACTIVADO = CShort(drc("anio")) And MES_ACTIVADO = CShort(drc("mes")) Then
                                ' gMeses is indexed from zero, so month 1 reads element 0.
                                ' Format(..., "00") pads the month, so month 3 gets a key ending
                                ' in "/03" and a label starting with "03_".
                                Nodo.Nodes.Add(drc("anio").ToString & "/" & Format(drc("mes"), "00"), Format(drc("mes"), "00") & "_" & gMeses(CShort(drc("mes")) - 1), 1, 1)
                            Else
                                Nodo.Nodes.Add(drc("anio").ToString & "/" & Format(drc("mes"), "00"), Format(drc("mes"), "00") & "_" & gMeses(CShort(drc("mes")) - 1), 0, 0)
                            End If
                        Loop
                        drc.Close()
                    End Using
                Loop
                dr.Close()
            End Using
        End Using
        ' Expanding only the root shows the years while every month stays collapsed.
        Root.Expand()
    End Sub
    ''' <summary>
    ''' Collapses every year node first. Only when oLIQUIDACIONES reports that the settlement exists
    ''' does it expand the year, select the month node, fill the list and select the settlement's
    ''' row. Otherwise the tree is left collapsed with nothing selected.
    ''' </summary>
    Private Sub SeleccionarPeriodo(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short)

        For Each Root As TreeNode In tv.Nodes(0).Nodes
            Root.Collapse()
        Next

        If oLIQUIDACIONES.EXISTE_LIQUIDACIONES(anio, mes, liquidacion) Then
            ' The keys match the ones LoadTV creates: "yyyy" for the year node and "yyyy/MM" with
            ' a two-digit month for the month node. Format(mes, "00") turns 3 into "03".
            tv.Nodes(0).Nodes(anio.ToString()).Expand()
            tv.SelectedNode = tv.Nodes(0).Nodes(anio.ToString()).Nodes(anio.ToString() & "/" & Format(mes, "00"))
            LoadLV(tv.SelectedNode)

            ' LTrim on the Short yields its string form, which is the same key LoadLV gives each
            ' item. For example, 2 becomes "2".
            lv.Items(LTrim(liquidacion)).Selected = True
            lv.Items(LTrim(liquidacion)).Focused = True
        End If
    End Sub
    ''' <summary>
    ''' Refills the list with every settlement of a month node, ordered by number. The node's Name
    ''' supplies the filter: Left 4 is the year and Right 2 is the month, so "yyyy/MM" gives both
    ''' values. Calls for the root or a year node change nothing.
    ''' </summary>
    Private Sub LoadLV(ByVal Nodo As TreeNode)
        If Nodo.Level >= 2 Then
            lv.Items.Clear()
            Using dbc As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                dbc.Open()
                Using cmdc As New SqlClient.SqlCommand("SELECT * FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES ORDER BY LIQUIDACION", dbc)
                    cmdc.Parameters.AddWithValue("@ANIO", Strings.Left(Nodo.Name, 4))
                    cmdc.Parameters.AddWithValue("@MES", Strings.Right(Nodo.Name, 2))
                    Using drc As SqlClient.SqlDataReader = cmdc.ExecuteReader()
                        Do While drc.Read

                            Dim Imagen As Integer

                            ' Only the row that matches all three active values gets image 0.
                            ' Image -1 leaves the row without an icon.
                            If CShort(drc("anio")) = ANIO_ACTIVADO And CShort(drc("mes")) = MES_ACTIVADO And CShort(drc("liquidacion")) = LIQUIDACION_ACTIVADO Then
                                Imagen = 0
                            Else
                                Imagen = -1
                            End If

                            ' Counts each settlement's receipts for the list. The query runs on
                            ' the same open connection while the settlement reader is still
                            ' active.
                            Dim db As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", dbc)
                            db.Parameters.AddWithValue("@ANIO", drc("anio"))
                            db.Parameters.AddWithValue("@MES", drc("mes"))
                            db.Parameters.AddWithValue("@LIQUIDACION", drc("liquidacion"))
                            Dim cantidad As Integer = db.ExecuteScalar

                            ' The item's key is the trimmed settlement number and its text is
                            ' empty. Other handlers rely on the sub-item order: 1 is the lock mark
                            ' "X", 2 the period "yyyy/MM", 3 the two-digit number, followed by
                            ' type, description, date, receipt count and comments.
                            With lv.Items.Add(LTrim(drc("liquidacion").ToString), "", Imagen)
                                If CBool(drc("cerrado")) Then .SubItems.Add("X") Else .SubItems.Add("")
                                .SubItems.Add(Format(drc("anio"), "0000") & "/" & Format(drc("mes"), "00"))
                                .SubItems.Add(Format(drc("liquidacion"), "00"))
                                .SubItems.Add(drc("tipo").ToString)
                                .SubItems.Add(drc("descripcion").ToString)
                                ' A null settlement date is shown as a blank cell.
                                If IsDBNull(drc("fecha_liquidacion")) = False Then .SubItems.Add(Format(drc("fecha_liquidacion"), "dd/MM/yyyy")) Else .SubItems.Add("")
                                .SubItems.Add(cantidad.ToString)
                                .SubItems.Add(drc("comentarios").ToString)
                            End With
                        Loop
                    End Using
                End Using
            End Using
        End If
    End Sub
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A settlement is deleted only when exactly one row is selected and it has no dependent data.
    ''' Each COUNT below checks one related table for rows with the same year, month and number. The
    ''' first non-zero count shows its message and exits before anything is deleted.
    ''' </summary>
    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "LIQUIDACIONES") = False Then
        Else
            If lv.SelectedItems.Count = 0 Then
                MessageBox.Show("Seleccione un período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf lv.SelectedItems.Count > 1 Then
                MessageBox.Show("Seleccione un período por vez.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' The key comes from the visible cells. Sub-item 2 holds "yyyy/MM" and sub-item 3
                ' holds the padded number, so "02" parses to 2.
                Dim ANIO As Short = GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text)
                Dim MES As Short = GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text)
                Dim LIQUIDACION As Short = Short.Parse(lv.SelectedItems(0).SubItems(3).Text)
                Dim contador As Integer

                Using db As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    db.Open()
                    Using db1 As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", db)
                        db1.Parameters.AddWithValue("@ANIO", ANIO)
                        db1.Parameters.AddWithValue("@MES", MES)
                        db1.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION)
                        contador = db1.ExecuteScalar
                    End Using
                    ' Receipts are checked first. Any receipt for this settlement blocks deletion
                    ' immediately.
                    If contador > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene recibos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE
                    Using db1 As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", db)
                        db1.Parameters.AddWithValue("@ANIO", ANIO)
                        db1.Parameters.AddWithValue("@MES", MES)
                        db1.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION)
                        contador = db1.ExecuteScalar
                    End Using
                    ' The checks from here through the next ones cover the
                    ' LIQUIDACIONES_LEGAJOS_CONCEPTOS_* tables. Each uses the same year, month and
                    ' number parameters and its own message.
                    If contador > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo importe de conceptos variables por legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE
                    Using db1 As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", db)
                        db1.Parameters.AddWithValue("@ANIO", ANIO)
                        db1.Parameters.AddWithValue("@MES", MES)
                        db1.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION)
                        contador = db1.ExecuteScalar
                    End Using
                    If contador > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo porcentaje de conceptos variables por legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO
                    Using db1 As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", db)
                        db1.Parameters.AddWithValue("@ANIO", ANIO)
                        db1.Parameters.AddWithValue("@MES", MES)
                        db1.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION)
                        contador = db1.ExecuteScalar
                    End Using
                    If contador > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo precio de conceptos variables por legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    Using db1 As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", db)
                        db1.Parameters.AddWithValue("@ANIO", ANIO)
                        db1.Parameters.AddWithValue("@MES", MES)
                        db1.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION)
                        contador = db1.ExecuteScalar
                    End Using
                    If contador > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo precio de conceptos variables por legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD
                    Using db1 As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", db)
                        db1.Parameters.AddWithValue("@ANIO", ANIO)
                        db1.Parameters.AddWithValue("@MES", MES)
                        db1.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION)
                        contador = db1.ExecuteScalar
                    End Using
                    If contador > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo cantidad de conceptos variables por legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR
                    Using db1 As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", db)
                        db1.Parameters.AddWithValue("@ANIO", ANIO)
                        db1.Parameters.AddWithValue("@MES", MES)
                        db1.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION)
                        contador = db1.ExecuteScalar
                    End Using
                    If contador > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo incluir de conceptos variables por legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO
                    Using db1 As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", db)
                        db1.Parameters.AddWithValue("@ANIO", ANIO)
                        db1.Parameters.AddWithValue("@MES", MES)
                        db1.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION)
                        contador = db1.ExecuteScalar
                    End Using
                    If contador > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo valido   de conceptos variables por legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'LIQUIDACIONES_CONCEPTOS_IMPORTE
                    Using db1 As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_IMPORTE WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", db)
                        db1.Parameters.AddWithValue("@ANIO", ANIO)
                        db1.Parameters.AddWithValue("@MES", MES)
                        db1.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION)
                        contador = db1.ExecuteScalar
                    End Using
                    ' From here on the checks cover the LIQUIDACIONES_CONCEPTOS_* tables, whose
                    ' messages describe them as concepts per settlement.
                    If contador > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo importe de conceptos variables por liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'LIQUIDACIONES_CONCEPTOS_PORCENTAJE
                    Using db1 As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_PORCENTAJE WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", db)
                        db1.Parameters.AddWithValue("@ANIO", ANIO)
                        db1.Parameters.AddWithValue("@MES", MES)
                        db1.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION)
                        contador = db1.ExecuteScalar
                    End Using
                    If contador > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo porcentaje de conceptos variables por liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'LIQUIDACIONES_CONCEPTOS_PRECIO
                    Using db1 As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_PRECIO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", db)
                        db1.Parameters.AddWithValue("@ANIO", ANIO)
                        db1.Parameters.AddWithValue("@MES", MES)
                        db1.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION)
                        contador = db1.ExecuteScalar
                    End Using
                    If contador > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo precio de conceptos variables por liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    Using db1 As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_PRECIO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", db)
                        db1.Parameters.AddWithValue("@ANIO", ANIO)
                        db1.Parameters.AddWithValue("@MES", MES)
                        db1.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION)
                        contador = db1.ExecuteScalar
                    End Using
                    If contador > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo precio de conceptos variables por liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'LIQUIDACIONES_CONCEPTOS_CANTIDAD
                    Using db1 As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_CANTIDAD WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", db)
                        db1.Parameters.AddWithValue("@ANIO", ANIO)
                        db1.Parameters.AddWithValue("@MES", MES)
                        db1.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION)
                        contador = db1.ExecuteScalar
                    End Using
                    If contador > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo cantidad de conceptos variables por liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'LIQUIDACIONES_CONCEPTOS_INCLUIR
                    Using db1 As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_INCLUIR WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", db)
                        db1.Parameters.AddWithValue("@ANIO", ANIO)
                        db1.Parameters.AddWithValue("@MES", MES)
                        db1.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION)
                        contador = db1.ExecuteScalar
                    End Using
                    If contador > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo incluir de conceptos variables por liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    'LIQUIDACIONES_CONCEPTOS_VALIDO
                    Using db1 As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_VALIDO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", db)
                        db1.Parameters.AddWithValue("@ANIO", ANIO)
                        db1.Parameters.AddWithValue("@MES", MES)
                        db1.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION)
                        contador = db1.ExecuteScalar
                    End Using
                    If contador > 0 Then
                        MessageBox.Show("El período que intenta eliminar tiene datos cargados en campo valido   de conceptos variables por liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                End Using

                ' The default button is No (Button2), so pressing Enter cancels the deletion.
                If MessageBox.Show("Está seguro que desea eliminar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Else

                    Using db As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        db.Open()
                        Try
                            oLIQUIDACIONES.DELETE_LIQUIDACIONES(ANIO, MES, LIQUIDACION)
                            ' The row is removed from the list directly instead of reloading the
                            ' month.
                            lv.Items.Remove(lv.SelectedItems(0))
                            ' When the month has no settlements left, its node is removed. The
                            ' tree may then select another node, whose settlements are loaded, or
                            ' it may select none.
                            If lv.Items.Count = 0 Then
                                tv.Nodes.Remove(tv.SelectedNode)
                                If IsNothing(tv.SelectedNode) = False Then LoadLV(tv.SelectedNode)
                            End If
                            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message & vbCrLf & vbCrLf & "No se pudo borrar el registro.", "ATENCION", MessageBoxButtons.OKCancel)
                        End Try
                    End Using
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Activates the first selected row and closes the form. With no selection nothing happens, and
    ''' this path makes no permission check.
    ''' </summary>
    Private Sub cmdActivar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivar.Click
        If lv.SelectedItems.Count = 0 Then Exit Sub
        Activar(GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text), GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text), Short.Parse(lv.SelectedItems(0).SubItems(3).Text))
        Me.Close()
    End Sub
    ''' <summary>
    ''' The shared values are set before SeleccionarPeriodo runs, because LoadLV reads them to give
    ''' the new row the active icon. ADVERTENCIA_PERIODO_VENCIMIENTO is called only after the
    ''' confirmation message has been shown.
    ''' </summary>
    Private Sub Activar(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short)
        ANIO_ACTIVADO = anio
        MES_ACTIVADO = mes
        LIQUIDACION_ACTIVADO = liquidacion
        GrabarPeriodoActual()
        ActualizarBarraEstado()
        SeleccionarPeriodo(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)
        MessageBox.Show("El período ha sido establecido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ADVERTENCIA_PERIODO_VENCIMIENTO()

    End Sub

    ''' <summary>
    ''' Edits the selected settlement. It loads the stored record into the shared edit form, locks
    ''' the key fields and shows the form. It then recomputes the date range from the type and,
    ''' unless the user cancelled, saves with the row's current lock state.
    ''' </summary>
    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "LIQUIDACIONES") = False Then
        Else

            If lv.SelectedItems.Count = 0 Then

            Else

                ' frm refers to the default form instance. It is disposed at the end so that the
                ' next access builds a fresh form.
                Dim frm As frmMovimientosPeriodosGrabar = frmMovimientosPeriodosGrabar

                Using db As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    db.Open()
                    ' The full record is read instead of the list cells so that fields the list
                    ' does not show can be edited. These include the group, the retention date and
                    ' place, and the payment date.
                    Using cmd As New SqlCommand("SELECT * FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", db)
                        cmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text))
                        cmd.Parameters.AddWithValue("@MES", GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text))
                        cmd.Parameters.AddWithValue("@LIQUIDACION", lv.SelectedItems(0).SubItems(3).Text)
                        Dim dr As SqlDataReader = cmd.ExecuteReader()
                        dr.Read()
                        frm.txtPeriodo.Text = dr("anio").ToString & "/" & Format(dr("mes"), "00")
                        frm.txtLiquidacion.Text = dr("liquidacion").ToString
                        frm.txtDescripcion.Text = dr("descripcion").ToString
                        If IsDBNull(dr("fecha_liquidacion")) = False Then frm.txtFecha_liquidacion.Text = Format(dr("fecha_liquidacion"), "dd/MM/yyyy") Else frm.txtFecha_liquidacion.Text = "__/__/____"
                        frm.txtTipo.Text = dr("tipo").ToString
                        frm.txtGrupo.Text = dr("grupo").ToString
                        frm.txtFecha_retencion.Text = Format(dr("fecha_retencion"), "dd/MM/yyyy")
                        frm.txtLugar_retencion.Text = dr("lugar_retencion").ToString
                        frm.txtObservaciones.Text = dr("comentarios").ToString
                        ' A null payment date is written as the empty mask text, so the check
                        ' after the dialog treats it as no date.
                        If dr("FECHA_PAGO") Is DBNull.Value Then
                            frm.txtFecha_pago.Text = "  /  /"
                        Else
                            frm.txtFecha_pago.Text = Format(dr("FECHA_PAGO"), "dd/MM/yyyy")
                        End If
                    End Using
                End Using

                ' The period and the number form the record key. Disabling them keeps UPDATE aimed
                ' at the same row that was loaded.
                frm.txtPeriodo.Enabled = False
                frm.txtLiquidacion.Enabled = False
                frm.ShowDialog()

                ' Uses the same "yyyy/MM" slicing as cmdNuevo: characters 1–4 for the year and 6–7
                ' for the month.
                Dim anio As Integer = Integer.Parse(Mid(frm.txtPeriodo.Text, 1, 4))
                Dim mes As Integer = Integer.Parse(Mid(frm.txtPeriodo.Text, 6, 2))

                Dim fecha_liquidacion As Date
                If frm.txtFecha_liquidacion.Text <> "  /  /" Then fecha_liquidacion = CDate(frm.txtFecha_liquidacion.Text) Else fecha_liquidacion = Nothing


                Dim OBJETO_FECHA_PAGO As Date
                If frm.txtFecha_pago.Text <> "  /  /" Then OBJETO_FECHA_PAGO = Date.Parse(frm.txtFecha_pago.Text) Else OBJETO_FECHA_PAGO = Nothing

                Dim inicio, fin As Date
                Dim Tipo_Semi As Integer
                Using db As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    db.Open()
                    Using cmd As New SqlCommand("SELECT * FROM TIPOS_LIQUIDACION WHERE DESCRIPCION = @DESCRIPCION", db)
                        cmd.Parameters.AddWithValue("@DESCRIPCION", frm.txtTipo.Text)
                        Dim dr As SqlDataReader = cmd.ExecuteReader()
                        dr.Read()
                        Tipo_Semi = CShort(dr("clase"))
                        ' Applies the same class-to-range rule as cmdNuevo. Class 0 covers the
                        ' whole month, class 1 days 1–15, and any other class day 16 to the month
                        ' end.
                        Select Case Tipo_Semi
                            Case 0
                                inicio = DateSerial(anio, mes, 1)
                                fin = DateSerial(anio, mes + 1, 0)
                            Case 1
                                inicio = DateSerial(anio, mes, 1)
                                fin = DateSerial(anio, mes, 15)

                            Case Else
                                inicio = DateSerial(anio, mes, 16)
                                fin = DateSerial(anio, mes + 1, 0)
                        End Select
                        dr.Close()
                    End Using
                End Using

                If frm.cancelado = False Then
                    Try

                        ' The lock flag is taken from the list's "X" cell, so editing keeps the
                        ' row locked or unlocked as it was. The year and month come from Left 4
                        ' and Right 2 of the period text.
                        oLIQUIDACIONES.UPDATE(Short.Parse(Strings.Left(frm.txtPeriodo.Text, 4)), Short.Parse(Strings.Right(frm.txtPeriodo.Text, 2)), Short.Parse(frm.txtLiquidacion.Text), frm.txtDescripcion.Text, fecha_liquidacion, frm.txtTipo.Text, frm.txtGrupo.Text, Date.Parse(frm.txtFecha_retencion.Text), frm.txtLugar_retencion.Text, frm.txtObservaciones.Text, lv.SelectedItems(0).SubItems(1).Text = "X", Tipo_Semi, inicio, fin, OBJETO_FECHA_PAGO)
                        LoadTV()
                        ' The period text already matches the month-node key format "yyyy/MM", so
                        ' it can index the rebuilt tree directly under its four-digit year node.
                        LoadLV(tv.Nodes(0).Nodes(Mid(frm.txtPeriodo.Text, 1, 4)).Nodes(frm.txtPeriodo.Text))
                        SeleccionarPeriodo(GetAnioPeriodo(frm.txtPeriodo.Text), GetMesPeriodo(frm.txtPeriodo.Text), Short.Parse(frm.txtLiquidacion.Text))
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message & vbCrLf & vbCrLf & "No se pudo grabar el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                ' Disposing the form and setting frm to Nothing makes the next use of
                ' frmMovimientosPeriodosGrabar create a new default instance with empty fields.
                frm.Close()
                frm.Dispose()
                frm = Nothing

            End If

        End If
    End Sub


#End Region

    ''' <summary>
    ''' The button caption decides whether this locks or unlocks. lv_SelectedIndexChanged keeps the
    ''' caption in step with the selected row. After the database update, the row's cell and the
    ''' caption are changed in place without reloading the list.
    ''' </summary>
    Private Sub cmdBloquear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBloquear.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "LIQUIDACIONES") = False Then
        Else

            If lv.SelectedItems.Count = 0 Then
                Exit Sub
            End If
            If cmdBloquear.Text = "Bloquear" Then
                ' No is the default answer, so pressing Enter leaves the period unlocked.
                If MessageBox.Show("Al bloquear el Período no podrá agregar, borrar o modificar recibos en este período." & vbCrLf & vbCrLf & "Desea bloquearlo?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Else
                    oLIQUIDACIONES.UPDATE_LIQUIDACIONES_BLOQUEAR(GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text), GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text), Short.Parse(lv.SelectedItems(0).SubItems(3).Text), True)
                    ' The "X" must stay accurate, because cmdModificar passes it to UPDATE and
                    ' lv_SelectedIndexChanged reads it for the caption.
                    lv.SelectedItems(0).SubItems(1).Text = "X"
                    MessageBox.Show("El período ha sido bloqueado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    cmdBloquear.Text = "Desbloquear"
                End If
            Else
                If MessageBox.Show("Al desbloquear el Período permitirá agregar, borrar o modificar recibos en este período." & vbCrLf & vbCrLf & "Desea desbloquearlo?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Else
                    oLIQUIDACIONES.UPDATE_LIQUIDACIONES_BLOQUEAR(GetAnioPeriodo(lv.SelectedItems(0).SubItems(2).Text), GetMesPeriodo(lv.SelectedItems(0).SubItems(2).Text), Short.Parse(lv.SelectedItems(0).SubItems(3).Text), False)
                    lv.SelectedItems(0).SubItems(1).Text = ""
                    MessageBox.Show("El período ha sido desbloqueado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    cmdBloquear.Text = "Bloquear"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double-click does the same as the activate button: it activates the row and closes the
    ''' form.
    ''' </summary>
    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.DoubleClick
        If lv.SelectedItems.Count = 0 Then Exit Sub
        cmdActivar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Sets the lock button caption from the first selected row's "X" cell. With no selection the
    ''' caption keeps its last value.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        If lv.SelectedItems.Count = 0 Then
        Else
            If lv.SelectedItems(0).SubItems(1).Text = "X" Then
                cmdBloquear.Text = "Desbloquear"
            Else
                cmdBloquear.Text = "Bloquear"
            End If
        End If
    End Sub
End Class
