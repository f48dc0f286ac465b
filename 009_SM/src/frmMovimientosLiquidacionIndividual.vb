Imports BrimeLin
Imports BrimeLin.Module1
Imports LansaLin

''' <summary>
''' Payroll run of one employee of the active liquidation: his payslip as the global run computes
''' it, concepts added or changed by hand in frmMovimientosLiquidacionIndividualAgregarConcepto, and
''' the payslip saved. Computing and saving are the global run's own Liquidar and GrabaRecibos, on a
''' frmMovimientosLiquidacionGlobal that is not shown.
''' </summary>
Public Class frmMovimientosLiquidacionIndividual

    Dim oGlobal As frmMovimientosLiquidacionGlobal
    ' The employee whose payslip is shown; 0 while none is.
    Dim legajo As Long = 0

    Private Sub frmMovimientosLiquidacionIndividual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        oGlobal = New frmMovimientosLiquidacionGlobal
        oGlobal.CargarLiquidacion()
        Me.Text = "Liquidación individual - " & oGlobal.txtPeriodo.Text & " - " & oGlobal.txtDescripcion.Text
    End Sub

    ''' <summary>The global run ends the compiler when its loop ends; this screen, when it closes.</summary>
    Private Sub frmMovimientosLiquidacionIndividual_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If M_CONCEPTOS.ColeccionConceptosLiquidacion IsNot Nothing Then
            oCompiladorLiquidacion.TerminaCompilador()
        End If
        oGlobal.Dispose()
    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then cmdBuscarLegajo_Click(sender, e)
    End Sub

    ''' <summary>Another legajo typed: the payslip shown is no longer his.</summary>
    Private Sub txtLegajo_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo.LostFocus
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) AndAlso oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
        End If
        If txtLegajo.Text <> legajo.ToString Then
            legajo = 0
            lv.Items.Clear()
            txtNeto.Text = ""
        End If
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajo.Click
        Dim l As Long = BuscarLegajo(True, False)
        If l <> 0 Then
            txtLegajo.Text = l.ToString
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub

    ''' <summary>
    ''' The formulas are compiled once for the screen (again if another run ended the compiler); each
    ''' employee starts without the values set by hand for the one before.
    ''' </summary>
    Private Sub cmdLiquidar_Click(sender As Object, e As EventArgs) Handles cmdLiquidar.Click
        If Not IsNumeric(txtLegajo.Text) OrElse Not oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        If M_CONCEPTOS.ColeccionConceptosLiquidacion Is Nothing Then
            oCompiladorLiquidacion.IniciaCompilador()
            oCompiladorLiquidacion.GenerarCodigoDinamico()
            If oCompiladorLiquidacion.CompilarCodigoDinamico = False Then
                Me.Cursor = Cursors.Default
                MessageBox.Show(oCompiladorLiquidacion.sbErroresCompilacion.ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                oCompiladorLiquidacion.TerminaCompilador()
                Exit Sub
            End If
            oCompiladorLiquidacion.IniciarColeccionConceptosLiquidacion()
        Else
            For Each c As ClassConceptoLiquidacion In M_CONCEPTOS.ColeccionConceptosLiquidacion
                c.ResetValoresManuales()
            Next
        End If
        legajo = Long.Parse(txtLegajo.Text)
        oCompiladorLiquidacion.IniciaParametrosGenerales(legajo)
        Mostrar()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The global run's Liquidar without saving: the included concepts and the net, or the reason
    ''' the run refuses the payslip.
    ''' </summary>
    Private Sub Mostrar()
        lv.Items.Clear()
        txtNeto.Text = ""
        oCompiladorLiquidacion.ResetColeccionConceptos()
        oGlobal.dtErrores.Rows.Clear()
        oGlobal.SoloCalcular = True
        Try
            Dim valido As Boolean = oGlobal.Liquidar(legajo)
            For Each dr As DataRow In oGlobal.TablaConceptosLegajo.Rows
                With lv.Items.Add(dr("codigo").ToString, dr("codigo").ToString, "")
                    .SubItems.Add(dr("descripcion").ToString)
                    For Each campo In {"importe", "porcentaje", "precio", "cantidad", "monto"}
                        .SubItems.Add(Format(dr(campo), "#,##0.00"))
                    Next
                End With
            Next
            If valido Then
                txtNeto.Text = Format(M_CONCEPTOS.NETO(), "#,##0.00")
            Else
                MessageBox.Show(oGlobal.dtErrores.Rows(0)("comentarios").ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION")
        End Try
    End Sub

    Private Sub cmdAgregar_Click(sender As Object, e As EventArgs) Handles cmdAgregar.Click
        If legajo = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        With frmMovimientosLiquidacionIndividualAgregarConcepto
            .ShowDialog()
            If .cancelado = False Then Manuales(.oConcepto)
            .Dispose()
        End With
    End Sub

    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim c As ClassConceptoLiquidacion = CType(M_CONCEPTOS.ColeccionConceptosLiquidacion(lv.SelectedItems(0).Text), ClassConceptoLiquidacion)
        With frmMovimientosLiquidacionIndividualAgregarConcepto
            .txtCodigo.Text = c.Codigo.ToString
            .txtDescripcion.Text = c.descripcion
            .txtCodigo.Enabled = False
            .oConcepto = c.Clone
            .ShowDialog()
            If .cancelado = False Then Manuales(.oConcepto)
            .Dispose()
        End With
    End Sub

    ''' <summary>The values set by hand in the dialog go to the concept's entry; the payslip is computed again.</summary>
    Private Sub Manuales(o As ClassConceptoLiquidacion)
        Dim c As ClassConceptoLiquidacion = CType(M_CONCEPTOS.ColeccionConceptosLiquidacion(o.Codigo.ToString), ClassConceptoLiquidacion)
        c._activo_manual = o._activo_manual
        c._incluir_manual = o._incluir_manual
        c._valido_manual = o._valido_manual
        c._importe_manual = o._importe_manual
        c._porcentaje_manual = o._porcentaje_manual
        c._precio_manual = o._precio_manual
        c._cantidad_manual = o._cantidad_manual
        c._monto_manual = o._monto_manual
        Mostrar()
    End Sub

    ''' <summary>
    ''' Saved as the global run saves a payslip. A payslip already saved is replaced, in the same
    ''' transaction, only when the global run's delete would take it: no payment on account and no
    ''' CR_MACRO2 link.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "LIQUIDACION GLOBAL") = False Then
            Exit Sub
        End If
        If oGlobal.chkCerrado.Checked = True Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If legajo = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        oGlobal.Reemplazar = oGlobal.EXISTE_PERIODO_RECIBOS_X_LEGAJO(legajo)
        If oGlobal.Reemplazar Then
            If oLIQUIDACIONES_PAGOS2.EXISTE_PAGO_A_CUENTA(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, legajo) Or oLIQUIDACIONES_RECIBOS.EXISE_LIQUIDACIONES_CR_MACRO2(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, legajo) Then
                MessageBox.Show("El recibo grabado está vinculado a pagos y no puede reemplazarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("El legajo ya tiene un recibo grabado. Desea reemplazarlo?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        Me.Cursor = Cursors.WaitCursor
        oCompiladorLiquidacion.ResetColeccionConceptos()
        oGlobal.dtErrores.Rows.Clear()
        oGlobal.SoloCalcular = False
        Try
            Dim grabado As Boolean = oGlobal.Liquidar(legajo)
            Me.Cursor = Cursors.Default
            If grabado Then
                MessageBox.Show("El recibo ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(oGlobal.dtErrores.Rows(0)("comentarios").ToString, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "ATENCION")
        End Try
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
