Partial Class frmMenu
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivosConceptosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConveniosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategoríasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArchivosTiposLiquidacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivosGruposLiquidacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.Listas_CRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.CuentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AreasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArchivosParametrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator61 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemuneracionesTopesF931ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator52 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArchivosParametrosSMTPToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TramosDeImposiciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeduccionesPersonalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeduccionesPersonalesTopesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeduccionesAnualesTopesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.LicenciaDeUsoToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator48 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PersonalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PersonalLegajosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.PersonalEventosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.PersonalConceptosFijosPorLegajoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConceptosFijosPorConceptoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.PersonalConceptosMensualesCodigoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PersonalConceptosMensualesLegajoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.PersonalLegajosHistorialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator40 = New System.Windows.Forms.ToolStripSeparator()
        Me.RenovaciónMasivaDeContratosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator62 = New System.Windows.Forms.ToolStripSeparator()
        Me.TablaDePerstadoresDeServiciosRULSIAPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosLiquidacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosLiquidacionGlobalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosLiquidacionIndividualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConceptosVariablesdeLiquidacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosConceptosVariablesLiquidacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosDiasTrabajadosToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosDiasFeriadosToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator47 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosHorasTrabajadasToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator46 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosDescuentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrestamosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrestamosMacroDescuentosdelMesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrestamosBancoMacroControldeDescuentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.F572CargaDeFormulariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosF1357AToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosF1357FToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator55 = New System.Windows.Forms.ToolStripSeparator()
        Me.F649LiquidaciónAnualDeGananciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F649LiquidaciónFinalDeGananciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListasDeAcreditaciónMacroSueldoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator71 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosListasAcreditacionPrestadoresToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.MomvimientosPagosPorVentanillaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator57 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosPrestadores931ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator75 = New System.Windows.Forms.ToolStripSeparator()
        Me.AplicacionWebLiquidacionGlobalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosComparacionPeriodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosPersonalPadronToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FamiliaresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AreasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CuentasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GruposDeLiquidaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosArchivosListasAcreditacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.CategoríasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConveniuosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConceptosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EnviarArchivosLiquidacionesToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator77 = New System.Windows.Forms.ToolStripSeparator()
        Me.RecibosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosImputacionContableToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LiquidacionesTotalesGeneralesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PadrónDeLiquidaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator()
        Me.LibroSueldosLiquidacionToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportarAExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosSaldosLiquidacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosMensualesConceptosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosMensualesLibroSueldosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator59 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosMovimientosMensualPaogsVentanillaToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator60 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadoDeSaldosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosSumarizadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoPorConceptoMensualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibroDeSueldosMensualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MensualesTotalesGeneralesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportarExcelSumarizadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosMovimientosLegajosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosLiquidacionesLegajoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosLegajosListadoConceptosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecibosSumarizadosPorLegajoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosEventosLiceciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosEventosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirReportesaMedidaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiseniarReportesaMedidaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.ComparaciónDePeríodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator70 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosExportarRetencionJudicialNuevaBancaToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosExportarRetencionJudiciaMensuallNuevaBancaToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportaraSICOSS42ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportaraSICOSS41ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator56 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportarADEJOSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosMovimientosExportarSICOREToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator53 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosRegimenLibroSueldosDigitalToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator51 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosRegimenInformacion27260ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosRegimenInformacion27260AnualToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadosExportarPadronRULToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosExportarInformeABLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContabilidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosContabilidadNumerosDePlanillaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarSistemaContableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator74 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContabilidadTrimestreDigitalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeguridadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeguridadLoguinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeguridadAdministraciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator64 = New System.Windows.Forms.ToolStripSeparator()
        Me.SicronizarConCrossChexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator68 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificacionCodigoAreaToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificaciónDeNúmeroDeLegajoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator67 = New System.Windows.Forms.ToolStripSeparator()
        Me.HerramientasCambiarCodigoConceptoToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator()
        Me.HerramientasMoverLiquidaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoverReciboToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator72 = New System.Windows.Forms.ToolStripSeparator()
        Me.HerramientasExportarSoloR9ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasAjustarSACParaComputarANRTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasAjustarSACParaExcluírLosConceptosNoRemunerativosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasFijarLaCondiciónSeguroColectivoDeVidaParaTodoElPadrónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasRevertirElProcesoDeFijarSCVOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarCódigoDeActividadDeCadaEmpleadoC905ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarCódigoDeActividadDeCadaEmpleadoC906ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator()
        Me.HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator50 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConsultaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator54 = New System.Windows.Forms.ToolStripSeparator()
        Me.HerramientasAsistentesAdicinoalEspecialToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasAsistenteConceptosNoRemunerativosToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AsistenteConceptosRetenciónJudicialPorAlimentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AsistenteConceptosRetenciónJudicialPorEmbargosNoAlimentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator66 = New System.Windows.Forms.ToolStripSeparator()
        Me.GananciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarTABLARGDEDUC202308XLSXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarTABLARGDEDUC202305XLSXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarTABLA_RG_DEDU_2023_01ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasGananciasImportarTABLA_RG_5206_2022_11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasGananciasImportarTABLA_RG_5206_2022_06ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasGananciasImportarTABLA_RG_5206_2022_01ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarTablaRG5008ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarTABLARG5076XLSXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator65 = New System.Windows.Forms.ToolStripSeparator()
        Me.OtrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NúmeroLicenciaValriZaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator63 = New System.Windows.Forms.ToolStripSeparator()
        Me.HerramientasImportarRESOL33ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenerarTABLAPRESTADORESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator69 = New System.Windows.Forms.ToolStripSeparator()
        Me.CambiarAListaDeAcreditaciónFormato2021ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarAListaDeAcreditaciónFormatoViejoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator73 = New System.Windows.Forms.ToolStripSeparator()
        Me.ActualizacionTablasGanancias092024ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaLicenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator49 = New System.Windows.Forms.ToolStripSeparator()
        Me.ServidorSQLServerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator()
        Me.AyudaEventosDelSistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MelriliaWebServiceVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator45 = New System.Windows.Forms.ToolStripSeparator()
        Me.DescargarActualizaciónDelSistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LiquidacionToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ArchivosConceptosToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.LegajosToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.LiquidacionesToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConceptosFijosToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConceptosVariablesToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.LiquidarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.LiquidacionGlobalToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator58 = New System.Windows.Forms.ToolStripSeparator()
        Me.PathDatosToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.FechaToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ConnectionStringToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.UsuarioToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PeriodoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GrupoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.EmpresaToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.LiquidacionToolStrip.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        'MenuStrip1
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivosToolStripMenuItem, Me.PersonalToolStripMenuItem, Me.MovimientosToolStripMenuItem, Me.ListadosMovimientosComparacionPeriodosToolStripMenuItem, Me.ContabilidadToolStripMenuItem, Me.SeguridadToolStripMenuItem, Me.HerramientasToolStripMenuItem, Me.AyudaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1016, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        'ArchivosToolStripMenuItem
        Me.ArchivosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivosConceptosToolStripMenuItem, Me.ConveniosToolStripMenuItem, Me.CategoríasToolStripMenuItem, Me.ToolStripSeparator2, Me.ToolStripMenuItem7, Me.ToolStripSeparator32, Me.ArchivosTiposLiquidacionToolStripMenuItem, Me.ArchivosGruposLiquidacionToolStripMenuItem, Me.ToolStripSeparator38, Me.Listas_CRToolStripMenuItem, Me.ToolStripSeparator27, Me.CuentasToolStripMenuItem, Me.AreasToolStripMenuItem, Me.ToolStripSeparator37, Me.ArchivosParametrosToolStripMenuItem, Me.ToolStripSeparator61, Me.RemuneracionesTopesF931ToolStripMenuItem10, Me.ToolStripSeparator52, Me.ArchivosParametrosSMTPToolStripMenuItem9, Me.ToolStripSeparator5, Me.ToolStripMenuItem1, Me.ToolStripSeparator4, Me.LicenciaDeUsoToolStripMenuItem9, Me.ToolStripSeparator48, Me.SalirToolStripMenuItem})
        Me.ArchivosToolStripMenuItem.Name = "ArchivosToolStripMenuItem"
        Me.ArchivosToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ArchivosToolStripMenuItem.Text = "&Archivos"
        'ArchivosConceptosToolStripMenuItem
        Me.ArchivosConceptosToolStripMenuItem.Name = "ArchivosConceptosToolStripMenuItem"
        Me.ArchivosConceptosToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ArchivosConceptosToolStripMenuItem.Text = "Conce&ptos"
        'ConveniosToolStripMenuItem
        Me.ConveniosToolStripMenuItem.Name = "ConveniosToolStripMenuItem"
        Me.ConveniosToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ConveniosToolStripMenuItem.Text = "Co&nvenios"
        'CategoríasToolStripMenuItem
        Me.CategoríasToolStripMenuItem.Name = "CategoríasToolStripMenuItem"
        Me.CategoríasToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.CategoríasToolStripMenuItem.Text = "&Categorías"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(246, 6)
        'ToolStripMenuItem7
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(249, 22)
        Me.ToolStripMenuItem7.Text = "Situacion de Revista"
        'ToolStripSeparator32
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(246, 6)
        'ArchivosTiposLiquidacionToolStripMenuItem
        Me.ArchivosTiposLiquidacionToolStripMenuItem.Name = "ArchivosTiposLiquidacionToolStripMenuItem"
        Me.ArchivosTiposLiquidacionToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ArchivosTiposLiquidacionToolStripMenuItem.Text = "&Tipos de liquidación"
        'ArchivosGruposLiquidacionToolStripMenuItem
        Me.ArchivosGruposLiquidacionToolStripMenuItem.Name = "ArchivosGruposLiquidacionToolStripMenuItem"
        Me.ArchivosGruposLiquidacionToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ArchivosGruposLiquidacionToolStripMenuItem.Text = "Grupos de liquidación"
        'ToolStripSeparator38
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        Me.ToolStripSeparator38.Size = New System.Drawing.Size(246, 6)
        'Listas_CRToolStripMenuItem
        Me.Listas_CRToolStripMenuItem.Name = "Listas_CRToolStripMenuItem"
        Me.Listas_CRToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.Listas_CRToolStripMenuItem.Text = "&Listas de Acreditacion de Sueldos"
        'ToolStripSeparator27
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(246, 6)
        'CuentasToolStripMenuItem
        Me.CuentasToolStripMenuItem.Name = "CuentasToolStripMenuItem"
        Me.CuentasToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.CuentasToolStripMenuItem.Text = "&Cuentas"
        'AreasToolStripMenuItem
        Me.AreasToolStripMenuItem.Name = "AreasToolStripMenuItem"
        Me.AreasToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.AreasToolStripMenuItem.Text = "&Areas"
        'ToolStripSeparator37
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(246, 6)
        'ArchivosParametrosToolStripMenuItem
        Me.ArchivosParametrosToolStripMenuItem.Name = "ArchivosParametrosToolStripMenuItem"
        Me.ArchivosParametrosToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ArchivosParametrosToolStripMenuItem.Text = "Parámetros"
        'ToolStripSeparator61
        Me.ToolStripSeparator61.Name = "ToolStripSeparator61"
        Me.ToolStripSeparator61.Size = New System.Drawing.Size(246, 6)
        'RemuneracionesTopesF931ToolStripMenuItem10
        Me.RemuneracionesTopesF931ToolStripMenuItem10.Name = "RemuneracionesTopesF931ToolStripMenuItem10"
        Me.RemuneracionesTopesF931ToolStripMenuItem10.Size = New System.Drawing.Size(249, 22)
        Me.RemuneracionesTopesF931ToolStripMenuItem10.Text = "Remuneraciones Topes F931"
        'ToolStripSeparator52
        Me.ToolStripSeparator52.Name = "ToolStripSeparator52"
        Me.ToolStripSeparator52.Size = New System.Drawing.Size(246, 6)
        'ArchivosParametrosSMTPToolStripMenuItem9
        Me.ArchivosParametrosSMTPToolStripMenuItem9.Name = "ArchivosParametrosSMTPToolStripMenuItem9"
        Me.ArchivosParametrosSMTPToolStripMenuItem9.Size = New System.Drawing.Size(249, 22)
        Me.ArchivosParametrosSMTPToolStripMenuItem9.Text = "Servidor SMTP"
        'ToolStripSeparator5
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(246, 6)
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TramosDeImposiciónToolStripMenuItem, Me.DeduccionesPersonalesToolStripMenuItem, Me.DeduccionesPersonalesTopesToolStripMenuItem, Me.DeduccionesAnualesTopesToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(249, 22)
        Me.ToolStripMenuItem1.Text = "Ganancias"
        'TramosDeImposiciónToolStripMenuItem
        Me.TramosDeImposiciónToolStripMenuItem.Name = "TramosDeImposiciónToolStripMenuItem"
        Me.TramosDeImposiciónToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.TramosDeImposiciónToolStripMenuItem.Text = "&Tramos de Imposición"
        'DeduccionesPersonalesToolStripMenuItem
        Me.DeduccionesPersonalesToolStripMenuItem.Name = "DeduccionesPersonalesToolStripMenuItem"
        Me.DeduccionesPersonalesToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.DeduccionesPersonalesToolStripMenuItem.Text = "&Deducciones personales"
        'DeduccionesPersonalesTopesToolStripMenuItem
        Me.DeduccionesPersonalesTopesToolStripMenuItem.Name = "DeduccionesPersonalesTopesToolStripMenuItem"
        Me.DeduccionesPersonalesTopesToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.DeduccionesPersonalesTopesToolStripMenuItem.Text = "&Deducciones generales topes"
        'DeduccionesAnualesTopesToolStripMenuItem
        Me.DeduccionesAnualesTopesToolStripMenuItem.Name = "DeduccionesAnualesTopesToolStripMenuItem"
        Me.DeduccionesAnualesTopesToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.DeduccionesAnualesTopesToolStripMenuItem.Text = "Deducciones anuales topes"
        'ToolStripSeparator4
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(246, 6)
        'LicenciaDeUsoToolStripMenuItem9
        Me.LicenciaDeUsoToolStripMenuItem9.Name = "LicenciaDeUsoToolStripMenuItem9"
        Me.LicenciaDeUsoToolStripMenuItem9.Size = New System.Drawing.Size(249, 22)
        Me.LicenciaDeUsoToolStripMenuItem9.Text = "&Extender licencia"
        'ToolStripSeparator48
        Me.ToolStripSeparator48.Name = "ToolStripSeparator48"
        Me.ToolStripSeparator48.Size = New System.Drawing.Size(246, 6)
        'SalirToolStripMenuItem
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        'PersonalToolStripMenuItem
        Me.PersonalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PersonalLegajosToolStripMenuItem, Me.ToolStripSeparator12, Me.PersonalEventosToolStripMenuItem, Me.ToolStripSeparator24, Me.PersonalConceptosFijosPorLegajoToolStripMenuItem, Me.ConceptosFijosPorConceptoToolStripMenuItem, Me.ToolStripSeparator20, Me.PersonalConceptosMensualesCodigoToolStripMenuItem, Me.PersonalConceptosMensualesLegajoToolStripMenuItem, Me.ToolStripSeparator13, Me.PersonalLegajosHistorialToolStripMenuItem, Me.ToolStripSeparator40, Me.RenovaciónMasivaDeContratosToolStripMenuItem, Me.ToolStripSeparator62, Me.TablaDePerstadoresDeServiciosRULSIAPToolStripMenuItem})
        Me.PersonalToolStripMenuItem.Name = "PersonalToolStripMenuItem"
        Me.PersonalToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.PersonalToolStripMenuItem.Text = "&Personal"
        'PersonalLegajosToolStripMenuItem
        Me.PersonalLegajosToolStripMenuItem.Name = "PersonalLegajosToolStripMenuItem"
        Me.PersonalLegajosToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.PersonalLegajosToolStripMenuItem.Text = "&Legajos"
        'ToolStripSeparator12
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(305, 6)
        'PersonalEventosToolStripMenuItem
        Me.PersonalEventosToolStripMenuItem.Name = "PersonalEventosToolStripMenuItem"
        Me.PersonalEventosToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.PersonalEventosToolStripMenuItem.Text = "&Registro de Eventos"
        'ToolStripSeparator24
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(305, 6)
        'PersonalConceptosFijosPorLegajoToolStripMenuItem
        Me.PersonalConceptosFijosPorLegajoToolStripMenuItem.Name = "PersonalConceptosFijosPorLegajoToolStripMenuItem"
        Me.PersonalConceptosFijosPorLegajoToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.PersonalConceptosFijosPorLegajoToolStripMenuItem.Text = "&Conceptos Fijos (Carga por Legajo)"
        'ConceptosFijosPorConceptoToolStripMenuItem
        Me.ConceptosFijosPorConceptoToolStripMenuItem.Name = "ConceptosFijosPorConceptoToolStripMenuItem"
        Me.ConceptosFijosPorConceptoToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.ConceptosFijosPorConceptoToolStripMenuItem.Text = "Conceptos Fijos (Carga por Concepto)"
        'ToolStripSeparator20
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(305, 6)
        'PersonalConceptosMensualesCodigoToolStripMenuItem
        Me.PersonalConceptosMensualesCodigoToolStripMenuItem.Name = "PersonalConceptosMensualesCodigoToolStripMenuItem"
        Me.PersonalConceptosMensualesCodigoToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.PersonalConceptosMensualesCodigoToolStripMenuItem.Text = "Conceptos Mensuales (Carga por Legajo)"
        'PersonalConceptosMensualesLegajoToolStripMenuItem
        Me.PersonalConceptosMensualesLegajoToolStripMenuItem.Name = "PersonalConceptosMensualesLegajoToolStripMenuItem"
        Me.PersonalConceptosMensualesLegajoToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.PersonalConceptosMensualesLegajoToolStripMenuItem.Text = "Conceptos Mensuales (Carga por Concepto)"
        'ToolStripSeparator13
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(305, 6)
        'PersonalLegajosHistorialToolStripMenuItem
        Me.PersonalLegajosHistorialToolStripMenuItem.Name = "PersonalLegajosHistorialToolStripMenuItem"
        Me.PersonalLegajosHistorialToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.PersonalLegajosHistorialToolStripMenuItem.Text = "&Historial de legajos"
        'ToolStripSeparator40
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        Me.ToolStripSeparator40.Size = New System.Drawing.Size(305, 6)
        'RenovaciónMasivaDeContratosToolStripMenuItem
        Me.RenovaciónMasivaDeContratosToolStripMenuItem.Name = "RenovaciónMasivaDeContratosToolStripMenuItem"
        Me.RenovaciónMasivaDeContratosToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.RenovaciónMasivaDeContratosToolStripMenuItem.Text = "&Renovación masiva de contratos"
        'ToolStripSeparator62
        Me.ToolStripSeparator62.Name = "ToolStripSeparator62"
        Me.ToolStripSeparator62.Size = New System.Drawing.Size(305, 6)
        'TablaDePerstadoresDeServiciosRULSIAPToolStripMenuItem
        Me.TablaDePerstadoresDeServiciosRULSIAPToolStripMenuItem.Name = "TablaDePerstadoresDeServiciosRULSIAPToolStripMenuItem"
        Me.TablaDePerstadoresDeServiciosRULSIAPToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.TablaDePerstadoresDeServiciosRULSIAPToolStripMenuItem.Text = "Tabla de perstadores de servicios"
        'MovimientosToolStripMenuItem
        Me.MovimientosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MovimientosLiquidacionesToolStripMenuItem, Me.ToolStripSeparator14, Me.MovimientosLiquidacionGlobalToolStripMenuItem, Me.MovimientosLiquidacionIndividualToolStripMenuItem, Me.ToolStripSeparator23, Me.ConceptosVariablesdeLiquidacionToolStripMenuItem, Me.ToolStripSeparator21, Me.MovimientosConceptosVariablesLiquidacionToolStripMenuItem, Me.ToolStripSeparator11, Me.MovimientosDiasTrabajadosToolStripMenuItem8, Me.MovimientosDiasFeriadosToolStripMenuItem8, Me.ToolStripSeparator47, Me.MovimientosHorasTrabajadasToolStripMenuItem8, Me.ToolStripSeparator46, Me.MovimientosDescuentosToolStripMenuItem, Me.ToolStripSeparator28, Me.PrestamosToolStripMenuItem, Me.ToolStripSeparator16, Me.F572CargaDeFormulariosToolStripMenuItem, Me.ToolStripSeparator18, Me.MovimientosF1357AToolStripMenuItem10, Me.MovimientosF1357FToolStripMenuItem10, Me.ToolStripSeparator55, Me.F649LiquidaciónAnualDeGananciasToolStripMenuItem, Me.F649LiquidaciónFinalDeGananciasToolStripMenuItem, Me.ToolStripSeparator17, Me.ListasDeAcreditaciónMacroSueldoToolStripMenuItem, Me.ToolStripSeparator71, Me.MovimientosListasAcreditacionPrestadoresToolStripMenuItem11, Me.ToolStripSeparator26, Me.MomvimientosPagosPorVentanillaToolStripMenuItem, Me.ToolStripSeparator57, Me.MovimientosPrestadores931ToolStripMenuItem, Me.ToolStripSeparator75, Me.AplicacionWebLiquidacionGlobalToolStripMenuItem})
        Me.MovimientosToolStripMenuItem.Name = "MovimientosToolStripMenuItem"
        Me.MovimientosToolStripMenuItem.Size = New System.Drawing.Size(89, 20)
        Me.MovimientosToolStripMenuItem.Text = "&Movimientos"
        'MovimientosLiquidacionesToolStripMenuItem
        Me.MovimientosLiquidacionesToolStripMenuItem.Name = "MovimientosLiquidacionesToolStripMenuItem"
        Me.MovimientosLiquidacionesToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.MovimientosLiquidacionesToolStripMenuItem.Text = "&Liquidaciones"
        'ToolStripSeparator14
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(376, 6)
        'MovimientosLiquidacionGlobalToolStripMenuItem
        Me.MovimientosLiquidacionGlobalToolStripMenuItem.Name = "MovimientosLiquidacionGlobalToolStripMenuItem"
        Me.MovimientosLiquidacionGlobalToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.MovimientosLiquidacionGlobalToolStripMenuItem.Text = "&Liquidación global"
        'MovimientosLiquidacionIndividualToolStripMenuItem
        Me.MovimientosLiquidacionIndividualToolStripMenuItem.Name = "MovimientosLiquidacionIndividualToolStripMenuItem"
        Me.MovimientosLiquidacionIndividualToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.MovimientosLiquidacionIndividualToolStripMenuItem.Text = "&Liquidación individual"
        'ToolStripSeparator23
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(376, 6)
        'ConceptosVariablesdeLiquidacionToolStripMenuItem
        Me.ConceptosVariablesdeLiquidacionToolStripMenuItem.Name = "ConceptosVariablesdeLiquidacionToolStripMenuItem"
        Me.ConceptosVariablesdeLiquidacionToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.ConceptosVariablesdeLiquidacionToolStripMenuItem.Text = "&Conceptos variables por legajo"
        'ToolStripSeparator21
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(376, 6)
        'MovimientosConceptosVariablesLiquidacionToolStripMenuItem
        Me.MovimientosConceptosVariablesLiquidacionToolStripMenuItem.Name = "MovimientosConceptosVariablesLiquidacionToolStripMenuItem"
        Me.MovimientosConceptosVariablesLiquidacionToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.MovimientosConceptosVariablesLiquidacionToolStripMenuItem.Text = "Conceptos variables por Liquidación"
        'ToolStripSeparator11
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(376, 6)
        'MovimientosDiasTrabajadosToolStripMenuItem8
        Me.MovimientosDiasTrabajadosToolStripMenuItem8.Name = "MovimientosDiasTrabajadosToolStripMenuItem8"
        Me.MovimientosDiasTrabajadosToolStripMenuItem8.Size = New System.Drawing.Size(379, 22)
        Me.MovimientosDiasTrabajadosToolStripMenuItem8.Text = "&Días trabajados"
        'MovimientosDiasFeriadosToolStripMenuItem8
        Me.MovimientosDiasFeriadosToolStripMenuItem8.Name = "MovimientosDiasFeriadosToolStripMenuItem8"
        Me.MovimientosDiasFeriadosToolStripMenuItem8.Size = New System.Drawing.Size(379, 22)
        Me.MovimientosDiasFeriadosToolStripMenuItem8.Text = "&Días feriados"
        'ToolStripSeparator47
        Me.ToolStripSeparator47.Name = "ToolStripSeparator47"
        Me.ToolStripSeparator47.Size = New System.Drawing.Size(376, 6)
        'MovimientosHorasTrabajadasToolStripMenuItem8
        Me.MovimientosHorasTrabajadasToolStripMenuItem8.Name = "MovimientosHorasTrabajadasToolStripMenuItem8"
        Me.MovimientosHorasTrabajadasToolStripMenuItem8.Size = New System.Drawing.Size(379, 22)
        Me.MovimientosHorasTrabajadasToolStripMenuItem8.Text = "Horas trabajadas"
        'ToolStripSeparator46
        Me.ToolStripSeparator46.Name = "ToolStripSeparator46"
        Me.ToolStripSeparator46.Size = New System.Drawing.Size(376, 6)
        'MovimientosDescuentosToolStripMenuItem
        Me.MovimientosDescuentosToolStripMenuItem.Name = "MovimientosDescuentosToolStripMenuItem"
        Me.MovimientosDescuentosToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.MovimientosDescuentosToolStripMenuItem.Text = "Días de descuento"
        'ToolStripSeparator28
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(376, 6)
        'PrestamosToolStripMenuItem
        Me.PrestamosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrestamosMacroDescuentosdelMesToolStripMenuItem, Me.PrestamosBancoMacroControldeDescuentosToolStripMenuItem})
        Me.PrestamosToolStripMenuItem.Name = "PrestamosToolStripMenuItem"
        Me.PrestamosToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.PrestamosToolStripMenuItem.Text = "Prestamos Banco Macro"
        'PrestamosMacroDescuentosdelMesToolStripMenuItem
        Me.PrestamosMacroDescuentosdelMesToolStripMenuItem.Name = "PrestamosMacroDescuentosdelMesToolStripMenuItem"
        Me.PrestamosMacroDescuentosdelMesToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.PrestamosMacroDescuentosdelMesToolStripMenuItem.Text = "&Descuentos del mes"
        'PrestamosBancoMacroControldeDescuentosToolStripMenuItem
        Me.PrestamosBancoMacroControldeDescuentosToolStripMenuItem.Name = "PrestamosBancoMacroControldeDescuentosToolStripMenuItem"
        Me.PrestamosBancoMacroControldeDescuentosToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.PrestamosBancoMacroControldeDescuentosToolStripMenuItem.Text = "&Control de descuentos"
        'ToolStripSeparator16
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(376, 6)
        'F572CargaDeFormulariosToolStripMenuItem
        Me.F572CargaDeFormulariosToolStripMenuItem.Name = "F572CargaDeFormulariosToolStripMenuItem"
        Me.F572CargaDeFormulariosToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.F572CargaDeFormulariosToolStripMenuItem.Text = "Ganancias - F.572 - Carga de Formularios"
        'ToolStripSeparator18
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(376, 6)
        'MovimientosF1357AToolStripMenuItem10
        Me.MovimientosF1357AToolStripMenuItem10.Name = "MovimientosF1357AToolStripMenuItem10"
        Me.MovimientosF1357AToolStripMenuItem10.Size = New System.Drawing.Size(379, 22)
        Me.MovimientosF1357AToolStripMenuItem10.Text = "Liquidación de ganancias anuales - F 1357"
        'MovimientosF1357FToolStripMenuItem10
        Me.MovimientosF1357FToolStripMenuItem10.Name = "MovimientosF1357FToolStripMenuItem10"
        Me.MovimientosF1357FToolStripMenuItem10.Size = New System.Drawing.Size(379, 22)
        Me.MovimientosF1357FToolStripMenuItem10.Text = "Liquidación de ganancias finales y/o informativas - F 1357"
        'ToolStripSeparator55
        Me.ToolStripSeparator55.Name = "ToolStripSeparator55"
        Me.ToolStripSeparator55.Size = New System.Drawing.Size(376, 6)
        'F649LiquidaciónAnualDeGananciasToolStripMenuItem
        Me.F649LiquidaciónAnualDeGananciasToolStripMenuItem.Name = "F649LiquidaciónAnualDeGananciasToolStripMenuItem"
        Me.F649LiquidaciónAnualDeGananciasToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.F649LiquidaciónAnualDeGananciasToolStripMenuItem.Text = "Ganancias - F. 649 - Liquidación Anual de Ganancias"
        'F649LiquidaciónFinalDeGananciasToolStripMenuItem
        Me.F649LiquidaciónFinalDeGananciasToolStripMenuItem.Name = "F649LiquidaciónFinalDeGananciasToolStripMenuItem"
        Me.F649LiquidaciónFinalDeGananciasToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.F649LiquidaciónFinalDeGananciasToolStripMenuItem.Text = "Ganancias - F. 649 - Liquidación Final de Ganancias"
        'ToolStripSeparator17
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(376, 6)
        'ListasDeAcreditaciónMacroSueldoToolStripMenuItem
        Me.ListasDeAcreditaciónMacroSueldoToolStripMenuItem.Name = "ListasDeAcreditaciónMacroSueldoToolStripMenuItem"
        Me.ListasDeAcreditaciónMacroSueldoToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.ListasDeAcreditaciónMacroSueldoToolStripMenuItem.Text = "&Listas de acreditación de sueldos"
        'ToolStripSeparator71
        Me.ToolStripSeparator71.Name = "ToolStripSeparator71"
        Me.ToolStripSeparator71.Size = New System.Drawing.Size(376, 6)
        'MovimientosListasAcreditacionPrestadoresToolStripMenuItem11
        Me.MovimientosListasAcreditacionPrestadoresToolStripMenuItem11.Name = "MovimientosListasAcreditacionPrestadoresToolStripMenuItem11"
        Me.MovimientosListasAcreditacionPrestadoresToolStripMenuItem11.Size = New System.Drawing.Size(379, 22)
        Me.MovimientosListasAcreditacionPrestadoresToolStripMenuItem11.Text = "Listas de acreditacion de prestadores"
        'ToolStripSeparator26
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(376, 6)
        'MomvimientosPagosPorVentanillaToolStripMenuItem
        Me.MomvimientosPagosPorVentanillaToolStripMenuItem.Name = "MomvimientosPagosPorVentanillaToolStripMenuItem"
        Me.MomvimientosPagosPorVentanillaToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.MomvimientosPagosPorVentanillaToolStripMenuItem.Text = "&Pagos por ventanilla"
        'ToolStripSeparator57
        Me.ToolStripSeparator57.Name = "ToolStripSeparator57"
        Me.ToolStripSeparator57.Size = New System.Drawing.Size(376, 6)
        'MovimientosPrestadores931ToolStripMenuItem
        Me.MovimientosPrestadores931ToolStripMenuItem.Name = "MovimientosPrestadores931ToolStripMenuItem"
        Me.MovimientosPrestadores931ToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.MovimientosPrestadores931ToolStripMenuItem.Text = "Nomina de prestadores para 931"
        'ToolStripSeparator75
        Me.ToolStripSeparator75.Name = "ToolStripSeparator75"
        Me.ToolStripSeparator75.Size = New System.Drawing.Size(376, 6)
        'AplicacionWebLiquidacionGlobalToolStripMenuItem
        Me.AplicacionWebLiquidacionGlobalToolStripMenuItem.Name = "AplicacionWebLiquidacionGlobalToolStripMenuItem"
        Me.AplicacionWebLiquidacionGlobalToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.AplicacionWebLiquidacionGlobalToolStripMenuItem.Text = "Liquidación Web"
        'ListadosMovimientosComparacionPeriodosToolStripMenuItem
        Me.ListadosMovimientosComparacionPeriodosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripMenuItem3, Me.ToolStripSeparator1, Me.EnviarArchivosLiquidacionesToolStripMenuItem11, Me.ToolStripSeparator77, Me.RecibosToolStripMenuItem, Me.ToolStripSeparator15, Me.ToolStripMenuItem2, Me.ToolStripMenuItem4, Me.ListadosMovimientosSumarizadosToolStripMenuItem, Me.ToolStripSeparator33, Me.ListadosMovimientosLegajosToolStripMenuItem, Me.ToolStripSeparator22, Me.ToolStripMenuItem6, Me.ToolStripSeparator43, Me.ImprimirReportesaMedidaToolStripMenuItem, Me.DiseniarReportesaMedidaToolStripMenuItem, Me.ToolStripSeparator25, Me.ComparaciónDePeríodosToolStripMenuItem, Me.ToolStripSeparator70, Me.ListadosExportarRetencionJudicialNuevaBancaToolStripMenuItem11, Me.ListadosExportarRetencionJudiciaMensuallNuevaBancaToolStripMenuItem11, Me.ToolStripSeparator19, Me.ExportaraSICOSS42ToolStripMenuItem, Me.ExportaraSICOSS41ToolStripMenuItem, Me.ToolStripSeparator56, Me.ExportarADEJOSToolStripMenuItem, Me.ListadosMovimientosExportarSICOREToolStripMenuItem, Me.ToolStripSeparator53, Me.ListadosRegimenLibroSueldosDigitalToolStripMenuItem2, Me.ToolStripSeparator51, Me.ListadosRegimenInformacion27260ToolStripMenuItem10, Me.ListadosRegimenInformacion27260AnualToolStripMenuItem10, Me.ToolStripSeparator7, Me.ListadosExportarPadronRULToolStripMenuItem, Me.ListadosExportarInformeABLToolStripMenuItem})
        Me.ListadosMovimientosComparacionPeriodosToolStripMenuItem.Name = "ListadosMovimientosComparacionPeriodosToolStripMenuItem"
        Me.ListadosMovimientosComparacionPeriodosToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.ListadosMovimientosComparacionPeriodosToolStripMenuItem.Text = "&Listados"
        'ToolStripMenuItem5
        Me.ToolStripMenuItem5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadosPersonalPadronToolStripMenuItem, Me.FamiliaresToolStripMenuItem})
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(388, 22)
        Me.ToolStripMenuItem5.Text = "&Personal"
        'ListadosPersonalPadronToolStripMenuItem
        Me.ListadosPersonalPadronToolStripMenuItem.Name = "ListadosPersonalPadronToolStripMenuItem"
        Me.ListadosPersonalPadronToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.ListadosPersonalPadronToolStripMenuItem.Text = "&Personal"
        'FamiliaresToolStripMenuItem
        Me.FamiliaresToolStripMenuItem.Name = "FamiliaresToolStripMenuItem"
        Me.FamiliaresToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.FamiliaresToolStripMenuItem.Text = "&Familiares"
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AreasToolStripMenuItem1, Me.CuentasToolStripMenuItem1, Me.GruposDeLiquidaciónToolStripMenuItem, Me.ToolStripSeparator3, Me.ListadosArchivosListasAcreditacionToolStripMenuItem, Me.ToolStripSeparator31, Me.CategoríasToolStripMenuItem1, Me.ConveniuosToolStripMenuItem, Me.ConceptosToolStripMenuItem})
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(388, 22)
        Me.ToolStripMenuItem3.Text = "&Archivos"
        'AreasToolStripMenuItem1
        Me.AreasToolStripMenuItem1.Name = "AreasToolStripMenuItem1"
        Me.AreasToolStripMenuItem1.Size = New System.Drawing.Size(190, 22)
        Me.AreasToolStripMenuItem1.Text = "&Areas"
        'CuentasToolStripMenuItem1
        Me.CuentasToolStripMenuItem1.Name = "CuentasToolStripMenuItem1"
        Me.CuentasToolStripMenuItem1.Size = New System.Drawing.Size(190, 22)
        Me.CuentasToolStripMenuItem1.Text = "&Cuentas"
        'GruposDeLiquidaciónToolStripMenuItem
        Me.GruposDeLiquidaciónToolStripMenuItem.Name = "GruposDeLiquidaciónToolStripMenuItem"
        Me.GruposDeLiquidaciónToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.GruposDeLiquidaciónToolStripMenuItem.Text = "&Grupos de liquidación"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(187, 6)
        'ListadosArchivosListasAcreditacionToolStripMenuItem
        Me.ListadosArchivosListasAcreditacionToolStripMenuItem.Name = "ListadosArchivosListasAcreditacionToolStripMenuItem"
        Me.ListadosArchivosListasAcreditacionToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ListadosArchivosListasAcreditacionToolStripMenuItem.Text = "Listas de Acreditación"
        'ToolStripSeparator31
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(187, 6)
        'CategoríasToolStripMenuItem1
        Me.CategoríasToolStripMenuItem1.Name = "CategoríasToolStripMenuItem1"
        Me.CategoríasToolStripMenuItem1.Size = New System.Drawing.Size(190, 22)
        Me.CategoríasToolStripMenuItem1.Text = "&Categorías"
        'ConveniuosToolStripMenuItem
        Me.ConveniuosToolStripMenuItem.Name = "ConveniuosToolStripMenuItem"
        Me.ConveniuosToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ConveniuosToolStripMenuItem.Text = "&Convenios"
        'ConceptosToolStripMenuItem
        Me.ConceptosToolStripMenuItem.Name = "ConceptosToolStripMenuItem"
        Me.ConceptosToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ConceptosToolStripMenuItem.Text = "&Conceptos"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(385, 6)
        'EnviarArchivosLiquidacionesToolStripMenuItem11
        Me.EnviarArchivosLiquidacionesToolStripMenuItem11.Name = "EnviarArchivosLiquidacionesToolStripMenuItem11"
        Me.EnviarArchivosLiquidacionesToolStripMenuItem11.Size = New System.Drawing.Size(388, 22)
        Me.EnviarArchivosLiquidacionesToolStripMenuItem11.Text = "Emitir y enviar archivos de liquidación"
        'ToolStripSeparator77
        Me.ToolStripSeparator77.Name = "ToolStripSeparator77"
        Me.ToolStripSeparator77.Size = New System.Drawing.Size(385, 6)
        'RecibosToolStripMenuItem
        Me.RecibosToolStripMenuItem.Name = "RecibosToolStripMenuItem"
        Me.RecibosToolStripMenuItem.Size = New System.Drawing.Size(388, 22)
        Me.RecibosToolStripMenuItem.Text = "&Recibos"
        'ToolStripSeparator15
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(385, 6)
        'ToolStripMenuItem2
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem, Me.ListadosImputacionContableToolStripMenuItem11, Me.LiquidacionesTotalesGeneralesToolStripMenuItem, Me.PadrónDeLiquidaciónToolStripMenuItem, Me.ToolStripSeparator44, Me.LibroSueldosLiquidacionToolStripMenuItem8, Me.ToolStripSeparator29, Me.ExportarAExcelToolStripMenuItem, Me.ToolStripSeparator6, Me.ListadosSaldosLiquidacionToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(388, 22)
        Me.ToolStripMenuItem2.Text = "Listados por Li&quidación"
        'LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem
        Me.LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem.Name = "LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem"
        Me.LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem.Text = "&Liquidación de Haberes"
        'ListadosImputacionContableToolStripMenuItem11
        Me.ListadosImputacionContableToolStripMenuItem11.Name = "ListadosImputacionContableToolStripMenuItem11"
        Me.ListadosImputacionContableToolStripMenuItem11.Size = New System.Drawing.Size(242, 22)
        Me.ListadosImputacionContableToolStripMenuItem11.Text = "&Imputacion contable"
        'LiquidacionesTotalesGeneralesToolStripMenuItem
        Me.LiquidacionesTotalesGeneralesToolStripMenuItem.Name = "LiquidacionesTotalesGeneralesToolStripMenuItem"
        Me.LiquidacionesTotalesGeneralesToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.LiquidacionesTotalesGeneralesToolStripMenuItem.Text = "&Totales generales"
        'PadrónDeLiquidaciónToolStripMenuItem
        Me.PadrónDeLiquidaciónToolStripMenuItem.Name = "PadrónDeLiquidaciónToolStripMenuItem"
        Me.PadrónDeLiquidaciónToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.PadrónDeLiquidaciónToolStripMenuItem.Text = "&Padrón de liquidación"
        'ToolStripSeparator44
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        Me.ToolStripSeparator44.Size = New System.Drawing.Size(239, 6)
        'LibroSueldosLiquidacionToolStripMenuItem8
        Me.LibroSueldosLiquidacionToolStripMenuItem8.Name = "LibroSueldosLiquidacionToolStripMenuItem8"
        Me.LibroSueldosLiquidacionToolStripMenuItem8.Size = New System.Drawing.Size(242, 22)
        Me.LibroSueldosLiquidacionToolStripMenuItem8.Text = "Libro de sueldos"
        'ToolStripSeparator29
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(239, 6)
        'ExportarAExcelToolStripMenuItem
        Me.ExportarAExcelToolStripMenuItem.Name = "ExportarAExcelToolStripMenuItem"
        Me.ExportarAExcelToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ExportarAExcelToolStripMenuItem.Text = "&Exportar a Microsoft Excel"
        'ToolStripSeparator6
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(239, 6)
        'ListadosSaldosLiquidacionToolStripMenuItem
        Me.ListadosSaldosLiquidacionToolStripMenuItem.Name = "ListadosSaldosLiquidacionToolStripMenuItem"
        Me.ListadosSaldosLiquidacionToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ListadosSaldosLiquidacionToolStripMenuItem.Text = "Listado de saldos de liquidación"
        'ToolStripMenuItem4
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadosMovimientosMensualesConceptosToolStripMenuItem, Me.ListadosMovimientosMensualesLibroSueldosToolStripMenuItem, Me.ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8, Me.ToolStripSeparator59, Me.ListadosMovimientosMensualPaogsVentanillaToolStripMenuItem11, Me.ToolStripSeparator60, Me.ListadoDeSaldosToolStripMenuItem})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(388, 22)
        Me.ToolStripMenuItem4.Text = "Listados por &Mes"
        'ListadosMovimientosMensualesConceptosToolStripMenuItem
        Me.ListadosMovimientosMensualesConceptosToolStripMenuItem.Name = "ListadosMovimientosMensualesConceptosToolStripMenuItem"
        Me.ListadosMovimientosMensualesConceptosToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.ListadosMovimientosMensualesConceptosToolStripMenuItem.Text = "Listado por Concepto"
        'ListadosMovimientosMensualesLibroSueldosToolStripMenuItem
        Me.ListadosMovimientosMensualesLibroSueldosToolStripMenuItem.Name = "ListadosMovimientosMensualesLibroSueldosToolStripMenuItem"
        Me.ListadosMovimientosMensualesLibroSueldosToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.ListadosMovimientosMensualesLibroSueldosToolStripMenuItem.Text = "Libro de Sueldos"
        'ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8
        Me.ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8.Name = "ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8"
        Me.ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8.Size = New System.Drawing.Size(238, 22)
        Me.ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8.Text = "&Totales generales"
        'ToolStripSeparator59
        Me.ToolStripSeparator59.Name = "ToolStripSeparator59"
        Me.ToolStripSeparator59.Size = New System.Drawing.Size(235, 6)
        'ListadosMovimientosMensualPaogsVentanillaToolStripMenuItem11
        Me.ListadosMovimientosMensualPaogsVentanillaToolStripMenuItem11.Name = "ListadosMovimientosMensualPaogsVentanillaToolStripMenuItem11"
        Me.ListadosMovimientosMensualPaogsVentanillaToolStripMenuItem11.Size = New System.Drawing.Size(238, 22)
        Me.ListadosMovimientosMensualPaogsVentanillaToolStripMenuItem11.Text = "Listado de pagos por ventanilla"
        'ToolStripSeparator60
        Me.ToolStripSeparator60.Name = "ToolStripSeparator60"
        Me.ToolStripSeparator60.Size = New System.Drawing.Size(235, 6)
        'ListadoDeSaldosToolStripMenuItem
        Me.ListadoDeSaldosToolStripMenuItem.Name = "ListadoDeSaldosToolStripMenuItem"
        Me.ListadoDeSaldosToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.ListadoDeSaldosToolStripMenuItem.Text = "Listado de saldos mensual"
        'ListadosMovimientosSumarizadosToolStripMenuItem
        Me.ListadosMovimientosSumarizadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadoPorConceptoMensualToolStripMenuItem, Me.LibroDeSueldosMensualToolStripMenuItem, Me.MensualesTotalesGeneralesToolStripMenuItem, Me.ToolStripSeparator30, Me.ExportarExcelSumarizadoToolStripMenuItem})
        Me.ListadosMovimientosSumarizadosToolStripMenuItem.Name = "ListadosMovimientosSumarizadosToolStripMenuItem"
        Me.ListadosMovimientosSumarizadosToolStripMenuItem.Size = New System.Drawing.Size(388, 22)
        Me.ListadosMovimientosSumarizadosToolStripMenuItem.Text = "Listados por &Períodos"
        'ListadoPorConceptoMensualToolStripMenuItem
        Me.ListadoPorConceptoMensualToolStripMenuItem.Name = "ListadoPorConceptoMensualToolStripMenuItem"
        Me.ListadoPorConceptoMensualToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ListadoPorConceptoMensualToolStripMenuItem.Text = "&Listado por concepto"
        'LibroDeSueldosMensualToolStripMenuItem
        Me.LibroDeSueldosMensualToolStripMenuItem.Name = "LibroDeSueldosMensualToolStripMenuItem"
        Me.LibroDeSueldosMensualToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.LibroDeSueldosMensualToolStripMenuItem.Text = "&Libro de Sueldos"
        'MensualesTotalesGeneralesToolStripMenuItem
        Me.MensualesTotalesGeneralesToolStripMenuItem.Name = "MensualesTotalesGeneralesToolStripMenuItem"
        Me.MensualesTotalesGeneralesToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.MensualesTotalesGeneralesToolStripMenuItem.Text = "&Totales Generales"
        'ToolStripSeparator30
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(206, 6)
        'ExportarExcelSumarizadoToolStripMenuItem
        Me.ExportarExcelSumarizadoToolStripMenuItem.Name = "ExportarExcelSumarizadoToolStripMenuItem"
        Me.ExportarExcelSumarizadoToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ExportarExcelSumarizadoToolStripMenuItem.Text = "&Exportar a Microsoft Excel"
        'ToolStripSeparator33
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(385, 6)
        'ListadosMovimientosLegajosToolStripMenuItem
        Me.ListadosMovimientosLegajosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadosMovimientosLiquidacionesLegajoToolStripMenuItem, Me.ListadosMovimientosLegajosListadoConceptosToolStripMenuItem, Me.RecibosSumarizadosPorLegajoToolStripMenuItem})
        Me.ListadosMovimientosLegajosToolStripMenuItem.Name = "ListadosMovimientosLegajosToolStripMenuItem"
        Me.ListadosMovimientosLegajosToolStripMenuItem.Size = New System.Drawing.Size(388, 22)
        Me.ListadosMovimientosLegajosToolStripMenuItem.Text = "Listados por &Legajo"
        'ListadosMovimientosLiquidacionesLegajoToolStripMenuItem
        Me.ListadosMovimientosLiquidacionesLegajoToolStripMenuItem.Name = "ListadosMovimientosLiquidacionesLegajoToolStripMenuItem"
        Me.ListadosMovimientosLiquidacionesLegajoToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ListadosMovimientosLiquidacionesLegajoToolStripMenuItem.Text = "Liquidaciones por legajo"
        'ListadosMovimientosLegajosListadoConceptosToolStripMenuItem
        Me.ListadosMovimientosLegajosListadoConceptosToolStripMenuItem.Name = "ListadosMovimientosLegajosListadoConceptosToolStripMenuItem"
        Me.ListadosMovimientosLegajosListadoConceptosToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ListadosMovimientosLegajosListadoConceptosToolStripMenuItem.Text = "Listado por concepto"
        'RecibosSumarizadosPorLegajoToolStripMenuItem
        Me.RecibosSumarizadosPorLegajoToolStripMenuItem.Name = "RecibosSumarizadosPorLegajoToolStripMenuItem"
        Me.RecibosSumarizadosPorLegajoToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.RecibosSumarizadosPorLegajoToolStripMenuItem.Text = "Liquidación sumarizada"
        'ToolStripSeparator22
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(385, 6)
        'ToolStripMenuItem6
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9, Me.ListadosMovimientosEventosLiceciasToolStripMenuItem, Me.ListadosMovimientosEventosToolStripMenuItem})
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(388, 22)
        Me.ToolStripMenuItem6.Text = "Eventos"
        'ToolStripMenuItem9
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(132, 22)
        Me.ToolStripMenuItem9.Text = "&Vacaciones"
        'ListadosMovimientosEventosLiceciasToolStripMenuItem
        Me.ListadosMovimientosEventosLiceciasToolStripMenuItem.Name = "ListadosMovimientosEventosLiceciasToolStripMenuItem"
        Me.ListadosMovimientosEventosLiceciasToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.ListadosMovimientosEventosLiceciasToolStripMenuItem.Text = "Licencias"
        'ListadosMovimientosEventosToolStripMenuItem
        Me.ListadosMovimientosEventosToolStripMenuItem.Name = "ListadosMovimientosEventosToolStripMenuItem"
        Me.ListadosMovimientosEventosToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.ListadosMovimientosEventosToolStripMenuItem.Text = "Otros"
        'ToolStripSeparator43
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        Me.ToolStripSeparator43.Size = New System.Drawing.Size(385, 6)
        'ImprimirReportesaMedidaToolStripMenuItem
        Me.ImprimirReportesaMedidaToolStripMenuItem.Name = "ImprimirReportesaMedidaToolStripMenuItem"
        Me.ImprimirReportesaMedidaToolStripMenuItem.Size = New System.Drawing.Size(388, 22)
        Me.ImprimirReportesaMedidaToolStripMenuItem.Text = "&Imprimir reportes a medida"
        'DiseniarReportesaMedidaToolStripMenuItem
        Me.DiseniarReportesaMedidaToolStripMenuItem.Name = "DiseniarReportesaMedidaToolStripMenuItem"
        Me.DiseniarReportesaMedidaToolStripMenuItem.Size = New System.Drawing.Size(388, 22)
        Me.DiseniarReportesaMedidaToolStripMenuItem.Text = "&Diseño de reportes a medida"
        'ToolStripSeparator25
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(385, 6)
        'ComparaciónDePeríodosToolStripMenuItem
        Me.ComparaciónDePeríodosToolStripMenuItem.Name = "ComparaciónDePeríodosToolStripMenuItem"
        Me.ComparaciónDePeríodosToolStripMenuItem.Size = New System.Drawing.Size(388, 22)
        Me.ComparaciónDePeríodosToolStripMenuItem.Text = "Comparación de Períodos"
        'ToolStripSeparator70
        Me.ToolStripSeparator70.Name = "ToolStripSeparator70"
        Me.ToolStripSeparator70.Size = New System.Drawing.Size(385, 6)
        'ListadosExportarRetencionJudicialNuevaBancaToolStripMenuItem11
        Me.ListadosExportarRetencionJudicialNuevaBancaToolStripMenuItem11.Name = "ListadosExportarRetencionJudicialNuevaBancaToolStripMenuItem11"
        Me.ListadosExportarRetencionJudicialNuevaBancaToolStripMenuItem11.Size = New System.Drawing.Size(388, 22)
        Me.ListadosExportarRetencionJudicialNuevaBancaToolStripMenuItem11.Text = "Lista de acreditación Judiciales nueva banca por mes"
        'ListadosExportarRetencionJudiciaMensuallNuevaBancaToolStripMenuItem11
        Me.ListadosExportarRetencionJudiciaMensuallNuevaBancaToolStripMenuItem11.Name = "ListadosExportarRetencionJudiciaMensuallNuevaBancaToolStripMenuItem11"
        Me.ListadosExportarRetencionJudiciaMensuallNuevaBancaToolStripMenuItem11.Size = New System.Drawing.Size(388, 22)
        Me.ListadosExportarRetencionJudiciaMensuallNuevaBancaToolStripMenuItem11.Text = "Lista de acreditación Judiciales nueva banca por liquidación"
        'ToolStripSeparator19
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(385, 6)
        'ExportaraSICOSS42ToolStripMenuItem
        Me.ExportaraSICOSS42ToolStripMenuItem.Name = "ExportaraSICOSS42ToolStripMenuItem"
        Me.ExportaraSICOSS42ToolStripMenuItem.Size = New System.Drawing.Size(388, 22)
        Me.ExportaraSICOSS42ToolStripMenuItem.Text = "&Exportar a SICOSS v.42"
        'ExportaraSICOSS41ToolStripMenuItem
        Me.ExportaraSICOSS41ToolStripMenuItem.Name = "ExportaraSICOSS41ToolStripMenuItem"
        Me.ExportaraSICOSS41ToolStripMenuItem.Size = New System.Drawing.Size(388, 22)
        Me.ExportaraSICOSS41ToolStripMenuItem.Text = "&Exportar a SICOSS v.41"
        Me.ExportaraSICOSS41ToolStripMenuItem.Visible = False
        'ToolStripSeparator56
        Me.ToolStripSeparator56.Name = "ToolStripSeparator56"
        Me.ToolStripSeparator56.Size = New System.Drawing.Size(385, 6)
        'ExportarADEJOSToolStripMenuItem
        Me.ExportarADEJOSToolStripMenuItem.Name = "ExportarADEJOSToolStripMenuItem"
        Me.ExportarADEJOSToolStripMenuItem.Size = New System.Drawing.Size(388, 22)
        Me.ExportarADEJOSToolStripMenuItem.Text = "&Exportar a DEJOS"
        'ListadosMovimientosExportarSICOREToolStripMenuItem
        Me.ListadosMovimientosExportarSICOREToolStripMenuItem.Name = "ListadosMovimientosExportarSICOREToolStripMenuItem"
        Me.ListadosMovimientosExportarSICOREToolStripMenuItem.Size = New System.Drawing.Size(388, 22)
        Me.ListadosMovimientosExportarSICOREToolStripMenuItem.Text = "&Exportar a SICORE"
        'ToolStripSeparator53
        Me.ToolStripSeparator53.Name = "ToolStripSeparator53"
        Me.ToolStripSeparator53.Size = New System.Drawing.Size(385, 6)
        'ListadosRegimenLibroSueldosDigitalToolStripMenuItem2
        Me.ListadosRegimenLibroSueldosDigitalToolStripMenuItem2.Name = "ListadosRegimenLibroSueldosDigitalToolStripMenuItem2"
        Me.ListadosRegimenLibroSueldosDigitalToolStripMenuItem2.Size = New System.Drawing.Size(388, 22)
        Me.ListadosRegimenLibroSueldosDigitalToolStripMenuItem2.Text = "Régimen de Libro de Sueldos Digital"
        'ToolStripSeparator51
        Me.ToolStripSeparator51.Name = "ToolStripSeparator51"
        Me.ToolStripSeparator51.Size = New System.Drawing.Size(385, 6)
        'ListadosRegimenInformacion27260ToolStripMenuItem10
        Me.ListadosRegimenInformacion27260ToolStripMenuItem10.Name = "ListadosRegimenInformacion27260ToolStripMenuItem10"
        Me.ListadosRegimenInformacion27260ToolStripMenuItem10.Size = New System.Drawing.Size(388, 22)
        Me.ListadosRegimenInformacion27260ToolStripMenuItem10.Text = "Regimen de Información L27.260"
        'ListadosRegimenInformacion27260AnualToolStripMenuItem10
        Me.ListadosRegimenInformacion27260AnualToolStripMenuItem10.Name = "ListadosRegimenInformacion27260AnualToolStripMenuItem10"
        Me.ListadosRegimenInformacion27260AnualToolStripMenuItem10.Size = New System.Drawing.Size(388, 22)
        Me.ListadosRegimenInformacion27260AnualToolStripMenuItem10.Text = "Regimen de Información L27.260 Anual"
        'ToolStripSeparator7
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(385, 6)
        'ListadosExportarPadronRULToolStripMenuItem
        Me.ListadosExportarPadronRULToolStripMenuItem.Name = "ListadosExportarPadronRULToolStripMenuItem"
        Me.ListadosExportarPadronRULToolStripMenuItem.Size = New System.Drawing.Size(388, 22)
        Me.ListadosExportarPadronRULToolStripMenuItem.Text = "Exportar padron RUL"
        'ListadosExportarInformeABLToolStripMenuItem
        Me.ListadosExportarInformeABLToolStripMenuItem.Name = "ListadosExportarInformeABLToolStripMenuItem"
        Me.ListadosExportarInformeABLToolStripMenuItem.Size = New System.Drawing.Size(388, 22)
        Me.ListadosExportarInformeABLToolStripMenuItem.Text = "Exportar informe de ABL"
        'ContabilidadToolStripMenuItem
        Me.ContabilidadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MovimientosContabilidadNumerosDePlanillaToolStripMenuItem, Me.ExportarSistemaContableToolStripMenuItem, Me.ToolStripSeparator74, Me.ContabilidadTrimestreDigitalToolStripMenuItem})
        Me.ContabilidadToolStripMenuItem.Name = "ContabilidadToolStripMenuItem"
        Me.ContabilidadToolStripMenuItem.Size = New System.Drawing.Size(87, 20)
        Me.ContabilidadToolStripMenuItem.Text = "&Contabilidad"
        'MovimientosContabilidadNumerosDePlanillaToolStripMenuItem
        Me.MovimientosContabilidadNumerosDePlanillaToolStripMenuItem.Name = "MovimientosContabilidadNumerosDePlanillaToolStripMenuItem"
        Me.MovimientosContabilidadNumerosDePlanillaToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.MovimientosContabilidadNumerosDePlanillaToolStripMenuItem.Text = "Números de Planilla"
        'ExportarSistemaContableToolStripMenuItem
        Me.ExportarSistemaContableToolStripMenuItem.Name = "ExportarSistemaContableToolStripMenuItem"
        Me.ExportarSistemaContableToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.ExportarSistemaContableToolStripMenuItem.Text = "&Exportar a Sistema Contable"
        'ToolStripSeparator74
        Me.ToolStripSeparator74.Name = "ToolStripSeparator74"
        Me.ToolStripSeparator74.Size = New System.Drawing.Size(230, 6)
        'ContabilidadTrimestreDigitalToolStripMenuItem
        Me.ContabilidadTrimestreDigitalToolStripMenuItem.Name = "ContabilidadTrimestreDigitalToolStripMenuItem"
        Me.ContabilidadTrimestreDigitalToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.ContabilidadTrimestreDigitalToolStripMenuItem.Text = "Rendición trimestral TC digital"
        'SeguridadToolStripMenuItem
        Me.SeguridadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeguridadLoguinToolStripMenuItem, Me.SeguridadAdministraciónToolStripMenuItem})
        Me.SeguridadToolStripMenuItem.Name = "SeguridadToolStripMenuItem"
        Me.SeguridadToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.SeguridadToolStripMenuItem.Text = "Seguridad"
        'SeguridadLoguinToolStripMenuItem
        Me.SeguridadLoguinToolStripMenuItem.Name = "SeguridadLoguinToolStripMenuItem"
        Me.SeguridadLoguinToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.SeguridadLoguinToolStripMenuItem.Text = "Login"
        'SeguridadAdministraciónToolStripMenuItem
        Me.SeguridadAdministraciónToolStripMenuItem.Name = "SeguridadAdministraciónToolStripMenuItem"
        Me.SeguridadAdministraciónToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.SeguridadAdministraciónToolStripMenuItem.Text = "&Administración"
        'HerramientasToolStripMenuItem
        Me.HerramientasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator64, Me.SicronizarConCrossChexToolStripMenuItem, Me.ToolStripSeparator68, Me.ModificacionCodigoAreaToolStripMenuItem11, Me.ModificaciónDeNúmeroDeLegajoToolStripMenuItem, Me.ToolStripSeparator67, Me.HerramientasCambiarCodigoConceptoToolStripMenuItem11, Me.ToolStripSeparator42, Me.HerramientasMoverLiquidaciónToolStripMenuItem, Me.MoverReciboToolStripMenuItem9, Me.ToolStripSeparator72, Me.HerramientasExportarSoloR9ToolStripMenuItem10, Me.HerramientasAjustarSACParaComputarANRTToolStripMenuItem, Me.HerramientasAjustarSACParaExcluírLosConceptosNoRemunerativosToolStripMenuItem, Me.ToolStripMenuItem8, Me.ToolStripSeparator41, Me.HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem, Me.HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem, Me.ToolStripSeparator50, Me.ConsultaToolStripMenuItem, Me.ToolStripSeparator54, Me.HerramientasAsistentesAdicinoalEspecialToolStripMenuItem11, Me.HerramientasAsistenteConceptosNoRemunerativosToolStripMenuItem11, Me.AsistenteConceptosRetenciónJudicialPorAlimentosToolStripMenuItem, Me.AsistenteConceptosRetenciónJudicialPorEmbargosNoAlimentosToolStripMenuItem, Me.ToolStripSeparator66, Me.GananciasToolStripMenuItem, Me.ToolStripSeparator65, Me.OtrosToolStripMenuItem, Me.ToolStripSeparator63, Me.HerramientasImportarRESOL33ToolStripMenuItem, Me.GenerarTABLAPRESTADORESToolStripMenuItem, Me.ToolStripSeparator69, Me.CambiarAListaDeAcreditaciónFormato2021ToolStripMenuItem, Me.CambiarAListaDeAcreditaciónFormatoViejoToolStripMenuItem, Me.ToolStripSeparator73, Me.ActualizacionTablasGanancias092024ToolStripMenuItem})
        Me.HerramientasToolStripMenuItem.Name = "HerramientasToolStripMenuItem"
        Me.HerramientasToolStripMenuItem.Size = New System.Drawing.Size(90, 20)
        Me.HerramientasToolStripMenuItem.Text = "&Herramientas"
        'ToolStripSeparator64
        Me.ToolStripSeparator64.Name = "ToolStripSeparator64"
        Me.ToolStripSeparator64.Size = New System.Drawing.Size(426, 6)
        'SicronizarConCrossChexToolStripMenuItem
        Me.SicronizarConCrossChexToolStripMenuItem.Name = "SicronizarConCrossChexToolStripMenuItem"
        Me.SicronizarConCrossChexToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.SicronizarConCrossChexToolStripMenuItem.Text = "&Sicronizar con CrossChex"
        'ToolStripSeparator68
        Me.ToolStripSeparator68.Name = "ToolStripSeparator68"
        Me.ToolStripSeparator68.Size = New System.Drawing.Size(426, 6)
        'ModificacionCodigoAreaToolStripMenuItem11
        Me.ModificacionCodigoAreaToolStripMenuItem11.Name = "ModificacionCodigoAreaToolStripMenuItem11"
        Me.ModificacionCodigoAreaToolStripMenuItem11.Size = New System.Drawing.Size(429, 22)
        Me.ModificacionCodigoAreaToolStripMenuItem11.Text = "Modificación de código de area"
        'ModificaciónDeNúmeroDeLegajoToolStripMenuItem
        Me.ModificaciónDeNúmeroDeLegajoToolStripMenuItem.Name = "ModificaciónDeNúmeroDeLegajoToolStripMenuItem"
        Me.ModificaciónDeNúmeroDeLegajoToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.ModificaciónDeNúmeroDeLegajoToolStripMenuItem.Text = "Modificación de Número de legajo"
        'ToolStripSeparator67
        Me.ToolStripSeparator67.Name = "ToolStripSeparator67"
        Me.ToolStripSeparator67.Size = New System.Drawing.Size(426, 6)
        'HerramientasCambiarCodigoConceptoToolStripMenuItem11
        Me.HerramientasCambiarCodigoConceptoToolStripMenuItem11.Name = "HerramientasCambiarCodigoConceptoToolStripMenuItem11"
        Me.HerramientasCambiarCodigoConceptoToolStripMenuItem11.Size = New System.Drawing.Size(429, 22)
        Me.HerramientasCambiarCodigoConceptoToolStripMenuItem11.Text = "Cambiar el código de concepto"
        'ToolStripSeparator42
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        Me.ToolStripSeparator42.Size = New System.Drawing.Size(426, 6)
        'HerramientasMoverLiquidaciónToolStripMenuItem
        Me.HerramientasMoverLiquidaciónToolStripMenuItem.Name = "HerramientasMoverLiquidaciónToolStripMenuItem"
        Me.HerramientasMoverLiquidaciónToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.HerramientasMoverLiquidaciónToolStripMenuItem.Text = "&Mover liquidación - todos los recibos"
        'MoverReciboToolStripMenuItem9
        Me.MoverReciboToolStripMenuItem9.Name = "MoverReciboToolStripMenuItem9"
        Me.MoverReciboToolStripMenuItem9.Size = New System.Drawing.Size(429, 22)
        Me.MoverReciboToolStripMenuItem9.Text = "Mover liquidación - por recibo"
        'ToolStripSeparator72
        Me.ToolStripSeparator72.Name = "ToolStripSeparator72"
        Me.ToolStripSeparator72.Size = New System.Drawing.Size(426, 6)
        'HerramientasExportarSoloR9ToolStripMenuItem10
        Me.HerramientasExportarSoloR9ToolStripMenuItem10.Name = "HerramientasExportarSoloR9ToolStripMenuItem10"
        Me.HerramientasExportarSoloR9ToolStripMenuItem10.Size = New System.Drawing.Size(429, 22)
        Me.HerramientasExportarSoloR9ToolStripMenuItem10.Text = "&Declarar sólo remuneración 9 (únicamente municipios)"
        'HerramientasAjustarSACParaComputarANRTToolStripMenuItem
        Me.HerramientasAjustarSACParaComputarANRTToolStripMenuItem.Name = "HerramientasAjustarSACParaComputarANRTToolStripMenuItem"
        Me.HerramientasAjustarSACParaComputarANRTToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.HerramientasAjustarSACParaComputarANRTToolStripMenuItem.Text = "&Ajustar SAC para computar ANRT"
        'HerramientasAjustarSACParaExcluírLosConceptosNoRemunerativosToolStripMenuItem
        Me.HerramientasAjustarSACParaExcluírLosConceptosNoRemunerativosToolStripMenuItem.Name = "HerramientasAjustarSACParaExcluírLosConceptosNoRemunerativosToolStripMenuItem"
        Me.HerramientasAjustarSACParaExcluírLosConceptosNoRemunerativosToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.HerramientasAjustarSACParaExcluírLosConceptosNoRemunerativosToolStripMenuItem.Text = "&Ajustar SAC para excluír los conceptos No remunerativos"
        'ToolStripMenuItem8
        Me.ToolStripMenuItem8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HerramientasFijarLaCondiciónSeguroColectivoDeVidaParaTodoElPadrónToolStripMenuItem, Me.HerramientasRevertirElProcesoDeFijarSCVOToolStripMenuItem, Me.CambiarCódigoDeActividadDeCadaEmpleadoC905ToolStripMenuItem, Me.CambiarCódigoDeActividadDeCadaEmpleadoC906ToolStripMenuItem})
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(429, 22)
        Me.ToolStripMenuItem8.Text = "&SIAp"
        'HerramientasFijarLaCondiciónSeguroColectivoDeVidaParaTodoElPadrónToolStripMenuItem
        Me.HerramientasFijarLaCondiciónSeguroColectivoDeVidaParaTodoElPadrónToolStripMenuItem.Name = "HerramientasFijarLaCondiciónSeguroColectivoDeVidaParaTodoElPadrónToolStripMenuItem"
        Me.HerramientasFijarLaCondiciónSeguroColectivoDeVidaParaTodoElPadrónToolStripMenuItem.Size = New System.Drawing.Size(510, 22)
        Me.HerramientasFijarLaCondiciónSeguroColectivoDeVidaParaTodoElPadrónToolStripMenuItem.Text = "&Fijar la condición Seguro Colectivo de Vida Obligatorio (SCVO) para todo el padró" &
    "n"
        'HerramientasRevertirElProcesoDeFijarSCVOToolStripMenuItem
        Me.HerramientasRevertirElProcesoDeFijarSCVOToolStripMenuItem.Name = "HerramientasRevertirElProcesoDeFijarSCVOToolStripMenuItem"
        Me.HerramientasRevertirElProcesoDeFijarSCVOToolStripMenuItem.Size = New System.Drawing.Size(510, 22)
        Me.HerramientasRevertirElProcesoDeFijarSCVOToolStripMenuItem.Text = "Revertir el proceso de fijar SCVO"
        'CambiarCódigoDeActividadDeCadaEmpleadoC905ToolStripMenuItem
        Me.CambiarCódigoDeActividadDeCadaEmpleadoC905ToolStripMenuItem.Name = "CambiarCódigoDeActividadDeCadaEmpleadoC905ToolStripMenuItem"
        Me.CambiarCódigoDeActividadDeCadaEmpleadoC905ToolStripMenuItem.Size = New System.Drawing.Size(510, 22)
        Me.CambiarCódigoDeActividadDeCadaEmpleadoC905ToolStripMenuItem.Text = "&Cambiar código de actividad de cada empleado (C-905 - SIN ART)"
        'CambiarCódigoDeActividadDeCadaEmpleadoC906ToolStripMenuItem
        Me.CambiarCódigoDeActividadDeCadaEmpleadoC906ToolStripMenuItem.Name = "CambiarCódigoDeActividadDeCadaEmpleadoC906ToolStripMenuItem"
        Me.CambiarCódigoDeActividadDeCadaEmpleadoC906ToolStripMenuItem.Size = New System.Drawing.Size(510, 22)
        Me.CambiarCódigoDeActividadDeCadaEmpleadoC906ToolStripMenuItem.Text = "&Cambiar código de actividad de cada empleado (C-906 CON ART)"
        'ToolStripSeparator41
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        Me.ToolStripSeparator41.Size = New System.Drawing.Size(426, 6)
        'HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem
        Me.HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem.Name = "HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem"
        Me.HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem.Text = "Establecer Remuneración 9 en conceptos no remunerativos"
        'HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem
        Me.HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem.Name = "HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem"
        Me.HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem.Text = "Revertir establecer Remuneración 9 en conceptos no remunerativos"
        'ToolStripSeparator50
        Me.ToolStripSeparator50.Name = "ToolStripSeparator50"
        Me.ToolStripSeparator50.Size = New System.Drawing.Size(426, 6)
        'ConsultaToolStripMenuItem
        Me.ConsultaToolStripMenuItem.Name = "ConsultaToolStripMenuItem"
        Me.ConsultaToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.ConsultaToolStripMenuItem.Text = "&Consultas"
        'ToolStripSeparator54
        Me.ToolStripSeparator54.Name = "ToolStripSeparator54"
        Me.ToolStripSeparator54.Size = New System.Drawing.Size(426, 6)
        'HerramientasAsistentesAdicinoalEspecialToolStripMenuItem11
        Me.HerramientasAsistentesAdicinoalEspecialToolStripMenuItem11.Name = "HerramientasAsistentesAdicinoalEspecialToolStripMenuItem11"
        Me.HerramientasAsistentesAdicinoalEspecialToolStripMenuItem11.Size = New System.Drawing.Size(429, 22)
        Me.HerramientasAsistentesAdicinoalEspecialToolStripMenuItem11.Text = "&Asistente para adicionales especiales"
        'HerramientasAsistenteConceptosNoRemunerativosToolStripMenuItem11
        Me.HerramientasAsistenteConceptosNoRemunerativosToolStripMenuItem11.Name = "HerramientasAsistenteConceptosNoRemunerativosToolStripMenuItem11"
        Me.HerramientasAsistenteConceptosNoRemunerativosToolStripMenuItem11.Size = New System.Drawing.Size(429, 22)
        Me.HerramientasAsistenteConceptosNoRemunerativosToolStripMenuItem11.Text = "&Asistente para concepos no remunerativo"
        'AsistenteConceptosRetenciónJudicialPorAlimentosToolStripMenuItem
        Me.AsistenteConceptosRetenciónJudicialPorAlimentosToolStripMenuItem.Name = "AsistenteConceptosRetenciónJudicialPorAlimentosToolStripMenuItem"
        Me.AsistenteConceptosRetenciónJudicialPorAlimentosToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.AsistenteConceptosRetenciónJudicialPorAlimentosToolStripMenuItem.Text = "&Asistente conceptos retención judicial por alimentos"
        'AsistenteConceptosRetenciónJudicialPorEmbargosNoAlimentosToolStripMenuItem
        Me.AsistenteConceptosRetenciónJudicialPorEmbargosNoAlimentosToolStripMenuItem.Name = "AsistenteConceptosRetenciónJudicialPorEmbargosNoAlimentosToolStripMenuItem"
        Me.AsistenteConceptosRetenciónJudicialPorEmbargosNoAlimentosToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.AsistenteConceptosRetenciónJudicialPorEmbargosNoAlimentosToolStripMenuItem.Text = "&Asistente conceptos retención judicial sobre ejecutivo"
        'ToolStripSeparator66
        Me.ToolStripSeparator66.Name = "ToolStripSeparator66"
        Me.ToolStripSeparator66.Size = New System.Drawing.Size(426, 6)
        'GananciasToolStripMenuItem
        Me.GananciasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportarTABLARGDEDUC202308XLSXToolStripMenuItem, Me.ImportarTABLARGDEDUC202305XLSXToolStripMenuItem, Me.ImportarTABLA_RG_DEDU_2023_01ToolStripMenuItem11, Me.HerramientasGananciasImportarTABLA_RG_5206_2022_11ToolStripMenuItem, Me.HerramientasGananciasImportarTABLA_RG_5206_2022_06ToolStripMenuItem, Me.HerramientasGananciasImportarTABLA_RG_5206_2022_01ToolStripMenuItem, Me.ImportarTablaRG5008ToolStripMenuItem, Me.ImportarTABLARG5076XLSXToolStripMenuItem})
        Me.GananciasToolStripMenuItem.Name = "GananciasToolStripMenuItem"
        Me.GananciasToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.GananciasToolStripMenuItem.Text = "&Ganancias"
        'ImportarTABLARGDEDUC202308XLSXToolStripMenuItem
        Me.ImportarTABLARGDEDUC202308XLSXToolStripMenuItem.Name = "ImportarTABLARGDEDUC202308XLSXToolStripMenuItem"
        Me.ImportarTABLARGDEDUC202308XLSXToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.ImportarTABLARGDEDUC202308XLSXToolStripMenuItem.Text = "Importar TABLA RG_DEDUC_2023_08"
        'ImportarTABLARGDEDUC202305XLSXToolStripMenuItem
        Me.ImportarTABLARGDEDUC202305XLSXToolStripMenuItem.Name = "ImportarTABLARGDEDUC202305XLSXToolStripMenuItem"
        Me.ImportarTABLARGDEDUC202305XLSXToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.ImportarTABLARGDEDUC202305XLSXToolStripMenuItem.Text = "Importar TABLA RG_DEDUC_2023_05.XLSX"
        'ImportarTABLA_RG_DEDU_2023_01ToolStripMenuItem11
        Me.ImportarTABLA_RG_DEDU_2023_01ToolStripMenuItem11.Name = "ImportarTABLA_RG_DEDU_2023_01ToolStripMenuItem11"
        Me.ImportarTABLA_RG_DEDU_2023_01ToolStripMenuItem11.Size = New System.Drawing.Size(294, 22)
        Me.ImportarTABLA_RG_DEDU_2023_01ToolStripMenuItem11.Text = "Importar TABLA_RG_DEDU_2023_01.XLSX"
        'HerramientasGananciasImportarTABLA_RG_5206_2022_11ToolStripMenuItem
        Me.HerramientasGananciasImportarTABLA_RG_5206_2022_11ToolStripMenuItem.Name = "HerramientasGananciasImportarTABLA_RG_5206_2022_11ToolStripMenuItem"
        Me.HerramientasGananciasImportarTABLA_RG_5206_2022_11ToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.HerramientasGananciasImportarTABLA_RG_5206_2022_11ToolStripMenuItem.Text = "Importar TABLA_RG_5206_2022_11. xlsx"
        'HerramientasGananciasImportarTABLA_RG_5206_2022_06ToolStripMenuItem
        Me.HerramientasGananciasImportarTABLA_RG_5206_2022_06ToolStripMenuItem.Name = "HerramientasGananciasImportarTABLA_RG_5206_2022_06ToolStripMenuItem"
        Me.HerramientasGananciasImportarTABLA_RG_5206_2022_06ToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.HerramientasGananciasImportarTABLA_RG_5206_2022_06ToolStripMenuItem.Text = "Importar TABLA_RG_5206_2022_06.xlsx"
        'HerramientasGananciasImportarTABLA_RG_5206_2022_01ToolStripMenuItem
        Me.HerramientasGananciasImportarTABLA_RG_5206_2022_01ToolStripMenuItem.Name = "HerramientasGananciasImportarTABLA_RG_5206_2022_01ToolStripMenuItem"
        Me.HerramientasGananciasImportarTABLA_RG_5206_2022_01ToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.HerramientasGananciasImportarTABLA_RG_5206_2022_01ToolStripMenuItem.Text = "Importar TABLA_RG_5076_2022_01.xlsx"
        'ImportarTablaRG5008ToolStripMenuItem
        Me.ImportarTablaRG5008ToolStripMenuItem.Name = "ImportarTablaRG5008ToolStripMenuItem"
        Me.ImportarTablaRG5008ToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.ImportarTablaRG5008ToolStripMenuItem.Text = "Importar TABLA RG 5008.XLSX"
        'ImportarTABLARG5076XLSXToolStripMenuItem
        Me.ImportarTABLARG5076XLSXToolStripMenuItem.Name = "ImportarTABLARG5076XLSXToolStripMenuItem"
        Me.ImportarTABLARG5076XLSXToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.ImportarTABLARG5076XLSXToolStripMenuItem.Text = "Importar TABLA RG 5076.XLSX"
        'ToolStripSeparator65
        Me.ToolStripSeparator65.Name = "ToolStripSeparator65"
        Me.ToolStripSeparator65.Size = New System.Drawing.Size(426, 6)
        'OtrosToolStripMenuItem
        Me.OtrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NúmeroLicenciaValriZaToolStripMenuItem})
        Me.OtrosToolStripMenuItem.Name = "OtrosToolStripMenuItem"
        Me.OtrosToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.OtrosToolStripMenuItem.Text = "Otros"
        'NúmeroLicenciaValriZaToolStripMenuItem
        Me.NúmeroLicenciaValriZaToolStripMenuItem.Name = "NúmeroLicenciaValriZaToolStripMenuItem"
        Me.NúmeroLicenciaValriZaToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.NúmeroLicenciaValriZaToolStripMenuItem.Text = "Número licencia villa ejemplo"
        'ToolStripSeparator63
        Me.ToolStripSeparator63.Name = "ToolStripSeparator63"
        Me.ToolStripSeparator63.Size = New System.Drawing.Size(426, 6)
        'HerramientasImportarRESOL33ToolStripMenuItem
        Me.HerramientasImportarRESOL33ToolStripMenuItem.Name = "HerramientasImportarRESOL33ToolStripMenuItem"
        Me.HerramientasImportarRESOL33ToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.HerramientasImportarRESOL33ToolStripMenuItem.Text = "&Importar RESOL33"
        'GenerarTABLAPRESTADORESToolStripMenuItem
        Me.GenerarTABLAPRESTADORESToolStripMenuItem.Name = "GenerarTABLAPRESTADORESToolStripMenuItem"
        Me.GenerarTABLAPRESTADORESToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.GenerarTABLAPRESTADORESToolStripMenuItem.Text = "Generar TABLA_PRESTADORES"
        'ToolStripSeparator69
        Me.ToolStripSeparator69.Name = "ToolStripSeparator69"
        Me.ToolStripSeparator69.Size = New System.Drawing.Size(426, 6)
        'CambiarAListaDeAcreditaciónFormato2021ToolStripMenuItem
        Me.CambiarAListaDeAcreditaciónFormato2021ToolStripMenuItem.Name = "CambiarAListaDeAcreditaciónFormato2021ToolStripMenuItem"
        Me.CambiarAListaDeAcreditaciónFormato2021ToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.CambiarAListaDeAcreditaciónFormato2021ToolStripMenuItem.Text = "&Cambiar a lista de acreditación formato 2021"
        'CambiarAListaDeAcreditaciónFormatoViejoToolStripMenuItem
        Me.CambiarAListaDeAcreditaciónFormatoViejoToolStripMenuItem.Name = "CambiarAListaDeAcreditaciónFormatoViejoToolStripMenuItem"
        Me.CambiarAListaDeAcreditaciónFormatoViejoToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.CambiarAListaDeAcreditaciónFormatoViejoToolStripMenuItem.Text = "&Cambiar a lista de acreditación formato viejo"
        'ToolStripSeparator73
        Me.ToolStripSeparator73.Name = "ToolStripSeparator73"
        Me.ToolStripSeparator73.Size = New System.Drawing.Size(426, 6)
        'ActualizacionTablasGanancias092024ToolStripMenuItem
        Me.ActualizacionTablasGanancias092024ToolStripMenuItem.Name = "ActualizacionTablasGanancias092024ToolStripMenuItem"
        Me.ActualizacionTablasGanancias092024ToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.ActualizacionTablasGanancias092024ToolStripMenuItem.Text = "Actualizacion tablas Ganancias 09/2024"
        'AyudaToolStripMenuItem
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AyudaLicenciaToolStripMenuItem, Me.ToolStripSeparator49, Me.ServidorSQLServerToolStripMenuItem, Me.ToolStripSeparator39, Me.AyudaEventosDelSistemaToolStripMenuItem, Me.MelriliaWebServiceVersionToolStripMenuItem, Me.ToolStripSeparator45, Me.DescargarActualizaciónDelSistemaToolStripMenuItem})
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.AyudaToolStripMenuItem.Text = "&Ayuda"
        'AyudaLicenciaToolStripMenuItem
        Me.AyudaLicenciaToolStripMenuItem.Name = "AyudaLicenciaToolStripMenuItem"
        Me.AyudaLicenciaToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.AyudaLicenciaToolStripMenuItem.Text = "&Licencia"
        'ToolStripSeparator49
        Me.ToolStripSeparator49.Name = "ToolStripSeparator49"
        Me.ToolStripSeparator49.Size = New System.Drawing.Size(258, 6)
        'ServidorSQLServerToolStripMenuItem
        Me.ServidorSQLServerToolStripMenuItem.Name = "ServidorSQLServerToolStripMenuItem"
        Me.ServidorSQLServerToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.ServidorSQLServerToolStripMenuItem.Text = "&Servidor SQL Server"
        'ToolStripSeparator39
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        Me.ToolStripSeparator39.Size = New System.Drawing.Size(258, 6)
        'AyudaEventosDelSistemaToolStripMenuItem
        Me.AyudaEventosDelSistemaToolStripMenuItem.Name = "AyudaEventosDelSistemaToolStripMenuItem"
        Me.AyudaEventosDelSistemaToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.AyudaEventosDelSistemaToolStripMenuItem.Text = "&Eventos del Sistema"
        'MelriliaWebServiceVersionToolStripMenuItem
        Me.MelriliaWebServiceVersionToolStripMenuItem.Name = "MelriliaWebServiceVersionToolStripMenuItem"
        Me.MelriliaWebServiceVersionToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.MelriliaWebServiceVersionToolStripMenuItem.Text = "&Melrilia Web Service (Version)"
        'ToolStripSeparator45
        Me.ToolStripSeparator45.Name = "ToolStripSeparator45"
        Me.ToolStripSeparator45.Size = New System.Drawing.Size(258, 6)
        'DescargarActualizaciónDelSistemaToolStripMenuItem
        Me.DescargarActualizaciónDelSistemaToolStripMenuItem.Name = "DescargarActualizaciónDelSistemaToolStripMenuItem"
        Me.DescargarActualizaciónDelSistemaToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.DescargarActualizaciónDelSistemaToolStripMenuItem.Text = "Descargar actualización del Sistema"
        'LiquidacionToolStrip
        Me.LiquidacionToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.LiquidacionToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivosConceptosToolStripButton, Me.ToolStripSeparator36, Me.LegajosToolStripButton, Me.ToolStripSeparator9, Me.LiquidacionesToolStripButton, Me.ToolStripSeparator10, Me.ConceptosFijosToolStripButton, Me.ToolStripSeparator35, Me.ConceptosVariablesToolStripButton, Me.ToolStripSeparator8, Me.LiquidarToolStripButton, Me.ToolStripSeparator34, Me.LiquidacionGlobalToolStripButton, Me.ToolStripSeparator58, Me.PathDatosToolStripButton1})
        Me.LiquidacionToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.LiquidacionToolStrip.Name = "LiquidacionToolStrip"
        Me.LiquidacionToolStrip.Size = New System.Drawing.Size(1016, 27)
        Me.LiquidacionToolStrip.TabIndex = 2
        Me.LiquidacionToolStrip.Text = "Liquidación"
        'ArchivosConceptosToolStripButton
        Me.ArchivosConceptosToolStripButton.Image = CType(resources.GetObject("ArchivosConceptosToolStripButton.Image"), System.Drawing.Image)
        Me.ArchivosConceptosToolStripButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ArchivosConceptosToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ArchivosConceptosToolStripButton.Name = "ArchivosConceptosToolStripButton"
        Me.ArchivosConceptosToolStripButton.Size = New System.Drawing.Size(88, 24)
        Me.ArchivosConceptosToolStripButton.Text = "Conceptos"
        Me.ArchivosConceptosToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ToolStripSeparator36
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(6, 27)
        'LegajosToolStripButton
        Me.LegajosToolStripButton.Image = CType(resources.GetObject("LegajosToolStripButton.Image"), System.Drawing.Image)
        Me.LegajosToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LegajosToolStripButton.Name = "LegajosToolStripButton"
        Me.LegajosToolStripButton.Size = New System.Drawing.Size(71, 24)
        Me.LegajosToolStripButton.Text = "Legajos"
        'ToolStripSeparator9
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 27)
        'LiquidacionesToolStripButton
        Me.LiquidacionesToolStripButton.Image = CType(resources.GetObject("LiquidacionesToolStripButton.Image"), System.Drawing.Image)
        Me.LiquidacionesToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LiquidacionesToolStripButton.Name = "LiquidacionesToolStripButton"
        Me.LiquidacionesToolStripButton.Size = New System.Drawing.Size(104, 24)
        Me.LiquidacionesToolStripButton.Text = "Liquidaciones"
        'ToolStripSeparator10
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 27)
        'ConceptosFijosToolStripButton
        Me.ConceptosFijosToolStripButton.Image = CType(resources.GetObject("ConceptosFijosToolStripButton.Image"), System.Drawing.Image)
        Me.ConceptosFijosToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConceptosFijosToolStripButton.Name = "ConceptosFijosToolStripButton"
        Me.ConceptosFijosToolStripButton.Size = New System.Drawing.Size(113, 24)
        Me.ConceptosFijosToolStripButton.Text = "Conceptos fijos"
        'ToolStripSeparator35
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(6, 27)
        'ConceptosVariablesToolStripButton
        Me.ConceptosVariablesToolStripButton.Image = CType(resources.GetObject("ConceptosVariablesToolStripButton.Image"), System.Drawing.Image)
        Me.ConceptosVariablesToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConceptosVariablesToolStripButton.Name = "ConceptosVariablesToolStripButton"
        Me.ConceptosVariablesToolStripButton.Size = New System.Drawing.Size(137, 24)
        Me.ConceptosVariablesToolStripButton.Text = "Conceptos variables"
        'ToolStripSeparator8
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 27)
        'LiquidarToolStripButton
        Me.LiquidarToolStripButton.Image = CType(resources.GetObject("LiquidarToolStripButton.Image"), System.Drawing.Image)
        Me.LiquidarToolStripButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LiquidarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LiquidarToolStripButton.Name = "LiquidarToolStripButton"
        Me.LiquidarToolStripButton.Size = New System.Drawing.Size(74, 24)
        Me.LiquidarToolStripButton.Text = "&Liquidar"
        'ToolStripSeparator34
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(6, 27)
        'LiquidacionGlobalToolStripButton
        Me.LiquidacionGlobalToolStripButton.Image = CType(resources.GetObject("LiquidacionGlobalToolStripButton.Image"), System.Drawing.Image)
        Me.LiquidacionGlobalToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LiquidacionGlobalToolStripButton.Name = "LiquidacionGlobalToolStripButton"
        Me.LiquidacionGlobalToolStripButton.Size = New System.Drawing.Size(129, 24)
        Me.LiquidacionGlobalToolStripButton.Text = "Liquidación global"
        Me.LiquidacionGlobalToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ToolStripSeparator58
        Me.ToolStripSeparator58.Name = "ToolStripSeparator58"
        Me.ToolStripSeparator58.Size = New System.Drawing.Size(6, 27)
        'PathDatosToolStripButton1
        Me.PathDatosToolStripButton1.Image = My.Resources.Resources.folder_view
        Me.PathDatosToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PathDatosToolStripButton1.Name = "PathDatosToolStripButton1"
        Me.PathDatosToolStripButton1.Size = New System.Drawing.Size(116, 24)
        Me.PathDatosToolStripButton1.Text = "Carpeta Sueldos"
        Me.PathDatosToolStripButton1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'StatusStrip1
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FechaToolStripStatusLabel, Me.ConnectionStringToolStripStatusLabel2, Me.UsuarioToolStripStatusLabel, Me.PeriodoToolStripStatusLabel, Me.GrupoToolStripStatusLabel, Me.EmpresaToolStripStatusLabel, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 667)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1016, 29)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip"
        'FechaToolStripStatusLabel
        Me.FechaToolStripStatusLabel.AutoSize = False
        Me.FechaToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.FechaToolStripStatusLabel.Name = "FechaToolStripStatusLabel"
        Me.FechaToolStripStatusLabel.Size = New System.Drawing.Size(69, 24)
        Me.FechaToolStripStatusLabel.Text = "19/08/2011"
        Me.FechaToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ConnectionStringToolStripStatusLabel2
        Me.ConnectionStringToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ConnectionStringToolStripStatusLabel2.Name = "ConnectionStringToolStripStatusLabel2"
        Me.ConnectionStringToolStripStatusLabel2.Size = New System.Drawing.Size(26, 24)
        Me.ConnectionStringToolStripStatusLabel2.Text = "     "
        Me.ConnectionStringToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'UsuarioToolStripStatusLabel
        Me.UsuarioToolStripStatusLabel.AutoSize = False
        Me.UsuarioToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.UsuarioToolStripStatusLabel.Name = "UsuarioToolStripStatusLabel"
        Me.UsuarioToolStripStatusLabel.Size = New System.Drawing.Size(120, 24)
        Me.UsuarioToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'PeriodoToolStripStatusLabel
        Me.PeriodoToolStripStatusLabel.AutoSize = False
        Me.PeriodoToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.PeriodoToolStripStatusLabel.Name = "PeriodoToolStripStatusLabel"
        Me.PeriodoToolStripStatusLabel.Size = New System.Drawing.Size(160, 24)
        Me.PeriodoToolStripStatusLabel.Text = "2012/01-1-ENERO 2012"
        Me.PeriodoToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'GrupoToolStripStatusLabel
        Me.GrupoToolStripStatusLabel.AutoSize = False
        Me.GrupoToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.GrupoToolStripStatusLabel.Name = "GrupoToolStripStatusLabel"
        Me.GrupoToolStripStatusLabel.Size = New System.Drawing.Size(130, 24)
        Me.GrupoToolStripStatusLabel.Text = "ACTIVOS"
        Me.GrupoToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'EmpresaToolStripStatusLabel
        Me.EmpresaToolStripStatusLabel.AutoSize = False
        Me.EmpresaToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.EmpresaToolStripStatusLabel.Name = "EmpresaToolStripStatusLabel"
        Me.EmpresaToolStripStatusLabel.Size = New System.Drawing.Size(220, 24)
        Me.EmpresaToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ToolStripStatusLabel1
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(283, 19)
        Me.ToolStripStatusLabel1.Text = "Ing. en Sistemas Juan B. Gomez p/Estudio Gomez"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'frmMenu
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 696)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.LiquidacionToolStrip)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMenu"
        Me.Text = "Sueldos y Jornales Municipal"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.LiquidacionToolStrip.ResumeLayout(False)
        Me.LiquidacionToolStrip.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
