Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports Sylania.EncryptData
Imports Sylania.HardwareFP
Imports Sylania.Mensajes
Imports SM.AsistenteConceptosJudiciales
Imports SM.ClassActualizacionValores
Imports SM.CodigoCompartido
Imports SM.Compartidos
Imports SM.MacroSueldo
Imports SM.ModuloLiquidar
Imports SM.ModuloLiquidarGlobal
Imports SM.ModuloReportes
Imports SM.Reportes
Imports SM.SegMaestrosGenerales
Imports SM.WebService

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PersonalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PersonalLegajosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LiquidacionToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents LegajosToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents FechaToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ArchivosConceptosToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MovimientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosLiquidacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LiquidacionesToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PeriodoToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GrupoToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PersonalConceptosFijosPorLegajoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosLiquidacionIndividualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LiquidarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConceptosVariablesToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConceptosFijosToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConceptosVariablesdeLiquidacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosMovimientosComparacionPeriodosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosLiquidacionGlobalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LiquidacionGlobalToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConveniosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AreasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivosConceptosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoríasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CuentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Listas_CRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmpresaToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrestamosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrestamosMacroDescuentosdelMesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrestamosBancoMacroControldeDescuentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportaraSICOSS41ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarADEJOSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirReportesaMedidaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiseniarReportesaMedidaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConceptosFijosPorConceptoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListasDeAcreditaciónMacroSueldoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents F572CargaDeFormulariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents F649LiquidaciónAnualDeGananciasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F649LiquidaciónFinalDeGananciasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PersonalLegajosHistorialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivosTiposLiquidacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosConceptosVariablesLiquidacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosMovimientosExportarSICOREToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PersonalConceptosMensualesLegajoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PersonalConceptosMensualesCodigoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComparaciónDePeríodosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContabilidadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosContabilidadNumerosDePlanillaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MomvimientosPagosPorVentanillaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TramosDeImposiciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeduccionesPersonalesTopesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeduccionesPersonalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LiquidacionesTotalesGeneralesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PadrónDeLiquidaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportarSistemaContableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosMovimientosLegajosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosMovimientosLiquidacionesLegajoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosMovimientosLegajosListadoConceptosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MovimientosDescuentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportarAExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PersonalEventosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AreasToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConveniuosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CuentasToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoríasToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConceptosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GruposDeLiquidaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListadosArchivosListasAcreditacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosMovimientosMensualesLibroSueldosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosMovimientosSumarizadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LibroDeSueldosMensualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoPorConceptoMensualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MensualesTotalesGeneralesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportarExcelSumarizadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListadosMovimientosMensualesConceptosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecibosSumarizadosPorLegajoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ArchivosParametrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeguridadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeguridadLoguinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeguridadAdministraciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsuarioToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RecibosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServidorSQLServerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivosGruposLiquidacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ListadosExportarPadronRULToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListadosExportarInformeABLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AyudaEventosDelSistemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosPersonalPadronToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FamiliaresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RenovaciónMasivaDeContratosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasAjustarSACParaComputarANRTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasAjustarSACParaExcluírLosConceptosNoRemunerativosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ModificaciónDeNúmeroDeLegajoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosMovimientosEventosLiceciasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosMovimientosEventosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator44 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LibroSueldosLiquidacionToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MelriliaWebServiceVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator45 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DescargarActualizaciónDelSistemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosDiasTrabajadosToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosDiasFeriadosToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator46 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MovimientosHorasTrabajadasToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasFijarLaCondiciónSeguroColectivoDeVidaParaTodoElPadrónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasRevertirElProcesoDeFijarSCVOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivosParametrosSMTPToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasMoverLiquidaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeduccionesAnualesTopesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambiarCódigoDeActividadDeCadaEmpleadoC905ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambiarCódigoDeActividadDeCadaEmpleadoC906ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoverReciboToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LicenciaDeUsoToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator48 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator49 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AyudaLicenciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator50 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SicronizarConCrossChexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasExportarSoloR9ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosRegimenInformacion27260ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator51 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OtrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NúmeroLicenciaValriZaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemuneracionesTopesF931ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator52 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator53 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator54 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MovimientosF1357AToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosF1357FToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator55 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportaraSICOSS42ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator56 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator57 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MovimientosPrestadores931ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasImportarRESOL33ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosImputacionContableToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosSaldosLiquidacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator60 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListadoDeSaldosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator61 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator62 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TablaDePerstadoresDeServiciosRULSIAPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenerarTABLAPRESTADORESToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosRegimenLibroSueldosDigitalToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator63 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AsistenteConceptosRetenciónJudicialPorAlimentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AsistenteConceptosRetenciónJudicialPorEmbargosNoAlimentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasAsistentesAdicinoalEspecialToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasAsistenteConceptosNoRemunerativosToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosRegimenInformacion27260AnualToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator59 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListadosMovimientosMensualPaogsVentanillaToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator64 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GananciasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportarTablaRG5008ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator68 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator67 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator66 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator65 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CambiarAListaDeAcreditaciónFormato2021ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambiarAListaDeAcreditaciónFormatoViejoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator69 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportarTABLARG5076XLSXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator70 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListadosExportarRetencionJudicialNuevaBancaToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasGananciasImportarTABLA_RG_5206_2022_01ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator71 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MovimientosListasAcreditacionPrestadoresToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosExportarRetencionJudiciaMensuallNuevaBancaToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasGananciasImportarTABLA_RG_5206_2022_06ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasGananciasImportarTABLA_RG_5206_2022_11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportarTABLA_RG_DEDU_2023_01ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator72 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HerramientasCambiarCodigoConceptoToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportarTABLARGDEDUC202305XLSXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportarTABLARGDEDUC202308XLSXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizacionTablasGanancias092024ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator73 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ModificacionCodigoAreaToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectionStringToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator74 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContabilidadTrimestreDigitalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator75 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AplicacionWebLiquidacionGlobalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PathDatosToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator58 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EnviarArchivosLiquidacionesToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator77 As System.Windows.Forms.ToolStripSeparator

    Private Conectandose As Boolean

End Class
