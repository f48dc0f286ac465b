' Saves one concept record from this form after checking its fields, and switches the form between
' editing and browsing. cmdGrabar_Click runs its checks in a fixed order and stops at the first
' hard failure, opening the tab that holds the faulty control, showing a message and focusing the
' control; some checks only warn and let the user go on. Empty formula boxes are filled with
' defaults and each formula passes through its own Valida method, with error text read from
' oCompiladorLiquidacion.sbErroresCompilacion. The form-level Codigo chooses between
' oCONCEPTOS.INSERT_CONCEPTOS (when it is 0) and UPDATE_CONCEPTOS inside one transaction. After a
' successful save, Hablilitacion(False) locks the editors and FillGrid reloads the list.
Imports System.Data.SqlClient
Imports BrareTor.Module1.LogFecha
Imports LansaLin
Imports GarvoTia
Imports GarvoTia.TablasTemporales
Imports BrimeLin
Imports BrimeLin.Module1
Imports QuaneVan
Imports Melrilia_Tipos_SM
Imports Melrilia_Tipos_SM.mTipos

Partial Public Class frmArchivosConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing reaches the database until the Using block near the end, so every earlier Exit Sub
    ''' leaves stored data untouched and the form still in edit mode. Prompts that ask "Ignorar y
    ''' continuar?" use Button2 as the default, so pressing Enter answers No and cancels the save.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        ' The code must be numeric because it is parsed later, both for the duplicate check and as
        ' the key passed to the insert.
        If Not IsNumeric(txtCodigo.Text) Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' The trimmed text is written back into the box, so the trimmed description is both the
        ' one tested for emptiness and the one saved.
        txtDescripcion.Text = Trim(txtDescripcion.Text)
        If txtDescripcion.Text = "" Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Falta la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
            Exit Sub
        End If

        ' SelectedValue is Nothing when no type is chosen, and the CShort and CByte conversions of
        ' txtTipo.SelectedValue further down depend on this check having passed.
        If IsNothing(txtTipo.SelectedValue) Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Indique el tipo de concepto.", "ATENCIN", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo.Focus()
            Exit Sub
        End If

        ' An accounting account is expected only for types other than TIPO_OTRO, and a missing
        ' account only warns; the user may still save without one.
        If CShort(txtTipo.SelectedValue) <> oCONCEPTOS.TIPO_OTRO Then
            ' This tests for DBNull, not Nothing, so the prompt appears only when the selected
            ' item's value is DBNull.
            If IsDBNull(txtCuenta.SelectedValue) Then
                If MessageBox.Show("No ha seleccionado un código de cuenta contable para este concepto." & vbCrLf & vbCrLf & "Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    TabControl1.SelectedIndex = 0
                    txtCuenta.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' A blank or partly typed period (the "0000/00" mask not complete) is rejected. A complete
        ' period passes on to the save unchanged.
        If Not txtDesde.MaskCompleted Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Vigencia incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If

        ' Same rule as the start date: a blank or partly typed period is refused.
        If Not txtHasta.MaskCompleted Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Vigencia incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If

        ' Codigo = 0 marks a new record, so duplicates are checked only on insert; an update
        ' identifies its record by Codigo instead of the typed text.
        If Codigo = 0 Then
            ' EXISTE is given the typed code; when it returns True the save stops before any
            ' formula is compiled.
            If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
                TabControl11.SelectedIndex = 0
                MessageBox.Show("Código duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If


        'compilo las formulas y verifico si es eje
        ProcesoStatusStrip.Items.Item("proceso").Text = "Compilando fórmulas..."
        ' Formula checks follow. Each one fills in a default for an empty box, validates the text,
        ' and on failure shows the compiler errors together with the field name and clears the
        ' status text.
        Dim strSQL As New Text.StringBuilder
        ' The default is written into the textbox itself, so the validated text and the text
        ' passed to the save are the same.
        If txtFormula_importe.Text = "" Then
            txtFormula_importe.Text = "0.00"
        End If
        ' On failure the message is built from sbErroresCompilacion, so ValidaImporte must leave
        ' its errors there. Tab 1, sub-tab 0 holds the importe, porcentaje, precio, cantidad and
        ' monto formulas.
        If Not ValidaImporte() Then
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString & vbCrLf & vbCrLf & "En la fórmula del campo IMPORTE", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl1.SelectedIndex = 1
            TabControl11.SelectedIndex = 0
            txtFormula_importe.Focus()
            ProcesoStatusStrip.Items.Item("proceso").Text = ""
            Exit Sub
        End If

        If txtFormula_porcentaje.Text = "" Then
            txtFormula_porcentaje.Text = "0.00"
        End If
        ' Same pattern as importe, with the porcentaje formula and its own validator.
        If Not ValidaPorcentaje() Then
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString & vbCrLf & vbCrLf & "En la fórmula del campo PORCENTAJE", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl1.SelectedIndex = 1
            TabControl11.SelectedIndex = 0
            txtFormula_porcentaje.Focus()
            ProcesoStatusStrip.Items.Item("proceso").Text = ""
            Exit Sub
        End If

        If txtFormula_precio.Text = "" Then
            txtFormula_precio.Text = "0.00"
        End If
        ' Same pattern for the precio formula.
        If Not ValidaPrecio() Then
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString & vbCrLf & vbCrLf & "En la fórmula del campo PRECIO", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl1.SelectedIndex = 1
            TabControl11.SelectedIndex = 0
            txtFormula_precio.Focus()
            ProcesoStatusStrip.Items.Item("proceso").Text = ""
            Exit Sub
        End If

        If txtFormula_cantidad.Text = "" Then
            txtFormula_cantidad.Text = "0.00"
        End If
        ' Same pattern for the cantidad formula.
        If Not ValidaCantidad() Then
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString & vbCrLf & vbCrLf & "En la fórmula del campo CANTIDAD", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl1.SelectedIndex = 1
            TabControl11.SelectedIndex = 0
            txtFormula_cantidad.Focus()
            ProcesoStatusStrip.Items.Item("proceso").Text = ""
            Exit Sub
        End If


        If txtFormula_monto.Text = "" Then
            txtFormula_monto.Text = "0.00"
        End If
        ' The monto formula is validated after the four component formulas; failure opens the same
        ' sub-tab 0.
        If Not ValidaMonto() Then
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString & vbCrLf & vbCrLf & "En la fórmula del campo MONTO DEL CONCEPTO", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl1.SelectedIndex = 1
            TabControl11.SelectedIndex = 0
            txtFormula_monto.Focus()
            ProcesoStatusStrip.Items.Item("proceso").Text = ""
            Exit Sub
        End If

        ' An empty inclusion formula becomes "MONTO <> 0". The inclusion and validity formulas are
        ' on sub-tab 1, which is why failures here select TabControl11 index 1.
        If txtFormula_incluir.Text = "" Then
            txtFormula_incluir.Text = "MONTO <> 0"
        End If
        If Not ValidaIncluir() Then
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString & vbCrLf & vbCrLf & "En la fórmula de INCLUSION", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl1.SelectedIndex = 1
            TabControl11.SelectedIndex = 1
            txtFormula_incluir.Focus()
            ProcesoStatusStrip.Items.Item("proceso").Text = ""
            Exit Sub
        End If

        ' An empty validity formula becomes "SI".
        If txtFormula_valido.Text = "" Then
            txtFormula_valido.Text = "SI"
        End If
        If Not ValidaValido() Then
            MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString & vbCrLf & vbCrLf & "En la fórmula de VALIDES", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TabControl1.SelectedIndex = 1
            TabControl11.SelectedIndex = 1
            txtFormula_valido.Focus()
            ProcesoStatusStrip.Items.Item("proceso").Text = ""
            Exit Sub
        End If

        ' The status text is cleared only here, after every formula has passed; each failure path
        ' above clears it itself.
        ProcesoStatusStrip.Items.Item("proceso").Text = ""

        'tipos de liquidacion

        Dim TiposLiquidacion As New Collection
        ' The display text of each checked settlement type is gathered in list order and passed to
        ' the save as a Collection.
        For i As Integer = 0 To lbxTipos_liquidacion.CheckedItems.Count - 1 Step 1
            TiposLiquidacion.Add(lbxTipos_liquidacion.CheckedItems(i).ToString())
        Next


        Dim Convenios As Collection
        Convenios = New Collection
        For i As Integer = 0 To lbxConvenios.CheckedItems.Count - 1 Step 1
            ' Only the first four characters of each checked agreement item are parsed as the
            ' integer id. For example, "0123 Comercio" gives 123. If those four characters are not
            ' an integer, Integer.Parse throws here, before anything is saved.
            Convenios.Add(Integer.Parse(Mid(lbxConvenios.CheckedItems(i).ToString(), 1, 4)))
        Next


        ' Tab 4 holds the SICOSS settings. This check must come before the CShort conversions of
        ' txtTipo_sicoss.SelectedValue below.
        If IsNothing(txtTipo_sicoss.SelectedValue) Then
            TabControl1.SelectedIndex = 4
            MessageBox.Show("Seleccione una opción para el Tipo en SICOSS.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_sicoss.Focus()
            Exit Sub
        End If

        ' SICOSS value 22 is accepted only with the remunerative, discount or non-remunerative
        ' concept types; any other type blocks the save outright.
        If CShort(txtTipo_sicoss.SelectedValue) = 22 Then
            If (CByte(txtTipo.SelectedValue) <> oCONCEPTOS.TIPO_REMUNERATIVO) And (CByte(txtTipo.SelectedValue) <> oCONCEPTOS.TIPO_DESCUENTO) And (CByte(txtTipo.SelectedValue) <> oCONCEPTOS.TIPO_NO_REMUNERATIVO) Then
                TabControl1.SelectedIndex = 4
                MessageBox.Show("Tipo de remuneración SICOSS incompatible para este tipo de concepto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtTipo_sicoss.Focus()
                Exit Sub
            End If
        End If

        ' SICOSS value 0 with any of these five concept types only warns; answering Yes continues
        ' with the save.
        If CShort(txtTipo_sicoss.SelectedValue) = 0 Then
            If (CByte(txtTipo.SelectedValue) = oCONCEPTOS.TIPO_REMUNERATIVO) Or (CByte(txtTipo.SelectedValue) = oCONCEPTOS.TIPO_DESCUENTO) Or (CByte(txtTipo.SelectedValue) = oCONCEPTOS.TIPO_SAC) Or (CByte(txtTipo.SelectedValue) = oCONCEPTOS.TIPO_NO_REMUNERATIVO) Or (CByte(txtTipo.SelectedValue) = oCONCEPTOS.TIPO_REDONDEO) Then
                TabControl1.SelectedIndex = 4
                If MessageBox.Show("Tipo de remuneración SICOSS incompatible para este tipo de concepto." & vbCrLf & vbCrLf & "Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    txtTipo_sicoss.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' For SICOSS values 17, 12, 3, 18, 11 and 10 the code expects chkSICOSS_Tiporem9 to be
        ' checked, and warns when it is not.
        If (CShort(txtTipo_sicoss.SelectedValue) = 17) Or (CShort(txtTipo_sicoss.SelectedValue) = 12) Or (CShort(txtTipo_sicoss.SelectedValue) = 3) Or (CShort(txtTipo_sicoss.SelectedValue) = 18) Or (CShort(txtTipo_sicoss.SelectedValue) = 11) Or (CShort(txtTipo_sicoss.SelectedValue) = 10) Then
            If chkSICOSS_Tiporem9.Checked = False Then
                TabControl1.SelectedIndex = 4
                If MessageBox.Show("Este tipo de conceptos normalmente es debe acumular en Remuneración 9 (ART)." & vbCrLf & vbCrLf & "Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    txtTipo_sicoss.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' Judicial deposit data is allowed only on TIPO_RETENCION concepts. The test uses
        ' untrimmed text, so a box holding only spaces still counts as filled.
        If (txtNombre_judicial.Text <> "") Or (txtCuenta_judicial.Text <> "") Then
            If (CByte(txtTipo.SelectedValue) <> oCONCEPTOS.TIPO_RETENCION) Then
                TabControl1.SelectedTab = TabPageDepositosJudiciales
                Fenix_Mensajes_Pantalla.oMessageBox.MostrarError("Está indicando el número de cuenta y nombre de una retención judicial pero el concepto no es una retención.",
                                                                 "ARCHIVOS > CONCEPTOS > Grabar", "", Nothing)
                txtCuenta_judicial.Focus()
                Exit Sub
            End If
        End If

        ' Account and CBU are mutually exclusive. With the next two checks, the judicial data on a
        ' retention must be all empty, or a non-blank name plus one of account or CBU.
        If (txtCuenta_judicial.Text <> "") And (txtCbu_judicial.Text <> "") Then
            TabControl1.SelectedTab = TabPageDepositosJudiciales
            Fenix_Mensajes_Pantalla.oMessageBox.MostrarError("Indique cuenta o cbu pero no ambas.",
                                                             "ARCHIVOS > CONCEPTOS > Grabar", "", Nothing)
            txtCbu_judicial.Focus()
            Exit Sub
        End If

        ' The name is trimmed before this test, so a name made only of spaces is treated as
        ' missing.
        If (txtCuenta_judicial.Text <> "") Or (txtCbu_judicial.Text <> "") Then
            If txtNombre_judicial.Text.Trim = "" Then
                TabControl1.SelectedTab = TabPageDepositosJudiciales
                Fenix_Mensajes_Pantalla.oMessageBox.MostrarError("No estableció el nombre en el descuento judicial.",
                                                                 "ARCHIVOS > CONCEPTOS > Grabar", "", Nothing)
                txtCuenta_judicial.Focus()
                Exit Sub
            End If
        End If

        ' A name with neither an account nor a CBU is refused; both of those are compared after
        ' trimming.
        If (txtNombre_judicial.Text <> "") Then
            If txtCuenta_judicial.Text.Trim = "" And txtCbu_judicial.Text.Trim = "" Then
                TabControl1.SelectedTab = TabPageDepositosJudiciales
                Fenix_Mensajes_Pantalla.oMessageBox.MostrarError("No estableció el número de cuenta judicial.",
                                                                 "ARCHIVOS > CONCEPTOS > Grabar", "", Nothing)
                txtCuenta_judicial.Focus()
                Exit Sub
            End If
        End If

        ' A CBU is checked only when one is entered. Text shorter than 22 characters is refused
        ' before ValidaCBU runs; text of 22 or more characters is passed to ValidaCBU.
        If txtCbu_judicial.Text.Length > 0 Then
            If txtCbu_judicial.Text.Length < 22 Then
                TabControl1.SelectedTab = TabPageDepositosJudiciales
                Fenix_Mensajes_Pantalla.oMessageBox.MostrarError("Número de cbu inválido.",
                                                                 "ARCHIVOS > CONCEPTOS > Grabar", "", Nothing)
                txtCuenta_judicial.Focus()
                Exit Sub
            End If
            If Not ValidaCBU(txtCbu_judicial.Text) Then
                TabControl1.SelectedTab = TabPageDepositosJudiciales
                Fenix_Mensajes_Pantalla.oMessageBox.MostrarError("Número de cbu inválido.",
                                                                 "ARCHIVOS > CONCEPTOS > Grabar", "", Nothing)
                txtCuenta_judicial.Focus()
                Exit Sub
            End If
        End If

        'Tipo concepto TC
        If txtTipoConceptoTC.SelectedIndex = -1 Then
            TabControl1.SelectedTab = TabPageTC
            Fenix_Mensajes_Pantalla.oMessageBox.MostrarError("Tipo de concepto de haberes (TC) inválido.",
                                                             "ARCHIVOS > CONCEPTOS > Grabar", "", Nothing)
            txtTipoConceptoTC.Focus()
            Exit Sub
        End If

        ' Every concept type except contribution, SAC provision and other is forced to round its
        ' amount. Setting the checkbox rather than a local value keeps the screen and the saved
        ' flag the same; for example, a remunerative concept with rounding unchecked is saved with
        ' rounding on.
        If (CShort(txtTipo.SelectedValue) <> oCONCEPTOS.TIPO_CONTRIBUCION) And (CShort(txtTipo.SelectedValue) <> oCONCEPTOS.TIPO_PROVISION_SAC) And (CShort(txtTipo.SelectedValue) <> oCONCEPTOS.TIPO_OTRO) Then
            chkRedondear_monto.Checked = True
        End If

        ' The Using block closes the connection on every way out, including the Exit Sub inside
        ' the error handlers below.
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConn.Open()

            If Codigo = 0 Then
                ' Everything INSERT_CONCEPTOS writes through oTra, including the settlement type
                ' and agreement collections it receives, is committed or rolled back as a unit.
                Dim oTra As SqlTransaction = oConn.BeginTransaction()
                Try
                    ' The new key comes from the typed code parsed as Long. Date.Today is passed
                    ' as the date argument of the insert.
                    oCONCEPTOS.INSERT_CONCEPTOS(oTra,
                                                Long.Parse(txtCodigo.Text),
                                                txtDescripcion.Text, txtFormula_monto.Text,
                                                txtFormula_incluir.Text,
                                                txtFormula_valido.Text,
                                                txtMensaje_valido.Text,
                                                txtFormula_importe.Text,
                                                txtFormula_porcentaje.Text,
                                                txtFormula_precio.Text,
                                                txtFormula_cantidad.Text,
                                                txtTipo.SelectedValue,
                                                chkSAC.Checked,
                                                txtTipoConceptoTC.SelectedValue,
                                                chkRedondear_monto.Checked,
                                                txtCuenta.SelectedValue,
                                                txtDesde.Text,
                                                txtHasta.Text,
                                                chkPrint_cantidad.Checked,
                                                chkPrint_porcentaje.Checked,
                                                chkPrint_precio.Checked,
                                                txtResolucion.Text, txtComentario.Text,
                                                Date.Today,
                                                txtTipo_dejos.SelectedValue,
                                                txtTipo_sicoss.SelectedValue,
                                                chkSICOSS_tiporemt.Checked,
                                                chkSICOSS_Tiporem1.Checked,
                                                chkSICOSS_Tiporem2.Checked,
                                                chkSICOSS_Tiporem3.Checked,
                                                chkSICOSS_Tiporem4.Checked,
                                                chkSICOSS_Tiporem5.Checked,
                                                chkSICOSS_Tiporem6.Checked,
                                                chkSICOSS_Tiporem7.Checked,
                                                chkSICOSS_Tiporem8.Checked,
                                                chkSICOSS_Tiporem9.Checked,
                                                chkSICOSS_Tiporem11.Checked,
                                                txtTipo_ganancias.SelectedValue,
                                                chkProrratear_ganacias.Checked,
                                                txtNombre_judicial.Text,
                                                txtCuenta_judicial.Text,
                                                txtCbu_judicial.Text,
                                                TiposLiquidacion, Convenios)
                    oTra.Commit()
                Catch ex As Exception
                    Try
                        ' Rollback is wrapped in its own Try because it can throw too, for example
                        ' when the connection is already broken. Any error it raises is ignored,
                        ' so the message shows the original failure.
                        oTra.Rollback()
                    Catch ex2 As Exception

                    End Try
                    MessageBox.Show(ex.Message & vbCr & vbCr & vbLf & "No se pudo grabar el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Leaving here keeps the form in edit mode with Codigo unchanged, so the user
                    ' can correct the data and click save again.
                    Exit Sub
                End Try
            Else
                ' Same transaction pattern as the insert, but the record is identified by Codigo,
                ' the code of the record loaded for editing.
                Dim oTra As SqlTransaction = oConn.BeginTransaction()
                Try
                    oCONCEPTOS.UPDATE_CONCEPTOS(oTra,
                                                Codigo,
                                                txtDescripcion.Text, txtFormula_monto.Text,
                                                txtFormula_incluir.Text,
                                                txtFormula_valido.Text,
                                                txtMensaje_valido.Text,
                                                txtFormula_importe.Text,
                                                txtFormula_porcentaje.Text,
                                                txtFormula_precio.Text,
                                                txtFormula_cantidad.Text,
                                                txtTipo.SelectedValue,
                                                chkSAC.Checked,
                                                txtTipoConceptoTC.SelectedValue,
                                                chkRedondear_monto.Checked,
                                                txtCuenta.SelectedValue,
                                                txtDesde.Text,
                                                txtHasta.Text,
                                                chkPrint_cantidad.Checked,
                                                chkPrint_porcentaje.Checked,
                                                chkPrint_precio.Checked,
                                                txtResolucion.Text, txtComentario.Text,
                                                Date.Today,
                                                txtTipo_dejos.SelectedValue,
                                                txtTipo_sicoss.SelectedValue,
                                                chkSICOSS_tiporemt.Checked,
                                                chkSICOSS_Tiporem1.Checked,
                                                chkSICOSS_Tiporem2.Checked,
                                                chkSICOSS_Tiporem3.Checked,
                                                chkSICOSS_Tiporem4.Checked,
                                                chkSICOSS_Tiporem5.Checked,
                                                chkSICOSS_Tiporem6.Checked,
                                                chkSICOSS_Tiporem7.Checked,
                                                chkSICOSS_Tiporem8.Checked,
                                                chkSICOSS_Tiporem9.Checked,
                                                chkSICOSS_Tiporem11.Checked,
                                                txtTipo_ganancias.SelectedValue,
                                                chkProrratear_ganacias.Checked,
                                                txtNombre_judicial.Text,
                                                txtCuenta_judicial.Text,
                                                txtCbu_judicial.Text,
                                                TiposLiquidacion, Convenios)
                    ' The commit is the last statement in the Try, so a failure in
                    ' UPDATE_CONCEPTOS skips it and goes to the rollback.
                    oTra.Commit()
                Catch ex As Exception
                    Try
                        oTra.Rollback()
                    Catch ex2 As Exception

                    End Try
                    MessageBox.Show(ex.Message & vbCr & vbCr & vbLf & "No se pudo grabar el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End If

        End Using


        ' After a save, Codigo takes the typed code, so a record just inserted becomes the current
        ' one and a later save of it takes the update branch.
        Codigo = Integer.Parse(txtCodigo.Text)

        ' Switching back to browse mode happens only after a successful commit, because both
        ' failure branches exit earlier.
        Hablilitacion(False)
        TabControl1.SelectedIndex = 0
        TabControl11.SelectedIndex = 0
        ' FillGrid reloads the grid so it shows the record just saved.
        FillGrid()

        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub


    ''' <summary>
    ''' One flag enables or disables every editing control, formula lookup button and validate
    ''' button together, so the form is never partly editable. cmdGrabar_Click calls it with False
    ''' once the record is saved.
    ''' </summary>
    Sub Hablilitacion(ByVal Habilitar As Boolean)
        txtCodigo.Enabled = Habilitar
        txtDescripcion.Enabled = Habilitar
        txtTipo.Enabled = Habilitar
        lbxTipos_liquidacion.Enabled = Habilitar
        txtTipoConceptoTC.Enabled = Habilitar
        lbxConvenios.Enabled = Habilitar
        chkSAC.Enabled = Habilitar
        txtCuenta.Enabled = Habilitar
        txtDesde.Enabled = Habilitar
        txtHasta.Enabled = Habilitar
        txtFormula_importe.Enabled = Habilitar
        cmdBuscarFuncionImporte.Enabled = Habilitar
        txtFormula_porcentaje.Enabled = Habilitar
        cmdBuscarFuncionPorcentaje.Enabled = Habilitar
        chkPrint_porcentaje.Enabled = Habilitar
        txtFormula_precio.Enabled = Habilitar
        cmdBuscarFuncionPrecio.Enabled = Habilitar
        chkPrint_precio.Enabled = Habilitar
        txtFormula_cantidad.Enabled = Habilitar
        cmdBuscarFuncionCantidad.Enabled = Habilitar
        chkPrint_cantidad.Enabled = Habilitar
        txtFormula_monto.Enabled = Habilitar
        cmdBuscarFuncionMonto.Enabled = Habilitar
        txtIncluir.Enabled = Habilitar
        cmdBuscarFuncionIncluir.Enabled = Habilitar
        txtFormula_incluir.Enabled = Habilitar
        txtValido.Enabled = Habilitar
        cmdBuscarFuncionValido.Enabled = Habilitar
        txtFormula_valido.Enabled = Habilitar
        txtMensaje_valido.Enabled = Habilitar
        chkRedondear_monto.Enabled = Habilitar
        txtTipo_dejos.Enabled = Habilitar
        txtTipo_dejos.Enabled = Habilitar
        txtTipo_sicoss.Enabled = Habilitar
        chkSICOSS_tiporemt.Enabled = Habilitar
        chkSICOSS_Tiporem1.Enabled = Habilitar
        chkSICOSS_Tiporem2.Enabled = Habilitar
        chkSICOSS_Tiporem3.Enabled = Habilitar
        chkSICOSS_Tiporem4.Enabled = Habilitar
        chkSICOSS_Tiporem5.Enabled = Habilitar
        chkSICOSS_Tiporem6.Enabled = Habilitar
        chkSICOSS_Tiporem7.Enabled = Habilitar
        chkSICOSS_Tiporem8.Enabled = Habilitar
        chkSICOSS_Tiporem9.Enabled = Habilitar
        chkSICOSS_Tiporem11.Enabled = Habilitar
        txtResolucion.Enabled = Habilitar
        txtComentario.Enabled = Habilitar
        cmdValida_cantidad.Enabled = Habilitar
        cmdValida_importe.Enabled = Habilitar
        cmdValida_inclusion.Enabled = Habilitar
        cmdValida_peso.Enabled = Habilitar
        cmdValida_monto.Enabled = Habilitar
        cmdValida_porcentaje.Enabled = Habilitar
        cmdValida_porcentaje.Enabled = Habilitar
        cmdValida_precio.Enabled = Habilitar
        cmdValida_valides.Enabled = Habilitar

        txtTipo_ganancias.Enabled = Habilitar
        chkProrratear_ganacias.Enabled = Habilitar

        txtNombre_judicial.Enabled = Habilitar
        txtCuenta_judicial.Enabled = Habilitar
        txtCbu_judicial.Enabled = Habilitar

        ' Panel1 and the grid dg are usable only while not editing, and Panel2 only while editing,
        ' so browsing and editing never overlap.
        Panel1.Visible = Not Habilitar
        Panel2.Visible = Habilitar
        dg.Enabled = Not Habilitar

    End Sub

End Class
