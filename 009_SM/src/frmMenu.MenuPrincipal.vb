Imports QuaneVan.oSeguridad
Imports BrimeLin
Imports Sylania_Mensajes_Pantalla.oMessageBox
Imports System.Data.SqlClient

Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>The status bar: today's date, the company and the period chosen at start.</summary>
    Private Sub frmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ActualizarBarraEstado()
    End Sub

#Region "ARCHIVOS"

    ''' <summary>
    ''' Every handler in this region and the ones below follows the same order. It asks the
    ''' permission helper about the current user, the system "SUELDOS", a menu section and a module
    ''' name, and returns at once on False. Otherwise it makes the screen an MDI child of this
    ''' window, shows it and focuses it. The menu item and the toolbar button listed in Handles
    ''' share this handler, so both are gated by the same CONCEPTOS permission.
    ''' </summary>
    Private Sub ArchivosConceptosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivosConceptosToolStripMenuItem.Click, ArchivosConceptosToolStripButton.Click
        ' The module text is passed exactly as written, so changing its spelling changes which
        ' permission is asked for; only a False result stops the screen from opening.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "ARCHIVOS", "CONCEPTOS") = False Then
            Exit Sub
        End If
        ' MdiParent is set before Show so the screen opens inside this main window rather than as
        ' a separate top-level window; Focus then activates it among the other child windows.
        With frmArchivosConceptos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Only the menu item is listed in Handles, so no toolbar button reaches this screen.
    ''' </summary>
    Private Sub ConveniosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConveniosToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "ARCHIVOS", "CONVENIOS") = False Then
            Exit Sub
        End If
        With frmArchivosConvenios
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub CategoríasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoríasToolStripMenuItem.Click
        ' The module name here is written without the accent that the menu item's name carries.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "ARCHIVOS", "CATEGORIAS") = False Then
            Exit Sub
        End If
        With frmArchivosCategorias
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub Listas_CRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Listas_CRToolStripMenuItem.Click
        ' This module name also appears under MOVIMIENTOS for the Banco Macro lists; the section
        ' argument differs, so the two are asked for separately.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "ARCHIVOS", "LISTAS DE ACREDITACION DE SUELDOS") = False Then
            Exit Sub
        End If
        With frmArchivosListas_cr
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub CuentasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CuentasToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "ARCHIVOS", "CUENTAS") = False Then
            Exit Sub
        End If
        With frmArchivosCuentas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub AreasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreasToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "ARCHIVOS", "AREAS") = False Then
            Exit Sub
        End If
        With frmArchivosAreas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Closing the main window ends Application.Run in Sub Main, which then releases the HARDKey.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        ' Closing an MDI parent also closes every child window opened from this menu, and each
        ' child gets its own closing events before this window closes.
        Me.Close()
    End Sub

#End Region

#Region "PERSONAL"

    ''' <summary>
    ''' LegajosToolStripButton shares this handler, so the toolbar shortcut is gated by the same
    ''' LEGAJOS permission.
    ''' </summary>
    Private Sub PersonalLegajosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonalLegajosToolStripMenuItem.Click, LegajosToolStripButton.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "PERSONAL", "LEGAJOS") = False Then
            Exit Sub
        End If
        With frmPersonalLegajos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub PersonalConceptosFijosPorLegajoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonalConceptosFijosPorLegajoToolStripMenuItem.Click
        ' The by-legajo load of fixed concepts and the by-concept load below both ask for the
        ' CONCEPTOS FIJOS module, so one permission grants or denies both screens.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then
            Exit Sub
        End If
        With frmPersonalConceptosFijosPorLegajo
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ConceptosFijosPorConceptoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConceptosFijosPorConceptoToolStripMenuItem.Click, ConceptosFijosToolStripButton.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS FIJOS") = False Then
            Exit Sub
        End If
        With frmLegajosConceptosFijosPorConcepto
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' The item is named "por legajo" but its caption is "Carga por Concepto": it opens the load by
    ''' concept code, the twin of the load by legajo above it.
    ''' </summary>
    Private Sub PersonalConceptosMensualesLegajoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonalConceptosMensualesLegajoToolStripMenuItem.Click
        ' This item is gated by the CONCEPTOS MENSUALES module, a different permission from the
        ' fixed concepts above.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") = False Then
            Exit Sub
        End If
        With frmLegajosConceptosMensualesPorCodigo
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

#End Region

#Region "MOVIMIENTOS"

    Private Sub MovimientosLiquidacionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientosLiquidacionesToolStripMenuItem.Click, LiquidacionesToolStripButton.Click
        ' The periods screen opens whether or not a period is active; only the permission is
        ' checked, unlike the liquidation runs that follow.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "MOVIMIENTOS", "LIQUIDACIONES") = False Then
            Exit Sub
        End If
        With frmMovimientosPeriodos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' The run reads the active liquidation on load, so an active period is required, as where the
    ''' receipts screen opens it.
    ''' </summary>
    Private Sub MovimientosLiquidacionGlobalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientosLiquidacionGlobalToolStripMenuItem.Click, LiquidacionGlobalToolStripButton.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "MOVIMIENTOS", "LIQUIDACION GLOBAL") = False Then
            Exit Sub
        End If
        ' The period test comes after the permission test, so a user without the permission never
        ' sees this message. An ANIO_ACTIVADO of 0 is treated as no active period, and any other
        ' year lets the screen open.
        If ANIO_ACTIVADO = 0 Then
            MessageBox.Show("No se encontro un período activo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        With frmMovimientosLiquidacionGlobal
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' One employee's run of the active liquidation, behind the checks of the global run whose
    ''' Liquidar it uses.
    ''' </summary>
    Private Sub MovimientosLiquidacionIndividualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientosLiquidacionIndividualToolStripMenuItem.Click, LiquidarToolStripButton.Click
        ' This item asks for the LIQUIDACION GLOBAL module, not a module of its own, so a user
        ' granted the global run can also run one employee.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "MOVIMIENTOS", "LIQUIDACION GLOBAL") = False Then
            Exit Sub
        End If
        ' This is the same period test as the global run, with the same message, so both runs
        ' refuse to open while ANIO_ACTIVADO is 0.
        If ANIO_ACTIVADO = 0 Then
            MessageBox.Show("No se encontro un período activo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        With frmMovimientosLiquidacionIndividual
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' The screen builds its grids only for an active period, so one is required, as for the
    ''' variable concepts by liquidation.
    ''' </summary>
    Private Sub ConceptosVariablesdeLiquidacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConceptosVariablesdeLiquidacionToolStripMenuItem.Click, ConceptosVariablesToolStripButton.Click
        ' This item is gated by the CONCEPTOS VARIABLES POR LEGAJO module and then by the period
        ' test.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = False Then
            Exit Sub
        End If
        If ANIO_ACTIVADO = 0 Then
            MessageBox.Show("No se encontro un período activo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        With frmMovimientosPeriodosLiquidacionLegajosConceptos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub PrestamosMacroDescuentosdelMesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrestamosMacroDescuentosdelMesToolStripMenuItem.Click
        ' The monthly Banco Macro loan discounts open with the permission check only;
        ' ANIO_ACTIVADO is not looked at here.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "MOVIMIENTOS", "PRESTAMOS BANCO MACRO - DESCUENTOS DEL MES") = False Then
            Exit Sub
        End If
        With frmMovimientosPrestamosMacro
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub PrestamosBancoMacroControldeDescuentosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrestamosBancoMacroControldeDescuentosToolStripMenuItem.Click
        ' No permission helper call guards this screen, so it opens for anyone who can reach this
        ' menu item.
        With frmMovimientosPrestamosMacroControldeCuentas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' The Banco Macro lists of the active liquidation: an active period is required, as for the
    ''' payments by window made from the same screen.
    ''' </summary>
    Private Sub ListasDeAcreditaciónMacroSueldoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListasDeAcreditaciónMacroSueldoToolStripMenuItem.Click
        ' This module name is shared with the Archivos list item, but the section here is
        ' MOVIMIENTOS, so the two are separate permissions.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "MOVIMIENTOS", "LISTAS DE ACREDITACION DE SUELDOS") = False Then
            Exit Sub
        End If
        If ANIO_ACTIVADO = 0 Then
            MessageBox.Show("No se encontro un período activo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        With frmMovimientosAcreditacionesMacro
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' The providers' lists of the active period's month (no permission module names them).
    ''' </summary>
    Private Sub MovimientosListasAcreditacionPrestadoresToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientosListasAcreditacionPrestadoresToolStripMenuItem11.Click
        ' Only the period test guards this screen; no permission module is asked for.
        If ANIO_ACTIVADO = 0 Then
            MessageBox.Show("No se encontro un período activo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        With frmMovimientosListasAcreditacionPrestadores
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub F572CargaDeFormulariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F572CargaDeFormulariosToolStripMenuItem.Click
        ' The F.572 forms screen opens with the permission check only, without the period test.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.572 - CARGA DE FORMULARIOS") = False Then
            Exit Sub
        End If
        With frmMovimientosF572
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' The web application of the global liquidation runs at the company's APPWEB_IP:APPWEB_PORT; the
    ''' browser form signs in with a token made from the company's connection, as its cancellation does.
    ''' </summary>
    Private Sub AplicacionWebLiquidacionGlobalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AplicacionWebLiquidacionGlobalToolStripMenuItem.Click
        ' The token and the Uri are assigned before Show, so both are already in place when the
        ' browser form loads on its first Show. This item has no permission or period check.
        With frmLiquidacionWeb
            ' The token is built from five configuration values of the salaries database
            ' connection, passed in this order: server, instance, database, user and password.
            .token = JWT.GenerarToken(CONFIG_SERVIDOR, CONFIG_INSTANCIA, CONFIG_BASE_SUELDOS, CONFIG_USUARIO, CONFIG_CONTRASENIA)
            .Uri = $"http://{CONFIG_WEBAPP_URL}:{CONFIG_WEBAPP_PORT}/MovimientosRecibos/LiquidacionGlobal"
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

#End Region

#Region "LISTADOS"

    Private Sub ListadosMovimientosMensualesLibroSueldosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosMensualesLibroSueldosToolStripMenuItem.Click
        ' The libro de sueldos listing is gated by its own LISTADOS module and needs no active
        ' period.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "POR MES - LIBRO DE SUELDOS") = False Then
            Exit Sub
        End If
        With frmListadosMovimientosMensualesLibroSueldos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub MensualesTotalesGeneralesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MensualesTotalesGeneralesToolStripMenuItem.Click
        ' The general totals listing is by periods and is gated by its own module, with no period
        ' test.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "POR PERIODOS - TOTALES GENERALES") = False Then
            Exit Sub
        End If
        With frmListadosMovimientosPeriodosTotalesGenerales
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ImprimirReportesaMedidaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirReportesaMedidaToolStripMenuItem.Click
        ' Printing and designing custom reports both ask for IMPRIMIR REPORTES A MEDIDA, so one
        ' permission covers both screens.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "IMPRIMIR REPORTES A MEDIDA") = False Then
            Exit Sub
        End If
        With frmInformesXMLImprimir
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub DiseniarReportesaMedidaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiseniarReportesaMedidaToolStripMenuItem.Click
        ' The designer reuses the print permission; no separate design module is asked for.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "IMPRIMIR REPORTES A MEDIDA") = False Then
            Exit Sub
        End If
        With frmInformesXMLDisenio
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' The caption says "por mes" (the item name says otherwise): the monthly list of judicial
    ''' withholdings.
    ''' </summary>
    Private Sub ListadosExportarRetencionJudicialNuevaBancaToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosExportarRetencionJudicialNuevaBancaToolStripMenuItem11.Click
        ' The monthly and the per-liquidation judicial lists open without any permission or period
        ' check.
        With frmMovimientosListasAcreditacionJudicialesMensual
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' The caption says "por liquidación": the judicial withholdings of one liquidation.
    ''' </summary>
    Private Sub ListadosExportarRetencionJudiciaMensuallNuevaBancaToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosExportarRetencionJudiciaMensuallNuevaBancaToolStripMenuItem11.Click
        With frmMovimientosListasAcreditacionJudiciales
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosMovimientosMensualPaogsVentanillaToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosMensualPaogsVentanillaToolStripMenuItem11.Click
        ' The listing of window payments opens with no permission or period check.
        With frmListados_movimientos_mensual_pagos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ExportaraSICOSS41ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportaraSICOSS41ToolStripMenuItem.Click
        ' The SICOSS export and the annual L27.260 export below share the EXPORTAR A SICOSS
        ' module.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "EXPORTAR A SICOSS") = False Then
            Exit Sub
        End If
        With frmListadosDeclaracionesJuradasSICOSS41
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ExportarADEJOSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarADEJOSToolStripMenuItem.Click
        ' The DEJOS export opens without a permission check.
        With frmListadosDeclaracionesJuradasDEJOS_Mejorado
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ListadosRegimenLibroSueldosDigitalToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosRegimenLibroSueldosDigitalToolStripMenuItem2.Click
        ' The digital libro de sueldos listing is gated by its own module and needs no active
        ' period here.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "REGIMEN LIBRO DE SUELDOS DIGITAL") = False Then
            Exit Sub
        End If
        With frmListados_movimientos_lsd_v41b
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Same permission as the monthly L27.260 item. The annual screen asks for its own periods, so
    ''' no active period is required.
    ''' </summary>
    Private Sub ListadosRegimenInformacion27260AnualToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosRegimenInformacion27260AnualToolStripMenuItem10.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "EXPORTAR A SICOSS") = False Then
            Exit Sub
        End If
        With frmListadosDeclaracionesJuradasRegimenInformacion27260Anio
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub EnviarArchivosLiquidacionesToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarArchivosLiquidacionesToolStripMenuItem11.Click
        ' The screen for sending liquidation files opens with no permission or period check.
        With frmListadosMovimientosArchivosLiquidacion
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

#End Region

#Region "CONTABILIDAD"

    Private Sub ContabilidadTrimestreDigitalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContabilidadTrimestreDigitalToolStripMenuItem.Click
        ' The quarterly export under CONTABILIDAD opens without a permission check.
        With frmExportarTrimestre
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

#End Region

#Region "HERRAMIENTAS"

    Private Sub ModificacionCodigoAreaToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificacionCodigoAreaToolStripMenuItem11.Click
        ' The tools that change area or concept codes, and the assistants below, open without
        ' permission or period checks; the screens themselves hold whatever confirmation they
        ' need.
        With frmHerramientasCambioCodigoArea
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub HerramientasCambiarCodigoConceptoToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HerramientasCambiarCodigoConceptoToolStripMenuItem11.Click
        With frmHerramientasCambioCodigoConcepto
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub HerramientasAsistentesAdicinoalEspecialToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HerramientasAsistentesAdicinoalEspecialToolStripMenuItem11.Click
        With frmHerramientasAsistentesAdicionalesEspeciales
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub HerramientasAsistenteConceptosNoRemunerativosToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HerramientasAsistenteConceptosNoRemunerativosToolStripMenuItem11.Click
        With frmHerramientasAsistentesConceptosNoRemunerativos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub AsistenteConceptosRetenciónJudicialPorAlimentosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AsistenteConceptosRetenciónJudicialPorAlimentosToolStripMenuItem.Click
        With frmHerramientasAsistentesRetencionAlimentos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub AsistenteConceptosRetenciónJudicialPorEmbargosNoAlimentosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AsistenteConceptosRetenciónJudicialPorEmbargosNoAlimentosToolStripMenuItem.Click
        With frmHerramientasAsistentesRetencionOtrosServiciosExtraordinarios
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub GenerarTABLAPRESTADORESToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerarTABLAPRESTADORESToolStripMenuItem.Click
        ' MessageBoxDefaultButton.Button2 makes No the default, so pressing Enter on the prompt
        ' cancels.
        If MessageBox.Show("Está seguro que desea generar la tabla de prestadores?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Try
            ' The connection string comes from CADENA_CONEXION_SQLSERVER with Integer.MinValue,
            ' the same argument passed by every direct database tool in this class.
            Using oConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                oConnection.Open()
                ' Commit runs only if CREATE returns normally. An exception skips it, and leaving
                ' the Using block closes the connection, which rolls back the open transaction.
                Dim oTransaction As SqlTransaction = oConnection.BeginTransaction
                oTABLA_PRESTADORES.CREATE(oTransaction)
                oTransaction.Commit()
            End Using
        Catch ex As Exception
            ' A table that already exists is reported here and left as it is.
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        End Try
        ' This line is reached only on success, because the Catch ends the handler after showing
        ' its message.
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub CambiarAListaDeAcreditaciónFormato2021ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarAListaDeAcreditaciónFormato2021ToolStripMenuItem.Click
        ' This uses the same confirmation with No as the default button.
        If MessageBox.Show("Está seguro que desea cambiar a la lista de acreditación formato 2021?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The two format items differ only in the enum value they pass, Nuevo here and Viejo
        ' below; the choice is written through oPARAMETROS without a transaction opened here.
        oPARAMETROS.UPDATE_FORMATO_LISTA_ACREDITACION(Melrilia_Tipos_SM.mTipos.TiposFormatoAcreditacionENUM.Nuevo)
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub CambiarAListaDeAcreditaciónFormatoViejoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarAListaDeAcreditaciónFormatoViejoToolStripMenuItem.Click
        If MessageBox.Show("Está seguro que desea cambiar a la lista de acreditación formato viejo?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        oPARAMETROS.UPDATE_FORMATO_LISTA_ACREDITACION(Melrilia_Tipos_SM.mTipos.TiposFormatoAcreditacionENUM.Viejo)
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub ImportarTABLARGDEDUC202308XLSXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarTABLARGDEDUC202308XLSXToolStripMenuItem.Click
        ' AddressOf binds the table object's DELETE and INSERT to the Action parameters, so each
        ' import item only picks a default file name and a target table. The methods must accept a
        ' transaction, a year and a gross salary, plus the deduction for INSERT, or the code does
        ' not compile.
        ImportarTablaGanancias("TABLA_RG_DEDU_2023_08.XLSX", AddressOf oTABLA_RG_DEDU_2023_08.DELETE, AddressOf oTABLA_RG_DEDU_2023_08.INSERT)
    End Sub

    Private Sub ImportarTABLARGDEDUC202305XLSXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarTABLARGDEDUC202305XLSXToolStripMenuItem.Click
        ImportarTablaGanancias("TABLA_RG_DEDU_2023_05.XLSX", AddressOf oTABLA_RG_DEDU_2023_05.DELETE, AddressOf oTABLA_RG_DEDU_2023_05.INSERT)
    End Sub

    Private Sub ImportarTABLA_RG_DEDU_2023_01ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarTABLA_RG_DEDU_2023_01ToolStripMenuItem11.Click
        ImportarTablaGanancias("TABLA_RG_DEDU_2023_01.XLSX", AddressOf oTABLA_RG_DEDU_2023_01.DELETE, AddressOf oTABLA_RG_DEDU_2023_01.INSERT)
    End Sub

    ''' <summary>
    ''' RG 5206 of November 2022 is kept in TABLA_RG_5076_2022_11, as the June one is kept in a 5076
    ''' table too.
    ''' </summary>
    Private Sub HerramientasGananciasImportarTABLA_RG_5206_2022_11ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HerramientasGananciasImportarTABLA_RG_5206_2022_11ToolStripMenuItem.Click
        ImportarTablaGanancias("TABLA_RG_5206_2022_11.XLSX", AddressOf oTABLA_RG_5076_2022_11.DELETE, AddressOf oTABLA_RG_5076_2022_11.INSERT)
    End Sub

    Private Sub HerramientasGananciasImportarTABLA_RG_5206_2022_06ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HerramientasGananciasImportarTABLA_RG_5206_2022_06ToolStripMenuItem.Click
        ImportarTablaGanancias("TABLA_RG_5206_2022_06.XLSX", AddressOf oTABLA_RG_5206_2022_06.DELETE, AddressOf oTABLA_RG_5206_2022_06.INSERT)
    End Sub

    ''' <summary>
    ''' The caption names TABLA_RG_5076_2022_01 (the item name says 5206).
    ''' </summary>
    Private Sub HerramientasGananciasImportarTABLA_RG_5206_2022_01ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HerramientasGananciasImportarTABLA_RG_5206_2022_01ToolStripMenuItem.Click
        ImportarTablaGanancias("TABLA_RG_5076_2022_01.XLSX", AddressOf oTABLA_RG_5076_2022_01.DELETE, AddressOf oTABLA_RG_5076_2022_01.INSERT)
    End Sub

    Private Sub ImportarTablaRG5008ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarTablaRG5008ToolStripMenuItem.Click
        ' The RG 5008 import uses the same shared import path, changing only the file name and
        ' table.
        ImportarTablaGanancias("TABLA_RG_5008.XLSX", AddressOf oTABLA_RG_5008.DELETE, AddressOf oTABLA_RG_5008.INSERT)
    End Sub

    Private Sub ImportarTABLARG5076XLSXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarTABLARG5076XLSXToolStripMenuItem.Click
        ' The base RG 5076 table is loaded the same way, each file row replacing its year and
        ' gross-salary pair.
        ImportarTablaGanancias("TABLA_RG_5076.XLSX", AddressOf oTABLA_RG_5076.DELETE, AddressOf oTABLA_RG_5076.INSERT)
    End Sub

    ''' <summary>The income-tax tables of 2024 as of September 2024 (VERSION1143), reloaded without recording a version.</summary>
    Private Sub ActualizacionTablasGanancias092024ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizacionTablasGanancias092024ToolStripMenuItem.Click
        If MessageBox.Show("Este proceso reemplaza las tablas de Ganancias 2024 (deducciones, topes y escala) con las de 09/2024." & vbCrLf & vbCrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Try
            ' This follows the same single-transaction pattern: if TABLAS_GANANCIAS throws,
            ' nothing is committed and the error message ends the handler.
            Using oConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                oConnection.Open()
                Dim oTransaction As SqlTransaction = oConnection.BeginTransaction
                VERSION1143.TABLAS_GANANCIAS(oTransaction)
                oTransaction.Commit()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        End Try
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Loads a special-deduction table of the income tax from a workbook whose first row names the
    ''' columns ANIO, SUELDO_BRUTO and DEDUCCION_ESPECIAL, read the way the other spreadsheet imports
    ''' read theirs. Each row replaces the one with the same year and gross salary, all in one
    ''' transaction: a row that fails leaves the table as it was.
    ''' </summary>
    Private Sub ImportarTablaGanancias(ByVal archivo As String, ByVal borrar As Action(Of SqlTransaction, Short, Decimal), ByVal grabar As Action(Of SqlTransaction, Short, Decimal, Decimal))
        ' The prompt names the expected file, and No is the default; declining ends the import
        ' before any dialog opens.
        If MessageBox.Show("Este proceso reemplaza los registros de la tabla con los del archivo " & archivo & "." & vbCrLf & vbCrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The filter lists only .XLSX files, and FileName pre-fills the expected name, but any
        ' workbook can be chosen. Later messages still name the default archivo, not the file
        ' actually picked.
        Dim od As New OpenFileDialog
        od.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        od.FileName = archivo
        If od.ShowDialog = DialogResult.Cancel Then Exit Sub
        ' QueLibro yields the worksheet to read from the chosen file; an empty result ends the
        ' import before the workbook is opened.
        Dim hoja As String = QueLibro(od.FileName)
        If hoja = "" Then Exit Sub

        Dim origen As New DataTable
        ' The ACE OLE DB 12.0 provider with "Excel 12.0 Xml" reads .xlsx workbooks. HDR=YES takes
        ' the first row as column names, which is how row("ANIO") and the other lookups find their
        ' cells.
        Dim oles As New OleDb.OleDbConnectionStringBuilder
        oles.DataSource = od.FileName
        oles.Provider = "Microsoft.ACE.OLEDB.12.0"
        oles.Add("Extended Properties", "Excel 12.0 Xml;HDR=YES;IMEX=0;")
        Try
            ' The Excel OLE DB driver addresses a worksheet as [Name$], and the sheet name is
            ' upper-cased first: a sheet "Tabla" is queried as [TABLA$].
            Using data_adapter As New OleDb.OleDbDataAdapter("SELECT * FROM [" & UCase(hoja) & "$]", oles.ConnectionString)
                data_adapter.Fill(origen)
            End Using
        Catch ex As Exception
            ' An error opening or reading the workbook is shown here, and the import ends before
            ' the database is touched.
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        End Try
        ' An empty sheet ends the import here, before any connection is opened, so no existing
        ' rows are deleted.
        If origen.Rows.Count = 0 Then
            MostrarError("No hay registros en el archivo " & archivo, "", "", Nothing) : Exit Sub
        End If

        Try
            ' One connection and one transaction cover the whole file, and the commit comes only
            ' after the last row.
            Using oConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                oConnection.Open()
                Dim oTransaction As SqlTransaction = oConnection.BeginTransaction
                ' Only the year and gross-salary pairs present in the file are deleted, so table
                ' rows whose pairs are not in the file are kept. For example, a row with ANIO
                ' 2024, SUELDO_BRUTO 1500000 and DEDUCCION_ESPECIAL 300000 calls borrar(t, 2024,
                ' 1500000) and then grabar(t, 2024, 1500000, 300000).
                For Each row As DataRow In origen.Rows
                    ' CShort and CDec throw on a blank or non-numeric cell and on a year outside
                    ' Short's range of -32768 to 32767; that aborts the loop before Commit.
                    ' Because each row deletes before it inserts, a pair repeated in the file ends
                    ' with the values of its last row.
                    borrar(oTransaction, CShort(row("ANIO")), CDec(row("SUELDO_BRUTO")))
                    grabar(oTransaction, CShort(row("ANIO")), CDec(row("SUELDO_BRUTO")), CDec(row("DEDUCCION_ESPECIAL")))
                Next
                oTransaction.Commit()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        End Try
        ' The count is the number of rows in the sheet. It matches the rows written because any
        ' failing row ends the method earlier.
        MostrarInformacion(origen.Rows.Count.ToString & " registros han sido importados.")
    End Sub

    ''' <summary>Carpeta Sueldos: the company's documents folder (PATH_DOCUMENTOS), where the listings are saved.</summary>
    Private Sub PathDatosToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PathDatosToolStripButton1.Click
        ' Process.Start hands the folder path to the Windows shell, which opens it in Explorer; a
        ' path that does not exist makes Process.Start throw.
        Process.Start(CONFIG_PATH_DOCUMENTOS)
    End Sub

#End Region

End Class
