Imports QuaneVan.oSeguridad
Imports BrimeLin
Imports System.Data.SqlClient
Imports BrimeLin.AbmDatos
Imports BrimeLin.CadenasDeConexion
Imports System.Data.Odbc
Imports System.Net.Mail
Imports VelreNex.Mail

Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared pattern for the menu handlers in this class: ask
    ''' SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO whether USUARIO may use an option, keyed by three
    ''' literals (system "SUELDOS", a menu group, an option name), and stop silently when the answer
    ''' is False. Otherwise show the form's default instance as an MDI child of this window.
    ''' </summary>
    Private Sub F649LiquidaciónAnualDeGananciasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F649LiquidaciónAnualDeGananciasToolStripMenuItem.Click
        ' Any result other than False lets the form open. The handler has no message of its own
        ' for a refusal, so whatever the user sees on a denial comes from the checking routine.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION ANUAL") = False Then
            Exit Sub
        End If

        ' Referring to the form by its class name uses the VB default instance. A second click
        ' shows and focuses the window that is already open instead of creating another one. Once
        ' that child is closed and disposed, the next access creates a fresh instance.
        With frmMoimientosF649Anual
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub RecibosSumarizadosPorLegajoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With frmListadosRecibosSumarizadosPorLegajo
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Same gate as the annual F.649 entry, but keyed by the option "GANANCIAS - F.649 -
    ''' LIQUIDACION FINAL". The two F.649 forms therefore carry separate permissions.
    ''' </summary>
    Private Sub F649LiquidaciónFinalDeGananciasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F649LiquidaciónFinalDeGananciasToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "MOVIMIENTOS", "GANANCIAS - F.649 - LIQUIDACION FINAL") = False Then
            Exit Sub
        End If

        ' Setting MdiParent before Show makes the form open inside this window. Reversing the
        ' order would show it briefly as a top-level window first.
        With frmMovimientosF649Final
            .MdiParent = Me
            .Show()
            .Focus()
        End With

    End Sub

    ''' <summary>
    ''' Permission key: group "PERSONAL", option "HISTORIAL DE LEGAJOS". The history form opens only
    ''' when that check does not return False.
    ''' </summary>
    Private Sub PersonalLegajosHistorialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonalLegajosHistorialToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "PERSONAL", "HISTORIAL DE LEGAJOS") = False Then
            Exit Sub
        End If
        With frmPersonalLegajosHistorico
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "ARCHIVOS", option "TIPOS DE LIQUIDACION". It opens the maintenance
    ''' form named frmArchivosTiposLiquidaion, spelled exactly as declared.
    ''' </summary>
    Private Sub ArchivosTiposLiquidacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivosTiposLiquidacionToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "ARCHIVOS", "TIPOS DE LIQUIDACION") = False Then
            Exit Sub
        End If
        With frmArchivosTiposLiquidaion
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Two gates run in sequence. The permission check comes first, then an active-period check.
    ''' Both must pass before the form opens.
    ''' </summary>
    Private Sub MovimientosConceptosVariablesLiquidacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientosConceptosVariablesLiquidacionToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") = False Then
            Exit Sub
        End If
        ' ANIO_ACTIVADO = 0 is treated as "no active period". The user gets an error box and the
        ' form is never created. For example, with ANIO_ACTIVADO = 2 the check passes, while 0
        ' stops here.
        If ANIO_ACTIVADO = 0 Then
            MessageBox.Show("No se encontro un período activo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Reached only with permission granted and a non-zero ANIO_ACTIVADO.
        With frmMovimientosPeriodosLiquidacionConceptos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "LISTADOS", option "EXPORTAR A SICORE". A denied user never reaches
    ''' the export form.
    ''' </summary>
    Private Sub ListadosMovimientosExportarSICOREToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosExportarSICOREToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "EXPORTAR A SICORE") = False Then
            Exit Sub
        End If
        With frmListadosDeclaracionesJuradasSICORE
            .MdiParent = Me
            .Show()
            .Focus()
        End With

    End Sub

    ''' <summary>
    ''' The handler name differs from the item it is wired to. The Handles clause attaches it to
    ''' ListadosPersonalPadronToolStripMenuItem, and that clause decides which click runs it.
    ''' </summary>
    Private Sub ListadosPersonalToolStripMenuItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosPersonalPadronToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "PERSONAL") = False Then
            Exit Sub
        End If
        With frmListadosPersonal
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "LISTADOS", option "COMPARACION DE LIQUIDACIONES".
    ''' </summary>
    Private Sub ComparaciónDePeríodosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComparaciónDePeríodosToolStripMenuItem.Click

        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "COMPARACION DE LIQUIDACIONES") = False Then
            Exit Sub
        End If

        With frmListadosMovimientosComparacionLiquidacion
            .MdiParent = Me
            .Show()
            .Focus()

        End With

    End Sub

    ''' <summary>
    ''' Permission key: group "CONTABILIDAD", option "NUMEROS DE PLANILLA". It shares the
    ''' CONTABILIDAD group with the accounting export entry further down.
    ''' </summary>
    Private Sub MovimientosContabilidadNumerosDePlanillaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientosContabilidadNumerosDePlanillaToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "CONTABILIDAD", "NUMEROS DE PLANILLA") = False Then
            Exit Sub
        End If
        With frmContabilidadMovimientosPlanillas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Same two-stage gate as the variable-concepts entry: permission first, then a non-zero
    ''' ANIO_ACTIVADO. The order means a user without permission never sees the period message.
    ''' </summary>
    Private Sub MomvimientosPagosPorVentanillaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MomvimientosPagosPorVentanillaToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "MOVIMIENTOS", "PAGOS POR VENTANILLA") = False Then
            Exit Sub
        End If
        ' With ANIO_ACTIVADO at 0 the window-payment form is not opened, even for a permitted
        ' user.
        If ANIO_ACTIVADO = 0 Then
            MessageBox.Show("No se encontro un período activo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        With frmMovimientosPagosVentanilla
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "ARCHIVOS", option "GANANCIAS - TRAMOS DE IMPOSICION".
    ''' </summary>
    Private Sub TramosDeImposiciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TramosDeImposiciónToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "ARCHIVOS", "GANANCIAS - TRAMOS DE IMPOSICION") = False Then
            Exit Sub
        End If
        With frmArchivosGananciasTramosImposicion
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "ARCHIVOS", option "GANANCIAS - DEDUCCIONES GENERALES TOPES". The form
    ''' opened is the default instance of frmArchivosGananciasDeduccionesTopes1.
    ''' </summary>
    Private Sub DeduccionesPersonalesTopesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeduccionesPersonalesTopesToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "ARCHIVOS", "GANANCIAS - DEDUCCIONES GENERALES TOPES") = False Then
            Exit Sub
        End If

        With frmArchivosGananciasDeduccionesTopes1
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "ARCHIVOS", option "GANANCIAS - DEDUCCIONES PERSONALES". This is a
    ''' separate permission from the limits entry above, so a user can be allowed one and not the
    ''' other.
    ''' </summary>
    Private Sub DeduccionesPersonalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeduccionesPersonalesToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "ARCHIVOS", "GANANCIAS - DEDUCCIONES PERSONALES") = False Then
            Exit Sub
        End If
        With frmArchivosGananciasDeduccionesPersonales1
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "LISTADOS", option "IMPRIMIR RECIBOS".
    ''' </summary>
    Private Sub RecibosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecibosToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "IMPRIMIR RECIBOS") = False Then
            Exit Sub
        End If
        With frmListadosMovimientosLiquidacionRecibos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "LISTADOS", option "POR LIQUIDACION - PADRON DE LIQUIDACION". Several
    ''' listing options share the "POR LIQUIDACION - " prefix, and each is still checked as its own
    ''' string.
    ''' </summary>
    Private Sub PadrónDeLiquidaciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PadrónDeLiquidaciónToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "POR LIQUIDACION - PADRON DE LIQUIDACION") = False Then
            Exit Sub
        End If
        With frmListadosMovimientosLiquidacionPadronLiquidacion
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "PERSONAL", option "CONCEPTOS MENSUALES".
    ''' </summary>
    Private Sub PersonalConceptosMensualesCodigoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonalConceptosMensualesCodigoToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") = False Then
            Exit Sub
        End If
        With frmLegajosConceptosMensualesPorLegajo
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "CONTABILIDAD", option "EXPORTAR A SISTEMA CONTABLE".
    ''' </summary>
    Private Sub ExportarSistemaContableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarSistemaContableToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "CONTABILIDAD", "EXPORTAR A SISTEMA CONTABLE") = False Then
            Exit Sub
        End If
        With frmContabilidadExportar
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Wired through Handles to ListadosMovimientosLiquidacionesLegajoToolStripMenuItem. The
    ''' permission key is group "LISTADOS", option "POR LEGAJO - LIQUIDACIONES POR LEGAJO".
    ''' </summary>
    Private Sub ListadosMovimientosLegajosLibroSueldosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosLiquidacionesLegajoToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - LIQUIDACIONES POR LEGAJO") = False Then
            Exit Sub
        End If
        With frmListadosMovimientosLegajosLiquidacionesLegajo
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "LISTADOS", option "POR LEGAJO - LISTADO POR CONCEPTO".
    ''' </summary>
    Private Sub ListadosMovimientosLegajosListadoConceptosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosLegajosListadoConceptosToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - LISTADO POR CONCEPTO") = False Then
            Exit Sub
        End If
        With frmListadosMovimientosLegajoListadoConceptos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "MOVIMIENTOS", option "DIAS DE DESCUENTO". Unlike the
    ''' variable-concepts and window-payment entries, no ANIO_ACTIVADO check is made here.
    ''' </summary>
    Private Sub MovimientosDescuentosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientosDescuentosToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "MOVIMIENTOS", "DIAS DE DESCUENTO") = False Then
            Exit Sub
        End If
        With frmMovimientosDescuentos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "LISTADOS", option "POR LIQUIDACION - EXPORTAR A MICROSOFT EXCEL". The
    ''' next entry exports per period under a different option string.
    ''' </summary>
    Private Sub ExportarAExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarAExcelToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "POR LIQUIDACION - EXPORTAR A MICROSOFT EXCEL") = False Then
            Exit Sub
        End If
        With frmListadosMovimientosExportarLiquidacionXLSX
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "LISTADOS", option "POR PERIODOS - EXPORTAR A MICROSOFT EXCEL". It is
    ''' independent of the per-liquidation export permission.
    ''' </summary>
    Private Sub ExportarExcelSumarizadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarExcelSumarizadoToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "POR PERIODOS - EXPORTAR A MICROSOFT EXCEL") = False Then
            Exit Sub
        End If
        With frmListadosMovimientosExportarSumarizadoXLSX
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "PERSONAL", option "REGISTRO DE EVENTOS".
    ''' </summary>
    Private Sub PersonalEventosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonalEventosToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "PERSONAL", "REGISTRO DE EVENTOS") = False Then
            Exit Sub
        End If
        With frmPersonalEventos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "LISTADOS", option "AREAS".
    ''' </summary>
    Private Sub AreasToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreasToolStripMenuItem1.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "AREAS") = False Then
            Exit Sub
        End If
        With frmListadosArchivosAreas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "LISTADOS", option "CUENTAS".
    ''' </summary>
    Private Sub CuentasToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CuentasToolStripMenuItem1.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "CUENTAS") = False Then
            Exit Sub
        End If
        With frmListadosArchivosCuentas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub


    ''' <summary>
    ''' Permission key: group "LISTADOS", option "CONVENIOS".
    ''' </summary>
    Private Sub ConveniuosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConveniuosToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "CONVENIOS") = False Then
            Exit Sub
        End If
        With frmListadosArchivosConvenios
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "LISTADOS", option "CATEGORIAS".
    ''' </summary>
    Private Sub CategoríasToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoríasToolStripMenuItem1.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "CATEGORIAS") = False Then
            Exit Sub
        End If
        With frmListadosArchivosCategorias
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "LISTADOS", option "GRUPOS DE LIQUIDACION". The same option text
    ''' appears under group "ARCHIVOS" for the maintenance form, so the two are checked as distinct
    ''' permissions.
    ''' </summary>
    Private Sub GruposDeLiquidaciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GruposDeLiquidaciónToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "GRUPOS DE LIQUIDACION") = False Then
            Exit Sub
        End If
        With frmListadosArchivosGruposLiquidacion
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "LISTADOS", option "CONCEPTOS".
    ''' </summary>
    Private Sub ConceptosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConceptosToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "CONCEPTOS") = False Then
            Exit Sub
        End If
        With frmListadosArchivosConceptos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "LISTADOS", option "LISTAS DE ACREDITACION DE SUELDOS".
    ''' </summary>
    Private Sub ListadosArchivosListasAcreditacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosArchivosListasAcreditacionToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "LISTAS DE ACREDITACION DE SUELDOS") = False Then
            Exit Sub
        End If
        With frmListadosArchivosListas_cr
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Wired to ToolStripMenuItem7. Permission key: group "ARCHIVOS", option "SITUACIONES DE
    ''' REVISTA".
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "ARCHIVOS", "SITUACIONES DE REVISTA") = False Then
            Exit Sub
        End If
        With frmArchivosSituacionRevistas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "LISTADOS", option "POR PERIODOS - LIBRO DE SUELDOS".
    ''' </summary>
    Private Sub LibroDeSueldosMensualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LibroDeSueldosMensualToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "POR PERIODOS - LIBRO DE SUELDOS") = False Then
            Exit Sub
        End If
        With frmListadosMovimientosPeriodosLibroSueldos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' One handler serves two menu items through a combined Handles clause. Both items check the
    ''' same "POR MES - LISTADOS POR CONCEPTO" permission and open the same default instance.
    ''' </summary>
    Private Sub ListadosMovimientosMensualesConceptosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosMensualesConceptosToolStripMenuItem.Click, ListadoPorConceptoMensualToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "POR MES - LISTADOS POR CONCEPTO") = False Then
            Exit Sub
        End If
        With frmListadosMovimientosMensualListadoConceptos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "LISTADOS", option "POR LIQUIDACION - TOTALES GENERALES".
    ''' </summary>
    Private Sub LiquidacionesTotalesGeneralesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiquidacionesTotalesGeneralesToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "POR LIQUIDACION - TOTALES GENERALES") = False Then
            Exit Sub
        End If
        With frmListadosMovimientosLiquidacionTotalesGenerales
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' This is the handler wired to RecibosSumarizadosPorLegajoToolStripMenuItem.Click. The
    ''' permission key is group "LISTADOS", option "POR LEGAJO - LIQUIDACION SUMARIZADA".
    ''' </summary>
    Private Sub RecibosSumarizadosPorLegajoToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecibosSumarizadosPorLegajoToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - LIQUIDACION SUMARIZADA") = False Then
            Exit Sub
        End If
        With frmListadosRecibosSumarizadosPorLegajo
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub


    ''' <summary>
    ''' Permission key: group "ARCHIVOS", option "PARAMETROS SICOSS".
    ''' </summary>
    Private Sub ArchivosParametrosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivosParametrosToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "ARCHIVOS", "PARAMETROS SICOSS") = False Then
            Exit Sub
        End If
        With frmArchivosParametros
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "SEGURIDAD", option "ADMINISTRACION". A permitted user goes on to user
    ''' administration instead of an MDI child form.
    ''' </summary>
    Private Sub SeguridadAdministraciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeguridadAdministraciónToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "SEGURIDAD", "ADMINISTRACION") = False Then
            Exit Sub
        End If
        ' AbmUsuarios is called directly. Whatever window or flow it opens is outside this class's
        ' MDI handling.
        AbmUsuarios()
    End Sub

    ''' <summary>
    ''' No permission check here. Any user can start a new login from this entry.
    ''' </summary>
    Private Sub SeguridadLoguinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeguridadLoguinToolStripMenuItem.Click
        ' The user and status label change only when Login returns True. On False the previous
        ' user stays active and displayed.
        If Login() = True Then
            ' The user obtained by the login is copied into BrimeLin.USUARIO before the status
            ' label is refreshed. This order is what lets the label show the new name.
            BrimeLin.USUARIO = oSeguridad.USUARIO
            StatusStrip1.Items("UsuarioToolStripStatusLabel").Text = USUARIO
        End If
    End Sub


    ''' <summary>
    ''' Opens the server dialog modally with no permission check and without an MDI parent.
    ''' </summary>
    Private Sub ServidorSQLServerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServidorSQLServerToolStripMenuItem.Click
        With frmAyudaServidor
            .ShowDialog()
            ' Dispose after ShowDialog releases the modal form. The next access to the default
            ' instance then builds a new one instead of reusing the disposed object.
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "ARCHIVOS", option "GRUPOS DE LIQUIDACION". This is the maintenance
    ''' counterpart of the LISTADOS entry with the same option text.
    ''' </summary>
    Private Sub ArchivosGruposLiquidacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivosGruposLiquidacionToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "ARCHIVOS", "GRUPOS DE LIQUIDACION") = False Then
            Exit Sub
        End If
        With frmArchivosGruposLiquidacion
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' No permission lookup gates this entry. Any user who can reach the menu item opens the RUL
    ''' report form.
    ''' </summary>
    Private Sub ListadosExportarPadronRULToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosExportarPadronRULToolStripMenuItem.Click
        With frmListadosMovimientosInformeRUL
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Opens the ABL report form directly, with no permission lookup.
    ''' </summary>
    Private Sub ListadosExportarInformeABLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosExportarInformeABLToolStripMenuItem.Click
        With frmListadosInformeABL
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Opens the system events form directly, with no permission lookup.
    ''' </summary>
    Private Sub AyudaEventosDelSistemaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyudaEventosDelSistemaToolStripMenuItem.Click
        With frmArchivosEventos1
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Opens the personnel family listing directly, with no permission lookup.
    ''' </summary>
    Private Sub FamiliaresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FamiliaresToolStripMenuItem.Click
        With frmListadosPersonalFamiliares
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "LISTADOS", option "PLANILLA DE LIQUIDACION DE HABERES".
    ''' </summary>
    Private Sub LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "LISTADOS", "PLANILLA DE LIQUIDACION DE HABERES") = False Then
            Exit Sub
        End If
        With frmListadosMovimientosLiquidacionPlanillaLiquidacionHaberes
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Opens the mass contract renewal form directly, with no permission lookup.
    ''' </summary>
    Private Sub RenovaciónMasivaDeContratosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenovaciónMasivaDeContratosToolStripMenuItem.Click
        With frmPersonalRenovacionMasivaContratos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Runs a bulk database update in place instead of opening a form, guarded only by a
    ''' confirmation box and not by a permission check.
    ''' </summary>
    Private Sub HerramientasAjustarSACParaComputarANRTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HerramientasAjustarSACParaComputarANRTToolStripMenuItem.Click

        ' Button2 (No) is the default, so pressing Enter cancels. A YesNo box offers no cancel
        ' path besides No, so only an explicit Yes reaches the update.
        If MessageBox.Show("Está seguro que desea computar los Adicionales no remunerativos para cálculo del SAC?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Using closes the connection even when Open or the update throws. No exception is caught,
        ' so a failure propagates out of the click handler and the success message is not shown.
        Using oConeccion As New Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConeccion.Open()
            ' Sets SAC = 1 on every CONCEPTOS row whose TIPO equals TipoConcepto.Noremunerativo4,
            ' whatever its current SAC value. CStr turns the enum member into its numeric text
            ' before it is concatenated. Running it twice leaves the same result.
            Using cmActualizaConcetpos As New SqlCommand("UPDATE CONCEPTOS SET SAC = 1 WHERE TIPO = " & CStr(TipoConcepto.Noremunerativo4), oConeccion)
                cmActualizaConcetpos.ExecuteNonQuery()
            End Using
        End Using

        MessageBox.Show("Los conceptos no remunerativos fueron marcados para computarse en la función SAC. Verificar eventuales exclusiones y modificarlo en la opción Conconcetos del menu Archivos. La cambios tendrá efecto en las próximas liquidaciones.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Mirror of the previous tool: the same confirmation, connection and filter, but it writes SAC
    ''' = 0. Running one tool after the other undoes the first for all rows of that type.
    ''' </summary>
    Private Sub HerramientasAjustarSACParaExcluírLosConceptosNoRemunerativosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HerramientasAjustarSACParaExcluírLosConceptosNoRemunerativosToolStripMenuItem.Click

        If MessageBox.Show("Está seguro que desea excluir los conceptos no remunerativos del cómputo del SAC?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Using oConeccion As New Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConeccion.Open()
            ' This overwrites every row of that TIPO, including any that were individually set to
            ' 1 afterwards. Per-concept exceptions made after the previous tool are lost.
            Using cmActualizaConceto As New SqlCommand("UPDATE CONCEPTOS SET SAC = 0 WHERE TIPO = " & CStr(TipoConcepto.Noremunerativo4), oConeccion)
                cmActualizaConceto.ExecuteNonQuery()
            End Using
        End Using

        MessageBox.Show("Los conceptos no remunerativos fueron excluidos del cómputo de la función SAC. La cambios tendrá efecto en las próximas liquidaciones.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Opens the events listing directly, with no permission lookup.
    ''' </summary>
    Private Sub ListadosMovimientosEventosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadosMovimientosEventosToolStripMenuItem.Click
        With frmListadosMovimientosEventos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Permission key: group "HERRAMIENTAS", option "MODIFICACIÓN DE NÚMERO DE LEGAJO". Unlike most
    ''' keys in this file, it is written with accented characters, and the literal is passed exactly
    ''' as written.
    ''' </summary>
    Private Sub ModificaciónDeNúmeroDeLegajoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificaciónDeNúmeroDeLegajoToolStripMenuItem.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "HERRAMIENTAS", "MODIFICACIÓN DE NÚMERO DE LEGAJO") = False Then
            Exit Sub
        End If

        With frmHerramientasCambioLegajo
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

End Class
