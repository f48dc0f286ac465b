' A form that sets up a deduction concept for one legajo. It fills a list of that legajo's family
' members, inserts or updates a concept that carries a built formula and amount string, assigns it
' to the legajo as a fixed concept, and rewrites which family members belong to the chosen group.
' txtLegajo_LostFocus loads the name and then calls txtNumero_grupo_LostFocus, which rebuilds
' lvFamiliares and pre-checks the current members of the typed group. The checks the user leaves
' are what cmdGrabar_Click writes back. cmdAyudaCodigo_Click picks a free concept code and enables
' cmdGrabar, so the usual order is legajo, group, code, then save.
Imports CrystalDecisions.CrystalReports.Engine
Imports Melrilia_Tipos_SM.mTipos
Imports BrimeLin
Imports System.Data.SqlClient

Public Class frmHerramientasAsistentesRetencionAlimentos

    Private Sub txtNumero_grupo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrupo.TextChanged
    End Sub

    ''' <summary>
    ''' Rebuilds lvFamiliares from the database on every call. It clears the list first, so an
    ''' unparsable or unknown legajo, or an unparsable group, leaves the list empty. Rows come back
    ''' ordered by birth date.
    ''' </summary>
    Private Sub txtNumero_grupo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrupo.LostFocus

        Dim lLEGAJO As Long

        lvFamiliares.Items.Clear()

        If Long.TryParse(txtLegajo.Text, lLEGAJO) Then

            If oLEGAJOS.EXISTE(lLEGAJO) Then

                Dim nGRUPO As Integer

                If Integer.TryParse(txtGrupo.Text, nGRUPO) Then

                    Dim dtFamiliares As New DataTable

                    ' The legajo is passed as a parameter rather than concatenated into the SQL
                    ' text.
                    Using oDA As New SqlDataAdapter("SELECT * FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @LEGAJO ORDER BY NACIMIENTO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))

                        oDA.SelectCommand.Parameters.AddWithValue("@LEGAJO", lLEGAJO)

                        oDA.Fill(dtFamiliares)
                    End Using

                    For nx = 0 To dtFamiliares.Rows.Count - 1

                        ' The first column has empty text and only carries the checkbox. Subitem 1
                        ' holds NUMERO_DOCUMENTO, which cmdGrabar_Click reads back to identify the
                        ' member.
                        Dim lvLista As ListViewItem = lvFamiliares.Items.Add("")

                        lvLista.SubItems.Add(dtFamiliares.Rows(nx)("NUMERO_DOCUMENTO").ToString)
                        lvLista.SubItems.Add(dtFamiliares.Rows(nx)("NOMBRE").ToString)

                        ' A null birth date still adds an empty cell, so GRUPO_FAMILIAR always
                        ' lands in the same column position.
                        If dtFamiliares.Rows(nx)("NACIMIENTO") IsNot DBNull.Value Then

                            lvLista.SubItems.Add(Format(dtFamiliares.Rows(nx)("NACIMIENTO"), "dd/MM/yyyy"))

                        Else

                            lvLista.SubItems.Add("")

                        End If

                        lvLista.SubItems.Add(dtFamiliares.Rows(nx)("GRUPO_FAMILIAR").ToString)

                        ' Pre-checks the current members of the typed group. For example, with
                        ' group 2 typed, rows whose GRUPO_FAMILIAR is 2 are checked and rows with
                        ' 0 or 1 are not. Integer.Parse cannot fail here because the TryParse
                        ' above succeeded on the same text.
                        If CType(dtFamiliares.Rows(nx)("GRUPO_FAMILIAR"), Integer) = Integer.Parse(txtGrupo.Text) Then

                            lvLista.Checked = True

                        Else

                            lvLista.Checked = False

                        End If

                    Next

                End If


            End If

        End If
    End Sub

    ''' <summary>
    ''' Validates inputs in a fixed order. Each failure shows a message, focuses the offending box
    ''' and exits before anything is written. The group is parsed as a Byte, so only 0 to 255 parse,
    ''' and "300" is rejected as invalid.
    ''' </summary>
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        Dim nGRUPO As Byte

        If Byte.TryParse(txtGrupo.Text, nGRUPO) = False Then

            MessageBox.Show("Grupo inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtGrupo.Focus()

            Exit Sub

        End If

        ' Group 0 is the value the save step uses to take members out of a group, so it cannot
        ' name a group of its own.
        If nGRUPO = 0 Then

            MessageBox.Show("Indique un número desde 1 en adelante.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtGrupo.Focus()

            Exit Sub

        End If

        Dim nCODIGO_DESDE As Integer
        Dim nPORCENTAJE As Decimal
        Dim lLEGAJO As Long

        If Long.TryParse(txtLegajo.Text, lLEGAJO) = False Then

            MessageBox.Show("Legajo inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtLegajo.Focus()

            Exit Sub

        End If

        If oLEGAJOS.EXISTE(lLEGAJO) = False Then

            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtLegajo.Focus()

            Exit Sub

        End If

        If Decimal.TryParse(txtPorcentaje.Text, nPORCENTAJE) = False Then

            MessageBox.Show("Porcentaje inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtPorcentaje.Focus()

            Exit Sub

        End If

        If Integer.TryParse(txtCodigo.Text, nCODIGO_DESDE) = False Then

            MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtCodigo.Focus()

            Exit Sub

        End If

        ' The check is by code alone, so use of this code as a fixed concept on any legajo blocks
        ' the save.
        If oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(nCODIGO_DESDE) = True Then

            MessageBox.Show("El código no está libre porque se está usando en conceptos fijos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtCodigo.Focus()

            Exit Sub

        End If

        Dim sSQL As String

        '********VERIFICA QUE EL CODIGO NO HAYA SIDO UTILIZADO EN LIQUIDACIONES EN LOS ULTIMOS 2 AÑOS***********

        sSQL = "SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE CODIGO = @CODIGO AND ANIO >= YEAR(GETDATE()) - 2"

        ' Counts receipt lines that use the code in the current year or the two before it. For
        ' example, when the server year is 2024, the condition is ANIO >= 2022.
        Dim nCODIGO_USADO As Integer

        Using oCN As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            oCN.Open()

            Using oCM As New SqlCommand(sSQL, oCN)

                oCM.Parameters.AddWithValue("@CODIGO", nCODIGO_DESDE)

                nCODIGO_USADO = CInt(oCM.ExecuteScalar())

                If nCODIGO_USADO > 0 Then

                    MessageBox.Show("El código fue recientemente utilizado en liquidaciones.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    txtCodigo.Focus()

                    ' Exiting inside both Using blocks still disposes the command and closes the
                    ' connection.
                    Exit Sub

                End If

            End Using

        End Using


        '********FORMA FORMULA ***********

        Dim sFORMULA As String = ""

        ' The formula is assembled as text for the payroll formula engine. Every counting function
        ' receives the group number, and each one is multiplied by PRE of a code read from
        ' oORGANIZACION. With group 3 and a code of 10, this line adds "HIJOSN(3) * PRE(10) + ".
        sFORMULA += "HIJOSN(" & nGRUPO.ToString.Trim & ") * PRE(" & oORGANIZACION.SELECT_CODIGO_HIJO_N().ToString.Trim & ") + "
        sFORMULA += "HIJOSN(" & nGRUPO.ToString.Trim & ") * PRE(" & oORGANIZACION.SELECT_CODIGO_ASIGNACION_COMPLEMENTARIA_N().ToString.Trim & ") + "

        sFORMULA += "HIJOSIN(" & nGRUPO.ToString.Trim & ") * PRE(" & oORGANIZACION.SELECT_CODIGO_HIJO_I().ToString.Trim & ") + "
        sFORMULA += "HIJOSIN(" & nGRUPO.ToString.Trim & ") * PRE(" & oORGANIZACION.SELECT_CODIGO_ASIGNACION_COMPLEMENTARIA_I().ToString.Trim & ") + "

        ' The parentheses make three counts share the single PRE multiplier that follows. The next
        ' block repeats the same shape with the other set of functions and ends without a trailing
        ' "+".
        sFORMULA += "("
        sFORMULA += "HIJOSPREN(" & nGRUPO.ToString.Trim & ") + "
        sFORMULA += "HIJOSPRIN(" & nGRUPO.ToString.Trim & ") + "
        sFORMULA += "HIJOSSECN(" & nGRUPO.ToString.Trim & ")"
        sFORMULA += ") * "
        sFORMULA += " PRE(" & oORGANIZACION.SELECT_CODIGO_AYUDA_ESCOLAR_N().ToString.Trim & ") + "

        sFORMULA += "("
        sFORMULA += "HIJOSPREIN(" & nGRUPO.ToString.Trim & ") + "
        sFORMULA += "HIJOSPRIIN(" & nGRUPO.ToString.Trim & ") + "
        sFORMULA += "HIJOSSECIN(" & nGRUPO.ToString.Trim & ")"
        sFORMULA += ") * "
        sFORMULA += " PRE(" & oORGANIZACION.SELECT_CODIGO_AYUDA_ESCOLAR_I().ToString.Trim & ")"

        '********FORMA IMPORTE ***********

        Dim sIMPORTE As String = ""

        'LO OBS ES QUE CUANDO HAY SUELDO ANUAL COMPLEMENTARIO NO CALCULA BIEN PORQUE RESTA EN BASE AL PROPORCIONAL

        sIMPORTE += "TOTRE + TOTSA + TOTNR - TOTDS - "
        ' The resulting string has the shape "TOTRE + TOTSA + TOTNR - TOTDS - CON(a) - CON(b) -
        ' CON(c) - CON(d)". Each code comes from oORGANIZACION, so changing those settings changes
        ' the stored amount text the next time this runs.
        sIMPORTE += "CON(" & oORGANIZACION.SELECT_CODIGO_JUBILACION.ToString.Trim & ") - "
        sIMPORTE += "CON(" & oORGANIZACION.SELECT_CODIGO_OBRA_SOCIAL.ToString.Trim & ") - "
        sIMPORTE += "CON(" & oORGANIZACION.SELECT_CODIGO_SEGURO_SEPELIO.ToString.Trim & ") - "
        sIMPORTE += "CON(" & oORGANIZACION.SELECT_CODIGO_SEGURO_VIDA.ToString.Trim & ")"

        'Dejo la fórmula en este formato ya que:
        'En los sueldos anuales considera en el neto complementario
        'En el proporcional también considero el jubilaciones al momento de calculo

        Dim nLEGAJOS_TIPOS_LIQUIDACION As New Collection

        ' Collects the DESCRIPCION of every row in TIPOS_LIQUIDACION and passes them to the
        ' concept insert or update below.
        Using oDA As New SqlDataAdapter("SELECT * FROM TIPOS_LIQUIDACION", CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            Dim dtTIPOS_LIQUIDACION As New DataTable

            oDA.Fill(dtTIPOS_LIQUIDACION)

            For nx = 0 To dtTIPOS_LIQUIDACION.Rows.Count - 1

                nLEGAJOS_TIPOS_LIQUIDACION.Add(dtTIPOS_LIQUIDACION.Rows(nx)("DESCRIPCION").ToString)

            Next

        End Using

        Using oCN As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            oCN.Open()

            ' Existence decides between insert and update, so saving again with the same code
            ' overwrites that concept's definition. Str on the percentage always writes a period
            ' as the decimal separator and puts a leading space before positive numbers, which
            ' TrimStart removes. For example, 25.5 becomes " 25.5" and then "25.5".
            If oCONCEPTOS.EXISTE(nCODIGO_DESDE) = False Then

                ' Only the concept write receives oTR. The fixed-concept and family-group steps
                ' that follow are not passed the transaction.
                Dim oTR As SqlTransaction = oCN.BeginTransaction

                oCONCEPTOS.INSERT_CONCEPTOS(oTR, nCODIGO_DESDE, txtDescripcion_retencion.Text, "IMPORTE * PORCENTAJE / 100 + PRECIO",
                                            "MONTO <> 0", "SI", "", sIMPORTE, Str(nPORCENTAJE).TrimStart, sFORMULA, "0.00", TiposConceptoENUM.CUOTA, False,
                                            TiposConceptoTCENUM.NO_GRABA, True, "4206", "0000/00", "9999/99", False, True, False, "",
                                            "EXPTE ALIMENTOS L-" & txtLegajo.Text & " " & oLEGAJOS.SELECT_NOMBRE(lLEGAJO), Date.Now(),
                                            TiposDejosEnum.SIN_DEJO, TiposConceptoSicossEnum.SIN_CONTROL, False, False, False, False, False, False, False, False, False, False,
                                            False, TiposConceptoGananciaENUM.SIN_CONTROL, False, txtNombre_judicial.Text,
                                            txtCuenta_judicial.Text, txtCbu_judicial.Text, nLEGAJOS_TIPOS_LIQUIDACION, New Collection)

                oTR.Commit()

            Else

                Dim oTR As SqlTransaction = oCN.BeginTransaction

                oCONCEPTOS.UPDATE_CONCEPTOS(oTR, nCODIGO_DESDE, txtDescripcion_retencion.Text, "IMPORTE * PORCENTAJE / 100 + PRECIO",
                                            "MONTO <> 0", "SI", "", sIMPORTE, Str(nPORCENTAJE).TrimStart, sFORMULA, "0.00", TiposConceptoENUM.CUOTA, False, TiposConceptoTCENUM.NO_GRABA, True, "4206",
                                            "0000/00", "9999/99", False, True, False, "",
                                            "EXPTE ALIMENTOS L-" & txtLegajo.Text & " " & oLEGAJOS.SELECT_NOMBRE(lLEGAJO), Date.Now(),
                                            TiposDejosEnum.SIN_DEJO, TiposConceptoSicossEnum.SIN_CONTROL, False, False, False, False, False, False, False, False, False, False,
                                            False, TiposConceptoGananciaENUM.SIN_CONTROL, False, txtNombre_judicial.Text,
                                            txtCuenta_judicial.Text, txtCbu_judicial.Text, nLEGAJOS_TIPOS_LIQUIDACION, New Collection)

                oTR.Commit()

            End If

            ' Deleting before inserting means a repeated run leaves a single assignment, valid
            ' from PERIODO_ACTIVO() to "9999/99".
            oLEGAJOS_CONCEPTOS_FIJOS.DELETE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(lLEGAJO, nCODIGO_DESDE)

            oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(lLEGAJO, nCODIGO_DESDE, PERIODO_ACTIVO(), "9999/99", "", "INSERTADO POR EL ASISTENTE DE RET. POR ALIMENTOS", Date.Now)

            'PONE EN CERO EL QUE ES EL QUE PUSO MARCADO EN EL FORMULARIO ANTERIOR

            Using oCM As New SqlClient.SqlCommand("UPDATE LEGAJOS_FAMILIARES SET GRUPO_FAMILIAR = 0 WHERE LEGAJO = @LEGAJO AND GRUPO_FAMILIAR = @GRUPO_FAMILIAR", oCN)

                ' Everyone currently in the group is first reset to 0, and then the checked items
                ' are set to it. For example, if group 2 held A and B and the user checks B and C,
                ' A ends at 0 while B and C end at 2. Unchecked members of other groups are left
                ' untouched.
                oCM.Parameters.AddWithValue("@LEGAJO", lLEGAJO)
                oCM.Parameters.AddWithValue("@GRUPO_FAMILIAR", nGRUPO)

                oCM.ExecuteNonQuery()

            End Using

            'PONE AL QUE MARCO COMO VIGENTE EN EL GRUPO SELECCIONADO

            For Each oItem As ListViewItem In lvFamiliares.Items

                If oItem.Checked Then
                    ' SubItems(1) is the document number placed there when the list was built.
                    oLEGAJOS_FAMILIARES.UPDATE_GRUPO_FAMILIAR(lLEGAJO, oItem.SubItems(1).Text, nGRUPO)
                End If

            Next

        End Using

        ' Reloads the name and the family list from the saved data before the confirmation message
        ' is shown and the form closes.
        txtLegajo_LostFocus(sender, e)

        MessageBox.Show("Se guardó el concepto en la tabla de conceptos, se agregó como concepto fijo al legajo indicado y además se generó el grupo familiar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Me.Close()

    End Sub

    ''' <summary>
    ''' Changing the legajo refreshes the list through the group handler. When the legajo does not
    ''' parse or does not exist, the list is cleared but txtNombre keeps its previous text.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        lvFamiliares.Items.Clear()

        Dim lLEGAJO As Long

        If Long.TryParse(txtLegajo.Text, lLEGAJO) = True Then

            If oLEGAJOS.EXISTE(lLEGAJO) = True Then

                txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(lLEGAJO)

                txtNumero_grupo_LostFocus(sender, e)

            End If

        End If

    End Sub

    ''' <summary>
    ''' A LEGAJO of 0 after the search means nothing was chosen, and in that case the fields are
    ''' left as they were.
    ''' </summary>
    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click


        oBuscarLegajo.Buscar(True, False)

        If oBuscarLegajo.LEGAJO <> 0 Then

            txtLegajo.Text = oBuscarLegajo.LEGAJO.ToString
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(oBuscarLegajo.LEGAJO)

            txtLegajo_LostFocus(sender, e)

            txtLegajo.Focus()

        End If

    End Sub

    ''' <summary>
    ''' KeyPressed filters each keystroke according to the KeyPressedEnum mode. The same call
    ''' pattern is used for the code, group, legajo, percentage and account boxes further down.
    ''' </summary>
    Private Sub txtDescripcion_concepto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion_retencion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtCodigo_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtGrupo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPorcentaje_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPorcentaje.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' After a concept is picked, focus is put on txtCodigo and a TAB is sent so the focus moves
    ''' on. The dialog instance is closed and disposed after every use, whether or not it was
    ''' cancelled.
    ''' </summary>
    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click

        With frmBuscarConceptos1

            .ShowDialog()

            If .cancelado = False Then

                txtCodigo.Text = .codigo.ToString

                txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(.codigo)

                txtCodigo.Focus()

                SendKeys.Send("{TAB}")

            End If

            .Close()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' The description is cleared first, so non-numeric text leaves it blank.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus

        txtDescripcion.Text = ""

        Dim nCodigo As Integer

        If Integer.TryParse(txtCodigo.Text, nCodigo) Then

            txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(nCodigo)

        End If

    End Sub

    ''' <summary>
    ''' Requires an active period. When the code box is empty, it scans the ranges 450–499,
    ''' 1400–1499 and 2400–2499 in that order and takes the first code with no existing concept. For
    ''' example, if 450 to 452 exist, 453 is chosen.
    ''' </summary>
    Private Sub cmdAyudaCodigo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAyudaCodigo.Click

        If PERIODO_ACTIVO() = "" Then

            MessageBox.Show("El período no está estalbecido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub

        End If

        If txtCodigo.Text = "" Then 'Le da el primer codigo de concepto disponible

            For nx = 450 To 499

                If oCONCEPTOS.EXISTE(nx) = False Then

                    txtCodigo.Text = nx.ToString

                    Exit For

                End If

            Next

            If txtCodigo.Text = "" Then

                For nx = 1400 To 1499

                    If oCONCEPTOS.EXISTE(nx) = False Then

                        txtCodigo.Text = nx.ToString

                        Exit For

                    End If

                Next

                If txtCodigo.Text = "" Then


                    For nx = 2400 To 2499

                        If oCONCEPTOS.EXISTE(nx) = False Then

                            txtCodigo.Text = nx.ToString

                            Exit For

                        End If

                    Next

                End If

            End If

        End If

        ' cmdGrabar is enabled whenever a code is present, whether it was typed or found. If all
        ' three ranges are taken, no message appears and the button's state does not change.
        If txtCodigo.Text <> "" Then

            cmdGrabar.Enabled = True

            MessageBox.Show("Está listo para grabar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub

        End If

    End Sub

    Private Sub txtCuenta_judicial_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCuenta_judicial.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNombre_judicial_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre_judicial.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' Selecting all the text on focus makes a typed or pasted value replace the previous one.
    ''' </summary>
    Private Sub txtCbu_judicial_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCbu_judicial.GotFocus
        txtCbu_judicial.SelectAll()
    End Sub

    Private Sub txtCbu_judicial_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCbu_judicial.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

End Class
