' Edits payroll concept records on this form: clearing the inputs, loading one concept by code,
' and switching between browse and edit modes behind per-user permission checks. The shared field
' Codigo ties the handlers together. Nuevo sets it to 0, the search dialog sets it to the chosen
' code, and Mostrar, Modificar and Cancelar read it to decide what to load or allow. Mostrar fills
' the controls from CONCEPTOS, then checks list items from CONCEPTOS_TIPOS_LIQUIDACION and
' CONCEPTOS_CONVENIOS. Each formula-check button builds a dynamic concept class in
' oCompiladorLiquidacion holding only the formula under test, compiles it, and reports the
' outcome.
Imports BrimeLin

Partial Public Class frmArchivosConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets every input to its blank state but leaves Codigo alone, so callers decide whether a
    ''' record is still current. Most combos get SelectedIndex -1 (no selection), while txtCuenta,
    ''' txtTipo_sicoss and txtTipo_ganancias go to their first item (index 0).
    ''' </summary>
    Public Sub Limpiar()
        txtCodigo.Text = ""
        txtDescripcion.Text = ""
        txtTipo.SelectedIndex = -1
        ' Unchecks items rather than clearing Items, so the loaded choices stay available for the
        ' next record.
        For i As Int32 = 0 To lbxTipos_liquidacion.Items.Count - 1
            lbxTipos_liquidacion.SetItemChecked(i, False)
        Next
        For i As Int32 = 0 To lbxConvenios.Items.Count - 1
            lbxConvenios.SetItemChecked(i, False)
        Next

        chkSAC.Checked = False
        txtCuenta.SelectedIndex = 0
        ' Placeholder text in the same four-slash-two layout as the "0000/00" and "9999/99" values
        ' set for a new concept.
        txtDesde.Text = "____/__"
        txtHasta.Text = "____/__"
        txtFormula_importe.Text = ""
        txtFormula_porcentaje.Text = ""
        chkPrint_porcentaje.Checked = False
        txtFormula_precio.Text = ""
        chkPrint_precio.Checked = False
        txtFormula_cantidad.Text = ""
        chkPrint_cantidad.Checked = False
        txtFormula_monto.Text = ""
        txtIncluir.SelectedIndex = -1
        txtFormula_incluir.Text = ""
        txtValido.SelectedIndex = -1
        txtFormula_valido.Text = ""
        txtMensaje_valido.Text = ""
        chkRedondear_monto.Checked = False
        txtTipo_dejos.SelectedIndex = -1
        txtTipo_sicoss.SelectedIndex = 0
        chkSICOSS_tiporemt.Checked = False
        chkSICOSS_Tiporem1.Checked = False
        chkSICOSS_Tiporem2.Checked = False
        chkSICOSS_Tiporem3.Checked = False
        chkSICOSS_Tiporem4.Checked = False
        chkSICOSS_Tiporem5.Checked = False
        chkSICOSS_Tiporem6.Checked = False
        chkSICOSS_Tiporem7.Checked = False
        chkSICOSS_Tiporem8.Checked = False
        chkSICOSS_Tiporem9.Checked = False
        chkSICOSS_Tiporem11.Checked = False
        txtResolucion.Text = ""
        txtComentario.Text = ""
        txtTipo_ganancias.SelectedIndex = 0
        chkProrratear_ganacias.Checked = False
        txtNombre_judicial.Text = ""
        txtCuenta_judicial.Text = ""
        txtCbu_judicial.Text = ""
        txtTipoConceptoTC.SelectedIndex = -1
    End Sub
    Private Sub cmdNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        ' Without the add permission nothing happens and no message is shown; the form stays as it
        ' was.
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "ARCHIVOS", "CONCEPTOS") Then
            ' Codigo = 0 marks an unsaved new concept: Modificar refuses to edit it and Cancelar
            ' clears instead of reloading.
            Codigo = 0
            Hablilitacion(True)
            Limpiar()
            ' Set after Limpiar so they replace its placeholders, giving a new concept the widest
            ' range from "0000/00" to "9999/99".
            txtDesde.Text = "0000/00"
            txtHasta.Text = "9999/99"
            txtCodigo.Focus()
        End If
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "ARCHIVOS", "CONCEPTOS") Then
            ' Codigo is 0 before any search and right after Nuevo, so editing needs a concept
            ' picked through Buscar first.
            If Codigo = 0 Then
                MessageBox.Show("Busque y seleccione un código de la tabla de conceptos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Hablilitacion(True)
            ' The code box stays disabled while modifying, so the key used to load the record
            ' cannot change during the edit.
            txtCodigo.Enabled = False
            txtDescripcion.Focus()
        End If
    End Sub

    Private Sub frmArchivosConceptos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Panel1's visibility picks the key map: while visible, F3 searches and F2 modifies;
        ' otherwise only F12 triggers cmdGrabar_Click.
        If Panel1.Visible Then
            ' In a single-line If, both statements after the colon run only for F3.
            ' SuppressKeyPress keeps the keystroke from reaching the focused control.
            If e.KeyCode = Keys.F3 Then e.SuppressKeyPress = True : cmdBuscar_Click(sender, e)
            If e.KeyCode = Keys.F2 Then cmdModificar_Click(sender, e)
        ElseIf e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        ' Uses the My.Forms default instance. Because it is disposed at the end, the next access
        ' to My.Forms.frmBuscarConceptos1 gets a fresh form.
        Dim o As frmBuscarConceptos1 = My.Forms.frmBuscarConceptos1
        o.ShowDialog()
        ' cancelado and codigo are read after ShowDialog returns, when the dialog has closed but
        ' is not yet disposed.
        If o.cancelado = False Then
            Codigo = o.codigo
            ' Moves the grid's current cell to the first row whose dgcCodigo equals the chosen
            ' code, so the grid follows the search. If no row matches, the grid is left as it was.
            For I As Int32 = 0 To dg.Rows.Count - 1
                If CInt(dg.Rows(I).Cells("dgcCodigo").Value) = Codigo Then
                    dg.CurrentCell = dg.Rows(I).Cells("dgcCodigo")
                    Exit For
                End If
            Next
            Codigo = o.codigo
            Mostrar()
        End If
        o.Close()
        o.Dispose()
        o = Nothing
    End Sub

    ''' <summary>
    ''' Loads the concept named by Codigo in three steps, each on its own connection: the main
    ''' CONCEPTOS row, then its liquidation types, then its agreements. It expects Codigo to be
    ''' non-zero, as Buscar and Cancelar ensure.
    ''' </summary>
    Private Sub Mostrar()
        Dim i As Int32
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Dim cm As New SqlClient.SqlCommand("SELECT * FROM CONCEPTOS WHERE CODIGO = @CODIGO", cn)
            cm.Parameters.AddWithValue("@CODIGO", Codigo)
            Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
            ' Only the first row returned is read; CODIGO is matched exactly, so one row is
            ' expected.
            dr.Read()
            txtCodigo.Text = dr.Item("codigo").ToString
            txtDescripcion.Text = dr.Item("descripcion").ToString
            txtTipo.SelectedValue = dr.Item("tipo")
            ' The bit column's text ("True"/"False") is converted to Boolean by the assignment;
            ' the other print and SICOSS checkboxes below are filled the same way.
            chkSAC.Checked = dr.Item("sac").ToString
            ' A NULL type leaves the combo with no selection. Otherwise the value is converted to
            ' Byte before selecting, as tipo_sicoss is below.
            If dr.Item("TIPO_CONCEPTO_TC") IsNot DBNull.Value Then
                txtTipoConceptoTC.SelectedValue = CByte(dr.Item("TIPO_CONCEPTO_TC"))
            Else
                txtTipoConceptoTC.SelectedIndex = -1
            End If

            ' The stored account is selected only if it is non-null and oCUENTAS.EXISTE reports
            ' it. A null or unknown account sets SelectedValue to DBNull.Value instead.
            If IsDBNull(dr.Item("codigo_cuenta")) = False Then
                If oCUENTAS.EXISTE(dr.Item("codigo_cuenta")) = True Then
                    txtCuenta.SelectedValue = Convert.ToInt32(dr.Item("codigo_cuenta"))
                Else
                    txtCuenta.SelectedValue = DBNull.Value
                End If
            Else
                txtCuenta.SelectedValue = DBNull.Value
            End If

            txtDesde.Text = dr.Item("desde").ToString
            txtHasta.Text = dr.Item("hasta").ToString
            txtFormula_importe.Text = dr.Item("formula_importe").ToString
            txtFormula_porcentaje.Text = dr.Item("formula_porcentaje").ToString
            chkPrint_porcentaje.Checked = dr.Item("print_porcentaje").ToString
            txtFormula_precio.Text = dr.Item("formula_precio").ToString
            chkPrint_precio.Checked = dr.Item("print_precio").ToString
            txtFormula_cantidad.Text = dr.Item("formula_cantidad").ToString
            chkPrint_cantidad.Checked = dr.Item("print_cantidad").ToString
            txtFormula_monto.Text = dr.Item("formula_monto").ToString
            txtFormula_incluir.Text = dr.Item("formula_incluir").ToString
            txtFormula_valido.Text = dr.Item("formula_valido").ToString
            txtMensaje_valido.Text = dr.Item("mensaje_valido").ToString
            txtResolucion.Text = dr.Item("resolucion").ToString
            txtComentario.Text = dr.Item("comentarios").ToString


            ' Turns the stored inclusion formula back into the combo choice: "NO" gives 0, "SI"
            ' gives 1, "MONTO <> 0" gives 2, and any other text, taken as a custom formula, gives
            ' 3. For example, a stored "MONTO <> 0" selects index 2 while txtFormula_incluir keeps
            ' the text.
            If txtFormula_incluir.Text = "NO" Then
                txtIncluir.SelectedIndex = 0
            ElseIf txtFormula_incluir.Text = "SI" Then
                txtIncluir.SelectedIndex = 1
            ElseIf txtFormula_incluir.Text = "MONTO <> 0" Then
                txtIncluir.SelectedIndex = 2
            Else
                txtIncluir.SelectedIndex = 3
            End If

            ' Only the exact text "SI" selects index 0. An empty or any other validity formula
            ' selects index 1.
            If txtFormula_valido.Text = "SI" Then
                txtValido.SelectedIndex = 0
            Else
                txtValido.SelectedIndex = 1
            End If

            ' These two flags are assigned from the raw column value, unlike the string-converted
            ' checkboxes above.
            chkRedondear_monto.Checked = dr.Item("redondear_monto")
            txtTipo_dejos.SelectedValue = dr.Item("tipo_dejos")
            ' CONCEPTOS.TIPO_SICOSS is a smallint, the list's codes are Byte (Mono matches by type).
            txtTipo_sicoss.SelectedValue = CByte(dr.Item("tipo_sicoss"))
            chkSICOSS_tiporemt.Checked = dr.Item("sicoss_tiporemt").ToString
            chkSICOSS_Tiporem1.Checked = dr.Item("sicoss_tiporem1").ToString
            chkSICOSS_Tiporem2.Checked = dr.Item("sicoss_tiporem2").ToString
            chkSICOSS_Tiporem3.Checked = dr.Item("sicoss_tiporem3").ToString
            chkSICOSS_Tiporem4.Checked = dr.Item("sicoss_tiporem4").ToString
            chkSICOSS_Tiporem5.Checked = dr.Item("sicoss_tiporem5").ToString
            chkSICOSS_Tiporem6.Checked = dr.Item("sicoss_tiporem6").ToString
            chkSICOSS_Tiporem7.Checked = dr.Item("sicoss_tiporem7").ToString
            chkSICOSS_Tiporem8.Checked = dr.Item("sicoss_tiporem8").ToString
            chkSICOSS_Tiporem9.Checked = dr.Item("sicoss_tiporem9").ToString
            chkSICOSS_Tiporem11.Checked = dr.Item("sicoss_tiporem11").ToString
            txtTipo_ganancias.SelectedValue = dr.Item("tipo_ganancias")
            chkProrratear_ganacias.Checked = dr.Item("prorratear_ganancias")
            txtCuenta_judicial.Text = dr.Item("CUENTA_JUDICIAL").ToString
            txtCbu_judicial.Text = dr.Item("CBU_JUDICIAL").ToString
            txtNombre_judicial.Text = dr.Item("NOMBRE_JUDICIAL").ToString
            dr.Close()
        End Using

        ' Every liquidation type is unchecked first, so types checked for a previously shown
        ' concept do not carry over.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT * FROM CONCEPTOS_TIPOS_LIQUIDACION WHERE CODIGO = @CODIGO", cn)
                cm.Parameters.AddWithValue("@CODIGO", Codigo)
                Dim dr As SqlClient.SqlDataReader
                For i = 0 To lbxTipos_liquidacion.Items.Count - 1
                    lbxTipos_liquidacion.SetItemChecked(i, False)
                Next
                dr = cm.ExecuteReader
                Do While dr.Read
                    For i = 0 To lbxTipos_liquidacion.Items.Count - 1
                        ' Matches by comparing each item's display text with the row's tipo as
                        ' strings. Every row scans the whole list, so every item with equal text
                        ' gets checked.
                        If lbxTipos_liquidacion.Items(i).ToString = dr.Item("tipo").ToString Then
                            lbxTipos_liquidacion.SetItemChecked(i, True)
                        End If
                    Next
                Loop
                dr.Close()
            End Using
        End Using

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Dim cm As New SqlClient.SqlCommand("SELECT * FROM CONCEPTOS_CONVENIOS WHERE CODIGO = @CODIGO", cn)
            cm.Parameters.AddWithValue("@CODIGO", Codigo)
            Dim dr As SqlClient.SqlDataReader
            ' Unchecked before reading, for the same reason as the liquidation types.
            For i = 0 To lbxConvenios.Items.Count - 1
                lbxConvenios.SetItemChecked(i, False)
            Next
            dr = cm.ExecuteReader
            Do While dr.Read
                For i = 0 To lbxConvenios.Items.Count - 1
                    ' An item's agreement code is taken from the first four characters of its text
                    ' and compared numerically with codigo_convenio. For example, an item whose
                    ' text starts "0012" parses to 12 and matches a stored 12. Int16.Parse throws
                    ' if those characters are not a number.
                    If Int16.Parse(Mid(lbxConvenios.Items(i).ToString, 1, 4)) = Int16.Parse(dr.Item("codigo_convenio").ToString) Then
                        lbxConvenios.SetItemChecked(i, True)
                    End If
                Next
            Loop
            dr.Close()
        End Using

    End Sub

    ''' <summary>
    ''' Cancel restores the saved state: it reloads the stored concept when one is selected, or
    ''' clears the form for an unsaved new one, then calls Hablilitacion(False).
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        If Codigo <> 0 Then
            Mostrar()
        Else
            Limpiar()
        End If
        Hablilitacion(False)
    End Sub

    Private Sub txtTipo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo.KeyPress
        ' Key filtering for the type combo is handed to Comunes.KeyPressed under the Otros
        ' category.
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

#Region "Validacion de las Formulas"

    ''' <summary>
    ''' Every check button follows this pattern. On failure it shows the compiler's collected
    ''' errors, then a second message pointing the user to fuente.vb in Mis Documentos.
    ''' </summary>
    Private Sub cmdValida_importe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdValida_importe.Click
        If ValidaImporte() = True Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' sbErroresCompilacion is read after ValidaImporte has already called
            ' TerminaCompilador, so the error text must still be held at that point.
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Compiles a concept whose only real formula is the amount formula. The other formula slots
    ''' get neutral values ("0.00" or "SI"), so any error comes from the formula under test.
    ''' Comparing the sibling functions gives the slot order after the three print flags: monto,
    ''' incluir, valido, importe, porcentaje, precio, cantidad.
    ''' </summary>
    Private Function ValidaImporte() As Boolean
        ' The compiler calls run in a fixed order: IniciaCompilador, GeneraClaseConceptoDinamico,
        ' GenerarFuncionesDinamicas, CompilarCodigoDinamico, then TerminaCompilador.
        oCompiladorLiquidacion.IniciaCompilador()
        ' Long.Parse throws if the code box is empty or not numeric, so a code is needed before
        ' any formula can be checked.
        oCompiladorLiquidacion.GeneraClaseConceptoDinamico(Long.Parse(txtCodigo.Text), txtDescripcion.Text, txtTipo.SelectedValue, txtTipo_dejos.SelectedValue, txtCuenta.SelectedValue, chkPrint_porcentaje.Checked, chkPrint_precio.Checked, chkPrint_cantidad.Checked, "0.00", "SI", "SI", txtFormula_importe.Text, "0.00", "0.00", "0.00", chkSAC.Checked, True, 0, txtMensaje_valido.Text, 0, False)
        oCompiladorLiquidacion.GenerarFuncionesDinamicas()
        ' The result is stored before TerminaCompilador runs, so it can still be returned after
        ' the compiler is shut down.
        Dim resultado As Boolean = oCompiladorLiquidacion.CompilarCodigoDinamico()
        oCompiladorLiquidacion.TerminaCompilador()
        Return resultado
    End Function

    Private Sub cmdValida_porcentaje_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdValida_porcentaje.Click
        If ValidaPorcentaje() = True Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as ValidaImporte, with txtFormula_porcentaje in the thirteenth argument and
    ''' "0.00" in the other numeric formula slots.
    ''' </summary>
    Private Function ValidaPorcentaje() As Boolean
        oCompiladorLiquidacion.IniciaCompilador()
        oCompiladorLiquidacion.GeneraClaseConceptoDinamico(Long.Parse(txtCodigo.Text), txtDescripcion.Text, txtTipo.SelectedValue, txtTipo_dejos.SelectedValue, txtCuenta.SelectedValue, chkPrint_porcentaje.Checked, chkPrint_precio.Checked, chkPrint_cantidad.Checked, "0.00", "SI", "SI", "0.00", txtFormula_porcentaje.Text, "0.00", "0.00", chkSAC.Checked, True, 0, txtMensaje_valido.Text, 0, False)
        oCompiladorLiquidacion.GenerarFuncionesDinamicas()
        Dim resultado As Boolean = oCompiladorLiquidacion.CompilarCodigoDinamico()
        oCompiladorLiquidacion.TerminaCompilador()
        Return resultado
    End Function

    Private Sub cmdValida_precio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdValida_precio.Click
        If ValidaPrecio() = True Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence, with txtFormula_precio in the fourteenth argument, the price slot.
    ''' </summary>
    Private Function ValidaPrecio() As Boolean
        oCompiladorLiquidacion.IniciaCompilador()
        oCompiladorLiquidacion.GeneraClaseConceptoDinamico(Long.Parse(txtCodigo.Text), txtDescripcion.Text, txtTipo.SelectedValue, txtTipo_dejos.SelectedValue, txtCuenta.SelectedValue, chkPrint_porcentaje.Checked, chkPrint_precio.Checked, chkPrint_cantidad.Checked, "0.00", "SI", "SI", "0.00", "0.00", txtFormula_precio.Text, "0.00", chkSAC.Checked, True, 0, txtMensaje_valido.Text, 0, False)
        oCompiladorLiquidacion.GenerarFuncionesDinamicas()
        Dim resultado As Boolean = oCompiladorLiquidacion.CompilarCodigoDinamico()
        oCompiladorLiquidacion.TerminaCompilador()
        Return resultado
    End Function

    Private Sub cmdValida_cantidad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdValida_cantidad.Click
        If ValidaCantidad() = True Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence, with txtFormula_cantidad in the fifteenth argument, the quantity slot.
    ''' </summary>
    Private Function ValidaCantidad() As Boolean
        oCompiladorLiquidacion.IniciaCompilador()
        oCompiladorLiquidacion.GeneraClaseConceptoDinamico(Long.Parse(txtCodigo.Text), txtDescripcion.Text, txtTipo.SelectedValue, txtTipo_dejos.SelectedValue, txtCuenta.SelectedValue, chkPrint_porcentaje.Checked, chkPrint_precio.Checked, chkPrint_cantidad.Checked, "0.00", "SI", "SI", "0.00", "0.00", "0.00", txtFormula_cantidad.Text, chkSAC.Checked, True, 0, txtMensaje_valido.Text, 0, False)
        oCompiladorLiquidacion.GenerarFuncionesDinamicas()
        Dim resultado As Boolean = oCompiladorLiquidacion.CompilarCodigoDinamico()
        oCompiladorLiquidacion.TerminaCompilador()
        Return resultado
    End Function

    Private Sub cmdValida_monto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdValida_monto.Click
        If ValidaMonto() = True Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence, with txtFormula_monto in the ninth argument. The inclusion and validity slots
    ''' stay "SI", so the concept is always included and valid while the amount formula is checked.
    ''' </summary>
    Private Function ValidaMonto() As Boolean
        oCompiladorLiquidacion.IniciaCompilador()
        oCompiladorLiquidacion.GeneraClaseConceptoDinamico(Long.Parse(txtCodigo.Text), txtDescripcion.Text, txtTipo.SelectedValue, txtTipo_dejos.SelectedValue, txtCuenta.SelectedValue, chkPrint_porcentaje.Checked, chkPrint_precio.Checked, chkPrint_cantidad.Checked, txtFormula_monto.Text, "SI", "SI", "0.00", "0.00", "0.00", "0.00", chkSAC.Checked, True, 0, txtMensaje_valido.Text, 0, False)
        oCompiladorLiquidacion.GenerarFuncionesDinamicas()
        Dim resultado As Boolean = oCompiladorLiquidacion.CompilarCodigoDinamico()
        oCompiladorLiquidacion.TerminaCompilador()
        Return resultado
    End Function

    Private Sub cmdValida_inclusion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdValida_inclusion.Click
        If ValidaIncluir() = True Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence, with txtFormula_incluir in the tenth argument. Predefined choices such as
    ''' "SI" or "MONTO &lt;&gt; 0" are compiled like custom text.
    ''' </summary>
    Private Function ValidaIncluir() As Boolean
        oCompiladorLiquidacion.IniciaCompilador()
        oCompiladorLiquidacion.GeneraClaseConceptoDinamico(Long.Parse(txtCodigo.Text), txtDescripcion.Text, txtTipo.SelectedValue, txtTipo_dejos.SelectedValue, txtCuenta.SelectedValue, chkPrint_porcentaje.Checked, chkPrint_precio.Checked, chkPrint_cantidad.Checked, "0.00", txtFormula_incluir.Text, "SI", "0.00", "0.00", "0.00", "0.00", chkSAC.Checked, True, 0, txtMensaje_valido.Text, 0, False)
        oCompiladorLiquidacion.GenerarFuncionesDinamicas()
        Dim resultado As Boolean = oCompiladorLiquidacion.CompilarCodigoDinamico()
        oCompiladorLiquidacion.TerminaCompilador()
        Return resultado
    End Function

    Private Sub cmdValida_valides_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdValida_valides.Click
        If ValidaValido() = True Then
            MessageBox.Show("La fómula está correcta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show("Puede explorar el código fuente abriendo el archivo fuente.vb localizado en Mis Documentos con el Block de notas u otro editor de texto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence, with txtFormula_valido in the eleventh argument. txtMensaje_valido goes in as
    ''' the message, as in every check.
    ''' </summary>
    Private Function ValidaValido() As Boolean
        oCompiladorLiquidacion.IniciaCompilador()
        oCompiladorLiquidacion.GeneraClaseConceptoDinamico(Long.Parse(txtCodigo.Text), txtDescripcion.Text, txtTipo.SelectedValue, txtTipo_dejos.SelectedValue, txtCuenta.SelectedValue, chkPrint_porcentaje.Checked, chkPrint_precio.Checked, chkPrint_cantidad.Checked, "0.00", "SI", txtFormula_valido.Text, "0.00", "0.00", "0.00", "0.00", chkSAC.Checked, True, 0, txtMensaje_valido.Text, 0, False)
        oCompiladorLiquidacion.GenerarFuncionesDinamicas()
        Dim resultado As Boolean = oCompiladorLiquidacion.CompilarCodigoDinamico()
        oCompiladorLiquidacion.TerminaCompilador()
        Return resultado
    End Function
#End Region

End Class
