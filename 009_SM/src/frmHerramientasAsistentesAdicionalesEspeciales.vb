' Windows Forms assistant that creates or overwrites a concept for a special fixed additional
' amount and attaches it to one legajo from the active period onward. The save handler checks the
' period, the legajo and the amount. It picks the first free code from three fixed ranges when
' none is typed, and warns if the code appears in LIQUIDACIONES_RECIBOS_CONCEPTOS within the last
' twelve months. It then inserts or updates the concept in a transaction and finally writes the
' legajo's fixed-concept validity and amount rows. Lookup buttons and LostFocus handlers fill the
' name and description boxes from oLEGAJOS and oCONCEPTOS, and the KeyPress handlers pass
' keystrokes to the shared KeyPressed filter.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports BrimeLin.Module1
Imports BrimeLin.oCONCEPTOS
Imports BrimeLin.oLEGAJOS
Imports BrimeLin.oLEGAJOS_CONCEPTOS_FIJOS
Imports Melrilia_Tipos_SM.mTipos

Public Class frmHerramientasAsistentesAdicionalesEspeciales

    Dim codigo_hs_sim As Integer
    Dim codigo_hs_50 As Integer
    Dim codigo_hs_100 As Integer
    Dim codigo_tarea_riesgosa As Integer
    Dim codigo_sac_serv_ex As Integer
    Dim codigo_subrogancia As Integer
    Dim codigo_subrogancia_no_rem As Integer


    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click


        ' Every write below stamps PERIODO_ACTIVO() as the start of validity, so an empty active
        ' period stops the save before anything is touched.
        If PERIODO_ACTIVO() = "" Then
            MessageBox.Show("El período no está estalbecido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim valor_legajo As Long
        ' Format is checked before existence, so text that is not a number never reaches the
        ' oLEGAJOS lookup.
        If Not Long.TryParse(txtLegajo.Text, valor_legajo) Then
            MessageBox.Show("Legajo inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Not oLEGAJOS.EXISTE(valor_legajo) Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim valor_adicional As Decimal
        ' TryParse uses the current culture, so the decimal separator expected in the amount box
        ' follows the machine's regional settings.
        If Not Decimal.TryParse(txtImporte_adicional.Text, valor_adicional) Then
            MessageBox.Show("Importe inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim codigo As Integer
        ' A blank code asks for an automatic one. The ranges 160 to 199, 300 to 399 and 2160 to
        ' 2199 are scanned in that order, and the first number oCONCEPTOS.EXISTE reports as free
        ' is written into txtCodigo, so the user sees the chosen code. For example, if 160 to 199
        ' are all taken and 300 is free, 300 is used and the last range is never checked.
        If txtCodigo.Text = "" Then
            For codigo_candidato = 160 To 199
                If Not oCONCEPTOS.EXISTE(codigo_candidato) Then
                    txtCodigo.Text = codigo_candidato.ToString
                    Exit For
                End If
            Next
            If txtCodigo.Text = "" Then
                For codigo_candidato = 300 To 399
                    If Not oCONCEPTOS.EXISTE(codigo_candidato) Then
                        txtCodigo.Text = codigo_candidato.ToString
                        Exit For
                    End If
                Next
                If txtCodigo.Text = "" Then
                    For codigo_candidato = 2160 To 2199
                        If Not oCONCEPTOS.EXISTE(codigo_candidato) Then
                            txtCodigo.Text = codigo_candidato.ToString
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
        ' If every candidate in the three ranges exists, txtCodigo stays blank and this parse
        ' fails, so exhausted ranges end with the invalid-code message instead of a save.
        If Not Integer.TryParse(txtCodigo.Text, codigo) Then
            MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        cmdGrabar.Enabled = True

        Dim qry_str_ultimas_liquidaciones As String
        ' Periods are compared as month indexes, year * 12 + month. A row for the same month one
        ' year back gives a difference of 12 and is ignored. One month later gives 11 and is
        ' counted. Rows for later periods give negative differences and are counted too.
        qry_str_ultimas_liquidaciones = "SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE CODIGO = @CODIGO AND YEAR(GETDATE()) * 12 + MONTH(GETDATE()) - (ANIO * 12 + MES) < 12"
        Using c As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            c.Open()
            Using cmd As New SqlCommand(qry_str_ultimas_liquidaciones, c)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Dim conteo_liquidaciones As Integer = CInt(cmd.ExecuteScalar())
                If conteo_liquidaciones > 0 Then
                    ' Button2 makes No the default answer, so pressing Enter abandons the save and
                    ' returns focus to the code box.
                    If MessageBox.Show("El código fue recientemente utiliza//do en liquidaciones.Ignorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        txtCodigo.Focus()
                        Exit Sub
                    End If
                End If
            End Using
        End Using

        ' Only the monthly periodicity is set, and the same collection is passed to both the
        ' insert and the update branch.
        Dim coleccion_periodicidades As New Collection
        coleccion_periodicidades.Add("MENSUAL")

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Existence is checked again at write time. A typed code that already exists is
            ' therefore overwritten by UPDATE_CONCEPTOS with the assistant's definition instead of
            ' being rejected, and both branches pass identical arguments.
            If Not oCONCEPTOS.EXISTE(codigo) Then
                Dim tr As SqlTransaction = cn.BeginTransaction
                ' The concept runs from the active period to the open-ended period 9999/99, and
                ' its long description records the legajo number and name so the generated concept
                ' can be traced back to it.
                INSERT_CONCEPTOS(tr,
                                 codigo,
                                 txtDescripcion_concepto.Text,
                                 "PRECIO * CANTIDAD * PORCENTAJE / 100.00",
                                 "MONTO <> 0",
                                 "SI",
                                 "",
                                 "0.00",
                                 "100.00",
                                 "IMPORTE / 30",
                                 "DIAST30",
                                 TiposConceptoENUM.AdicionalFijoImportes,
                                 chkSAC.Checked,
                                 TiposConceptoTCENUM.RemuneracionNoBonificable,
                                 True,
                                 "121", ' COD_DGAIP de universidades,121
                                 PERIODO_ACTIVO(),
                                 "9999/99",
                                 True,
                                 False,
                                 False,
                                 "",
                                 "ADICIONAL ESPECIAL GENERADO POR ASISTENTE P/ L-" & txtLegajo.Text & " " & oLEGAJOS.SELECT_NOMBRE(valor_legajo),
                                 Now,
                                 TiposDejosEnum.NoInteresa,
                                 TiposConceptoSicossEnum.RemuBruta,
                                 True,
                                 False,
                                 False,
                                 False,
                                 False,
                                 False,
                                 False,
                                 False,
                                 False,
                                 True, False, TiposConceptoGananciaENUM.NI, False, "", "", "", coleccion_periodicidades, New Collection)
                ' The commit covers only the concept insert; the legajo rows below are written
                ' separately.
                tr.Commit()
            Else
                Dim tr As SqlTransaction = cn.BeginTransaction
                UPDATE_CONCEPTOS(tr,
                                 codigo,
                                 txtDescripcion_concepto.Text,
                                 "PRECIO * CANTIDAD * PORCENTAJE / 100.00",
                                 "MONTO <> 0",
                                 "SI",
                                 "",
                                 "0.00",
                                 "100.00",
                                 "IMPORTE / 30",
                                 "DIAST30",
                                 TiposConceptoENUM.AdicionalFijoImportes,
                                 chkSAC.Checked,
                                 TiposConceptoTCENUM.RemuneracionNoBonificable,
                                 True,
                                 "121", ' COD_DGAIP de universidades,121
                                 PERIODO_ACTIVO(),
                                 "9999/99",
                                 True,
                                 False,
                                 False,
                                 "",
                                 "ADICIONAL ESPECIAL GENERADO POR ASISTENTE P/ L-" & txtLegajo.Text & " " & oLEGAJOS.SELECT_NOMBRE(valor_legajo),
                                 Now,
                                 TiposDejosEnum.NoInteresa,
                                 TiposConceptoSicossEnum.RemuBruta,
                                 True,
                                 False,
                                 False,
                                 False,
                                 False,
                                 False,
                                 False,
                                 False,
                                 False,
                                 True, False, TiposConceptoGananciaENUM.NI, False, "", "", "", coleccion_periodicidades, New Collection)
                tr.Commit()
            End If

            ' These two calls receive no transaction and run after the commit, so a failure in
            ' either leaves the concept saved without its legajo rows. The validity uses the same
            ' active period to 9999/99 span as the concept.
            oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(valor_legajo,
                                                                             codigo,
                                                                             PERIODO_ACTIVO(),
                                                                             "9999/99",
                                                                             "",
                                                                             "Generado por asistente.",
                                                                             Now
                                                                             )
            ' The typed amount is stored here against the legajo and the code; the concept
            ' definition above takes no amount from the form.
            oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE(valor_legajo, codigo, valor_adicional, "Generado por asistente.", Now)

        End Using
        MessageBox.Show("Se generó el concepto fijo en la tabla de conceptos fijos para el legajo inicado. No olvide probar el resultado antes de la liquidación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The form closes only after a successful save; every earlier exit leaves it open with the
        ' inputs intact for correction.
        Me.Close()


    End Sub


    ''' <summary>
    ''' The name is filled only when the text parses and the legajo exists; otherwise txtNombre
    ''' keeps whatever it held before.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus

        Dim legajo As Long

        If Long.TryParse(txtLegajo.Text, legajo) Then
            If oLEGAJOS.EXISTE(legajo) Then
                txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            End If
        End If

    End Sub

    ''' <summary>
    ''' A LEGAJO of 0 is taken to mean nothing was chosen in the search. Calling the LostFocus
    ''' handler directly repeats the name lookup, and then focus returns to the legajo box.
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

    Private Sub txtDescripcion_concepto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion_concepto.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    ''' <summary>
    ''' The handler name mentions a different box, but its Handles clause binds it to txtCodigo,
    ''' whose keystrokes go through the Entero mode of KeyPressed.
    ''' </summary>
    Private Sub txtCodigo_desde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The Handles clause binds this to txtImporte_adicional, the amount box read by the save,
    ''' filtered in Dec mode.
    ''' </summary>
    Private Sub txtImporte_embargo_capital_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte_adicional.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPorcentaje_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' The search form is used as its default instance. After a pick that is not cancelled, the
    ''' code fills txtCodigo and its description fills txtDescripcion, the display box, not
    ''' txtDescripcion_concepto, which supplies the new concept's description.
    ''' </summary>
    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        With frmBuscarConceptos1
            .ShowDialog()
            If Not .cancelado Then
                txtCodigo.Text = .codigo.ToString
                txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                txtCodigo.Focus()
                ' Sending TAB from the code box moves focus on, so txtCodigo_LostFocus runs and
                ' fetches the description again.
                SendKeys.Send("{TAB}")
            End If
            ' Disposing the default instance means the next reference to frmBuscarConceptos1
            ' creates a fresh form instead of reusing this one.
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus

        ' Clearing first means a blank or non-numeric code leaves the description empty instead of
        ' showing the previous concept.
        txtDescripcion.Text = ""

        Dim concepto As Integer

        If Integer.TryParse(txtCodigo.Text, concepto) Then
            txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(concepto)
        End If

    End Sub


    Private Sub txtCodigo_hs_100_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    Private Sub txtCodigo_hs_50_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_hs_sim_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_sac_serv_ex_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    Private Sub txtCodigo_tareas_riesgosas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub


    Private Sub txtImporte_base_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtImporte_cuota_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtImporte_embargo_otros_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtImporte_ultima_cuota_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtImporte_total_embargo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtSueldo_bruto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtSueldo_minimo_vital_movil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub


    Private sueldo_minimo_vital_movil As Decimal
    Private Sub cmdCalcularRetencion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdServiciosExtraordinarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The other assistant is shown modally, and its default instance is disposed afterwards,
        ' so each opening starts from a newly built form.
        With frmHerramientasAsistentesRetencionOtrosServiciosExtraordinarios
            .ShowDialog()
            .Dispose()
        End With

    End Sub

End Class
