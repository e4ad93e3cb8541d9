Option Strict On
Option Explicit On

Namespace Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Web.Application.StronglyTypedResourceProxyBuilder", "9.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class TituloPaginas

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Resources.TituloPaginas", Global.System.Reflection.Assembly.Load("App_GlobalResources"))
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Caracterizacion() As String
            Get
                Return ResourceManager.GetString("Caracterizacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ControlesXAmenaza() As String
            Get
                Return ResourceManager.GetString("ControlesXAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ControlesXAmenazayEscenario() As String
            Get
                Return ResourceManager.GetString("ControlesXAmenazayEscenario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CostosPersonal() As String
            Get
                Return ResourceManager.GetString("CostosPersonal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InformeDetalladoControlInterno() As String
            Get
                Return ResourceManager.GetString("InformeDetalladoControlInterno", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InformeDetalladoPorSitioAmenaza() As String
            Get
                Return ResourceManager.GetString("InformeDetalladoPorSitioAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InformeEjecutivoControlInterno() As String
            Get
                Return ResourceManager.GetString("InformeEjecutivoControlInterno", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MemoaudEtapaUno() As String
            Get
                Return ResourceManager.GetString("MemoaudEtapaUno", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property mnEstudio() As String
            Get
                Return ResourceManager.GetString("mnEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property mnPendiente() As String
            Get
                Return ResourceManager.GetString("mnPendiente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property mnTerminado() As String
            Get
                Return ResourceManager.GetString("mnTerminado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property objetivosElegibles() As String
            Get
                Return ResourceManager.GetString("objetivosElegibles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OtrosRecursos() As String
            Get
                Return ResourceManager.GetString("OtrosRecursos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ProgramaTrabajo() As String
            Get
                Return ResourceManager.GetString("ProgramaTrabajo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReferenciasContenidoArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("ReferenciasContenidoArchivoPermanente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReporteEvaluacionControles() As String
            Get
                Return ResourceManager.GetString("ReporteEvaluacionControles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReporteSAPEarea() As String
            Get
                Return ResourceManager.GetString("ReporteSAPEarea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReporteSAPECategoria() As String
            Get
                Return ResourceManager.GetString("ReporteSAPECategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReporteSAPEescenario() As String
            Get
                Return ResourceManager.GetString("ReporteSAPEescenario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReqArchivoPermanenteSeleccionado() As String
            Get
                Return ResourceManager.GetString("ReqArchivoPermanenteSeleccionado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAccion() As String
            Get
                Return ResourceManager.GetString("TitAccion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAccionMejMonAnterior() As String
            Get
                Return ResourceManager.GetString("TitAccionMejMonAnterior", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitActividadCritica() As String
            Get
                Return ResourceManager.GetString("TitActividadCritica", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitActivos() As String
            Get
                Return ResourceManager.GetString("TitActivos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAdministrarEmpresa() As String
            Get
                Return ResourceManager.GetString("TitAdministrarEmpresa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAgentes() As String
            Get
                Return ResourceManager.GetString("TitAgentes", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAlcanceAuditoria() As String
            Get
                Return ResourceManager.GetString("TitAlcanceAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAlcanceControles() As String
            Get
                Return ResourceManager.GetString("TitAlcanceControles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAlcanceControlesAreas() As String
            Get
                Return ResourceManager.GetString("TitAlcanceControlesAreas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAlcanceControlesEscenarios() As String
            Get
                Return ResourceManager.GetString("TitAlcanceControlesEscenarios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAlcanceControlesEstudio() As String
            Get
                Return ResourceManager.GetString("TitAlcanceControlesEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAmenazas() As String
            Get
                Return ResourceManager.GetString("TitAmenazas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAmenazasSegmentos() As String
            Get
                Return ResourceManager.GetString("TitAmenazasSegmentos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAmenazasSinControles() As String
            Get
                Return ResourceManager.GetString("TitAmenazasSinControles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAnalisisCostoBeneficioControles() As String
            Get
                Return ResourceManager.GetString("TitAnalisisCostoBeneficioControles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAnalisisCostoEfectividadControles() As String
            Get
                Return ResourceManager.GetString("TitAnalisisCostoEfectividadControles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAnalisisEvento() As String
            Get
                Return ResourceManager.GetString("TitAnalisisEvento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAnalisisEventoParteDos() As String
            Get
                Return ResourceManager.GetString("TitAnalisisEventoParteDos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAnalisisEventoParteUno() As String
            Get
                Return ResourceManager.GetString("TitAnalisisEventoParteUno", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAnalisisHallazgos() As String
            Get
                Return ResourceManager.GetString("TitAnalisisHallazgos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAnalisisIncumplimientos() As String
            Get
                Return ResourceManager.GetString("TitAnalisisIncumplimientos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAreas() As String
            Get
                Return ResourceManager.GetString("TitAreas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAreasDeAuditoria() As String
            Get
                Return ResourceManager.GetString("TitAreasDeAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAsignarPesos() As String
            Get
                Return ResourceManager.GetString("TitAsignarPesos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAsignarResponsabilidades() As String
            Get
                Return ResourceManager.GetString("TitAsignarResponsabilidades", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAuditoria() As String
            Get
                Return ResourceManager.GetString("TitAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitAvanceporAuditorTotal() As String
            Get
                Return ResourceManager.GetString("TitAvanceporAuditorTotal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCambioBD() As String
            Get
                Return ResourceManager.GetString("TitCambioBD", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCaracterizacionAplicacion() As String
            Get
                Return ResourceManager.GetString("TitCaracterizacionAplicacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCaracterizacionProceso() As String
            Get
                Return ResourceManager.GetString("TitCaracterizacionProceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCargarDatos() As String
            Get
                Return ResourceManager.GetString("TitCargarDatos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCargos() As String
            Get
                Return ResourceManager.GetString("TitCargos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCartaEntrega() As String
            Get
                Return ResourceManager.GetString("TitCartaEntrega", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCategorias() As String
            Get
                Return ResourceManager.GetString("TitCategorias", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCategoriasEstudio() As String
            Get
                Return ResourceManager.GetString("TitCategoriasEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCifrasCriticas() As String
            Get
                Return ResourceManager.GetString("TitCifrasCriticas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCodigCargaMasimaRERO() As String
            Get
                Return ResourceManager.GetString("TitCodigCargaMasimaRERO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitComunicacionResultados() As String
            Get
                Return ResourceManager.GetString("TitComunicacionResultados", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitConfiguracion() As String
            Get
                Return ResourceManager.GetString("TitConfiguracion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitConfiguracionFuncionarios() As String
            Get
                Return ResourceManager.GetString("TitConfiguracionFuncionarios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitConsolidadoPerfilRiesgo() As String
            Get
                Return ResourceManager.GetString("TitConsolidadoPerfilRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitConsolidadoReportes() As String
            Get
                Return ResourceManager.GetString("TitConsolidadoReportes", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitControles() As String
            Get
                Return ResourceManager.GetString("TitControles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitControTiempoporAuditor() As String
            Get
                Return ResourceManager.GetString("TitControTiempoporAuditor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitControTiempoporEtapa() As String
            Get
                Return ResourceManager.GetString("TitControTiempoporEtapa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCostoControles() As String
            Get
                Return ResourceManager.GetString("TitCostoControles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCostoPersonal() As String
            Get
                Return ResourceManager.GetString("TitCostoPersonal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCriteriosCobit() As String
            Get
                Return ResourceManager.GetString("TitCriteriosCobit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCronogramaGeneral() As String
            Get
                Return ResourceManager.GetString("TitCronogramaGeneral", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCuentaPuc() As String
            Get
                Return ResourceManager.GetString("TitCuentaPuc", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCumplControlesAmenaza() As String
            Get
                Return ResourceManager.GetString("TitCumplControlesAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCumplControlesArea() As String
            Get
                Return ResourceManager.GetString("TitCumplControlesArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCumplControlesCategoria() As String
            Get
                Return ResourceManager.GetString("TitCumplControlesCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCumplControlesEscenario() As String
            Get
                Return ResourceManager.GetString("TitCumplControlesEscenario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCumplControlesOficina() As String
            Get
                Return ResourceManager.GetString("TitCumplControlesOficina", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCumplNormasArea() As String
            Get
                Return ResourceManager.GetString("TitCumplNormasArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCumplNormasCap() As String
            Get
                Return ResourceManager.GetString("TitCumplNormasCap", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitCumplNormasOficina() As String
            Get
                Return ResourceManager.GetString("TitCumplNormasOficina", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitDebilidadesAmenazas() As String
            Get
                Return ResourceManager.GetString("TitDebilidadesAmenazas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitDefinicionPlan() As String
            Get
                Return ResourceManager.GetString("TitDefinicionPlan", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitDistribucionAmenazas() As String
            Get
                Return ResourceManager.GetString("TitDistribucionAmenazas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitDistribucionControlesEnAreas() As String
            Get
                Return ResourceManager.GetString("TitDistribucionControlesEnAreas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitDistribucionControlesObjetivos() As String
            Get
                Return ResourceManager.GetString("TitDistribucionControlesObjetivos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitDivisas() As String
            Get
                Return ResourceManager.GetString("TitDivisas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitDocumentarAmenaza() As String
            Get
                Return ResourceManager.GetString("TitDocumentarAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitDocumentarMatrizAreaRiesgo() As String
            Get
                Return ResourceManager.GetString("TitDocumentarMatrizAreaRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitDocumentarMatrizEscenariosRiesgos() As String
            Get
                Return ResourceManager.GetString("TitDocumentarMatrizEscenariosRiesgos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitDuracionEstimada() As String
            Get
                Return ResourceManager.GetString("TitDuracionEstimada", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEdicionAcciones() As String
            Get
                Return ResourceManager.GetString("TitEdicionAcciones", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarActividad() As String
            Get
                Return ResourceManager.GetString("TitEditarActividad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarActivo() As String
            Get
                Return ResourceManager.GetString("TitEditarActivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarAgente() As String
            Get
                Return ResourceManager.GetString("TitEditarAgente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarAlerta() As String
            Get
                Return ResourceManager.GetString("TitEditarAlerta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarAmenaza() As String
            Get
                Return ResourceManager.GetString("TitEditarAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarAplicacion() As String
            Get
                Return ResourceManager.GetString("TitEditarAplicacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("TitEditarArchivoPermanente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarArea() As String
            Get
                Return ResourceManager.GetString("TitEditarArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarCapitulo() As String
            Get
                Return ResourceManager.GetString("TitEditarCapitulo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarCargo() As String
            Get
                Return ResourceManager.GetString("TitEditarCargo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarCategoria() As String
            Get
                Return ResourceManager.GetString("TitEditarCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarControl() As String
            Get
                Return ResourceManager.GetString("TitEditarControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarCorreo() As String
            Get
                Return ResourceManager.GetString("TitEditarCorreo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarCostoControl() As String
            Get
                Return ResourceManager.GetString("TitEditarCostoControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarCuentaPuc() As String
            Get
                Return ResourceManager.GetString("TitEditarCuentaPuc", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarDivisa() As String
            Get
                Return ResourceManager.GetString("TitEditarDivisa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarEmpresa() As String
            Get
                Return ResourceManager.GetString("TitEditarEmpresa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarEscenario() As String
            Get
                Return ResourceManager.GetString("TitEditarEscenario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarEstudio() As String
            Get
                Return ResourceManager.GetString("TitEditarEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarEstudioAuditoria() As String
            Get
                Return ResourceManager.GetString("TitEditarEstudioAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarEvalAmenazas() As String
            Get
                Return ResourceManager.GetString("TitEditarEvalAmenazas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarFactorImpactado() As String
            Get
                Return ResourceManager.GetString("TitEditarFactorImpactado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarFactorRiesgo() As String
            Get
                Return ResourceManager.GetString("TitEditarFactorRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarFrecuenciaAmenaza() As String
            Get
                Return ResourceManager.GetString("TitEditarFrecuenciaAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarFrecuenciaControl() As String
            Get
                Return ResourceManager.GetString("TitEditarFrecuenciaControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarFuncionario() As String
            Get
                Return ResourceManager.GetString("TitEditarFuncionario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarHallazgo() As String
            Get
                Return ResourceManager.GetString("TitEditarHallazgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarIncidente() As String
            Get
                Return ResourceManager.GetString("TitEditarIncidente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarMacroproceso() As String
            Get
                Return ResourceManager.GetString("TitEditarMacroproceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarManejoRiesgo() As String
            Get
                Return ResourceManager.GetString("TitEditarManejoRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarModeloRiesgo() As String
            Get
                Return ResourceManager.GetString("TitEditarModeloRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarMotivoEstado() As String
            Get
                Return ResourceManager.GetString("TitEditarMotivoEstado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarMotivoIncumplimiento() As String
            Get
                Return ResourceManager.GetString("TitEditarMotivoIncumplimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarNorma() As String
            Get
                Return ResourceManager.GetString("TitEditarNorma", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarObjetivo() As String
            Get
                Return ResourceManager.GetString("TitEditarObjetivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarObjetivoAud() As String
            Get
                Return ResourceManager.GetString("TitEditarObjetivoAud", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarOficina() As String
            Get
                Return ResourceManager.GetString("TitEditarOficina", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarParamentrosControles() As String
            Get
                Return ResourceManager.GetString("TitEditarParamentrosControles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarParametrosMonitoreo() As String
            Get
                Return ResourceManager.GetString("TitEditarParametrosMonitoreo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarProbabilidadImpacto() As String
            Get
                Return ResourceManager.GetString("TitEditarProbabilidadImpacto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarProceso() As String
            Get
                Return ResourceManager.GetString("TitEditarProceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarProceso1() As String
            Get
                Return ResourceManager.GetString("TitEditarProceso1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarProducto() As String
            Get
                Return ResourceManager.GetString("TitEditarProducto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarRangoPerdida() As String
            Get
                Return ResourceManager.GetString("TitEditarRangoPerdida", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarRecomendacion() As String
            Get
                Return ResourceManager.GetString("TitEditarRecomendacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarReqArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("TitEditarReqArchivoPermanente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarRequerimiento() As String
            Get
                Return ResourceManager.GetString("TitEditarRequerimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarResos() As String
            Get
                Return ResourceManager.GetString("TitEditarResos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarRespuesta() As String
            Get
                Return ResourceManager.GetString("TitEditarRespuesta", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarRiesgoInherente() As String
            Get
                Return ResourceManager.GetString("TitEditarRiesgoInherente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarSector() As String
            Get
                Return ResourceManager.GetString("TitEditarSector", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarSegmento() As String
            Get
                Return ResourceManager.GetString("TitEditarSegmento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarSituacionActual() As String
            Get
                Return ResourceManager.GetString("TitEditarSituacionActual", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarSubcategoria() As String
            Get
                Return ResourceManager.GetString("TitEditarSubcategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarTipoArea() As String
            Get
                Return ResourceManager.GetString("TitEditarTipoArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarTipoAuditoria() As String
            Get
                Return ResourceManager.GetString("TitEditarTipoAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarTipoEmpresa() As String
            Get
                Return ResourceManager.GetString("TitEditarTipoEmpresa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarTipoMacro() As String
            Get
                Return ResourceManager.GetString("TitEditarTipoMacro", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarTipoPerdida() As String
            Get
                Return ResourceManager.GetString("TitEditarTipoPerdida", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarTipoRiesgo() As String
            Get
                Return ResourceManager.GetString("TitEditarTipoRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarTrabajoAuditoria() As String
            Get
                Return ResourceManager.GetString("TitEditarTrabajoAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarTrabajoCandAud() As String
            Get
                Return ResourceManager.GetString("TitEditarTrabajoCandAud", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarTrabajoProcesos() As String
            Get
                Return ResourceManager.GetString("TitEditarTrabajoProcesos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarVulnerabilidad() As String
            Get
                Return ResourceManager.GetString("TitEditarVulnerabilidad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEditarZona() As String
            Get
                Return ResourceManager.GetString("TitEditarZona", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEfecturarSeguimiento() As String
            Get
                Return ResourceManager.GetString("TitEfecturarSeguimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEjecucionAuditoria() As String
            Get
                Return ResourceManager.GetString("TitEjecucionAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEjecutarAuditoria() As String
            Get
                Return ResourceManager.GetString("TitEjecutarAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEjecutarSeguimiento() As String
            Get
                Return ResourceManager.GetString("TitEjecutarSeguimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEmpreConf() As String
            Get
                Return ResourceManager.GetString("TitEmpreConf", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEmpresas() As String
            Get
                Return ResourceManager.GetString("TitEmpresas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEmpresas1() As String
            Get
                Return ResourceManager.GetString("TitEmpresas1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEmpresasAudPorSector() As String
            Get
                Return ResourceManager.GetString("TitEmpresasAudPorSector", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEmpresasporAuditar() As String
            Get
                Return ResourceManager.GetString("TitEmpresasporAuditar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEscenarios() As String
            Get
                Return ResourceManager.GetString("TitEscenarios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEscenariosAud() As String
            Get
                Return ResourceManager.GetString("TitEscenariosAud", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEscenariosRiesgos() As String
            Get
                Return ResourceManager.GetString("TitEscenariosRiesgos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEspecificacionControl() As String
            Get
                Return ResourceManager.GetString("TitEspecificacionControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEspecificacionControles() As String
            Get
                Return ResourceManager.GetString("TitEspecificacionControles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEstadisticasPorEstado() As String
            Get
                Return ResourceManager.GetString("TitEstadisticasPorEstado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEstRelacionModeloCategoria() As String
            Get
                Return ResourceManager.GetString("TitEstRelacionModeloCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEstRelActividadArea() As String
            Get
                Return ResourceManager.GetString("TitEstRelActividadArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEstRelActividadReq() As String
            Get
                Return ResourceManager.GetString("TitEstRelActividadReq", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEstRelTipoAreaArea() As String
            Get
                Return ResourceManager.GetString("TitEstRelTipoAreaArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEstudio() As String
            Get
                Return ResourceManager.GetString("TitEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEtapasAuditoria() As String
            Get
                Return ResourceManager.GetString("TitEtapasAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEtapasSGR() As String
            Get
                Return ResourceManager.GetString("TitEtapasSGR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEtapasUnoAuditoria() As String
            Get
                Return ResourceManager.GetString("TitEtapasUnoAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEvaluacionAmenazasDC() As String
            Get
                Return ResourceManager.GetString("TitEvaluacionAmenazasDC", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEvaluacionAmenazasDCCategoria() As String
            Get
                Return ResourceManager.GetString("TitEvaluacionAmenazasDCCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEvaluacionDC() As String
            Get
                Return ResourceManager.GetString("TitEvaluacionDC", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEvaluacionPO() As String
            Get
                Return ResourceManager.GetString("TitEvaluacionPO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEvaluacionProteccionOfrecida() As String
            Get
                Return ResourceManager.GetString("TitEvaluacionProteccionOfrecida", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEvento() As String
            Get
                Return ResourceManager.GetString("TitEvento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEventoPorAmenaza() As String
            Get
                Return ResourceManager.GetString("TitEventoPorAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEventoRERO() As String
            Get
                Return ResourceManager.GetString("TitEventoRERO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitEventoRiesgoOperativo() As String
            Get
                Return ResourceManager.GetString("TitEventoRiesgoOperativo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitExpoRiesgo() As String
            Get
                Return ResourceManager.GetString("TitExpoRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitExpoRiesgoActividad() As String
            Get
                Return ResourceManager.GetString("TitExpoRiesgoActividad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitExpoRiesgoActividadReq() As String
            Get
                Return ResourceManager.GetString("TitExpoRiesgoActividadReq", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitExpoRiesgoArea() As String
            Get
                Return ResourceManager.GetString("TitExpoRiesgoArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitExpoRiesgoAreaReq() As String
            Get
                Return ResourceManager.GetString("TitExpoRiesgoAreaReq", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitExpoRiesgoTipoArea() As String
            Get
                Return ResourceManager.GetString("TitExpoRiesgoTipoArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitExpoRiesgoTipoAreaReq() As String
            Get
                Return ResourceManager.GetString("TitExpoRiesgoTipoAreaReq", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitFactorCostoControl() As String
            Get
                Return ResourceManager.GetString("TitFactorCostoControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitFactores() As String
            Get
                Return ResourceManager.GetString("TitFactores", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitFactoresDeCostoControl() As String
            Get
                Return ResourceManager.GetString("TitFactoresDeCostoControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitFactorPonderacionCategoria() As String
            Get
                Return ResourceManager.GetString("TitFactorPonderacionCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitFactorPonderacionCategoriaProceso() As String
            Get
                Return ResourceManager.GetString("TitFactorPonderacionCategoriaProceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitFichaTecnica() As String
            Get
                Return ResourceManager.GetString("TitFichaTecnica", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitFrecuenciaAmenaza() As String
            Get
                Return ResourceManager.GetString("TitFrecuenciaAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitFrecuenciaControl() As String
            Get
                Return ResourceManager.GetString("TitFrecuenciaControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitFuncionario() As String
            Get
                Return ResourceManager.GetString("TitFuncionario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitGeneracionGuiasAutocontrol() As String
            Get
                Return ResourceManager.GetString("TitGeneracionGuiasAutocontrol", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitGeneraPlan() As String
            Get
                Return ResourceManager.GetString("TitGeneraPlan", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitGenerarCuestionarios() As String
            Get
                Return ResourceManager.GetString("TitGenerarCuestionarios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitGenerarGuiasAutoaseguramiento() As String
            Get
                Return ResourceManager.GetString("TitGenerarGuiasAutoaseguramiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitGenerarGuiasCumplimiento() As String
            Get
                Return ResourceManager.GetString("TitGenerarGuiasCumplimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitGenerarManual() As String
            Get
                Return ResourceManager.GetString("TitGenerarManual", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitGuiaCumplSGR() As String
            Get
                Return ResourceManager.GetString("TitGuiaCumplSGR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitHallazgos() As String
            Get
                Return ResourceManager.GetString("TitHallazgos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitHistoricoMonitoreo() As String
            Get
                Return ResourceManager.GetString("TitHistoricoMonitoreo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitHistoricoMonitoreoOficina() As String
            Get
                Return ResourceManager.GetString("TitHistoricoMonitoreoOficina", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitIdentificarControles() As String
            Get
                Return ResourceManager.GetString("TitIdentificarControles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitImprimirGuiaDiligenciada() As String
            Get
                Return ResourceManager.GetString("TitImprimirGuiaDiligenciada", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitInactivarEvento() As String
            Get
                Return ResourceManager.GetString("TitInactivarEvento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitInformacionGeneral() As String
            Get
                Return ResourceManager.GetString("TitInformacionGeneral", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitInformeAud() As String
            Get
                Return ResourceManager.GetString("TitInformeAud", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitIngresaTrabajosAuditoria() As String
            Get
                Return ResourceManager.GetString("TitIngresaTrabajosAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitLineaOperativa() As String
            Get
                Return ResourceManager.GetString("TitLineaOperativa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitLineasOperativas() As String
            Get
                Return ResourceManager.GetString("TitLineasOperativas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitLinea_Area_Categoria() As String
            Get
                Return ResourceManager.GetString("TitLinea_Area_Categoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListaAgentes() As String
            Get
                Return ResourceManager.GetString("TitListaAgentes", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListaAmenazasEstudio() As String
            Get
                Return ResourceManager.GetString("TitListaAmenazasEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListaControlesEstudio() As String
            Get
                Return ResourceManager.GetString("TitListaControlesEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListaEscenarios() As String
            Get
                Return ResourceManager.GetString("TitListaEscenarios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListaEscenariosAmenazas() As String
            Get
                Return ResourceManager.GetString("TitListaEscenariosAmenazas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListaEscenariosObjetivos() As String
            Get
                Return ResourceManager.GetString("TitListaEscenariosObjetivos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListaEstimarSeguridad() As String
            Get
                Return ResourceManager.GetString("TitListaEstimarSeguridad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListaFactores() As String
            Get
                Return ResourceManager.GetString("TitListaFactores", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListaGuias() As String
            Get
                Return ResourceManager.GetString("TitListaGuias", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListaProcesosEnr() As String
            Get
                Return ResourceManager.GetString("TitListaProcesosEnr", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListarAuditoria() As String
            Get
                Return ResourceManager.GetString("TitListarAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListaReqArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("TitListaReqArchivoPermanente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListarEtapas() As String
            Get
                Return ResourceManager.GetString("TitListarEtapas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListarUsuarios() As String
            Get
                Return ResourceManager.GetString("TitListarUsuarios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListarUsuarios1() As String
            Get
                Return ResourceManager.GetString("TitListarUsuarios1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListaTiposAuditoria() As String
            Get
                Return ResourceManager.GetString("TitListaTiposAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitListaTiposAuditoriaparaimpacto() As String
            Get
                Return ResourceManager.GetString("TitListaTiposAuditoriaparaimpacto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitLocalizarAmenazasMatrices() As String
            Get
                Return ResourceManager.GetString("TitLocalizarAmenazasMatrices", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMacroproceso() As String
            Get
                Return ResourceManager.GetString("TitMacroproceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMantenimiento() As String
            Get
                Return ResourceManager.GetString("TitMantenimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMantenimientoBCP() As String
            Get
                Return ResourceManager.GetString("TitMantenimientoBCP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMantenimientoObjetivo() As String
            Get
                Return ResourceManager.GetString("TitMantenimientoObjetivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMantenimientoRERO() As String
            Get
                Return ResourceManager.GetString("TitMantenimientoRERO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMantRefPapeles() As String
            Get
                Return ResourceManager.GetString("TitMantRefPapeles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMantUsuario() As String
            Get
                Return ResourceManager.GetString("TitMantUsuario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitManualEstapaCinco() As String
            Get
                Return ResourceManager.GetString("TitManualEstapaCinco", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitManualEstapaCuatro() As String
            Get
                Return ResourceManager.GetString("TitManualEstapaCuatro", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitManualEstapaDos() As String
            Get
                Return ResourceManager.GetString("TitManualEstapaDos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitManualEstapaSiete() As String
            Get
                Return ResourceManager.GetString("TitManualEstapaSiete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitManualEstapaTres() As String
            Get
                Return ResourceManager.GetString("TitManualEstapaTres", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitManualEstapaUno() As String
            Get
                Return ResourceManager.GetString("TitManualEstapaUno", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitManualGuiasAutocontrol() As String
            Get
                Return ResourceManager.GetString("TitManualGuiasAutocontrol", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitManuGuias() As String
            Get
                Return ResourceManager.GetString("TitManuGuias", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMapaRiesgos() As String
            Get
                Return ResourceManager.GetString("TitMapaRiesgos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMarcoReferencia() As String
            Get
                Return ResourceManager.GetString("TitMarcoReferencia", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMatrizAreaCategoria() As String
            Get
                Return ResourceManager.GetString("TitMatrizAreaCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMatrizCategoriaAgente() As String
            Get
                Return ResourceManager.GetString("TitMatrizCategoriaAgente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMatrizCategoriaArea() As String
            Get
                Return ResourceManager.GetString("TitMatrizCategoriaArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMatrizCategoriaLinea() As String
            Get
                Return ResourceManager.GetString("TitMatrizCategoriaLinea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMatrizEscenarioArea() As String
            Get
                Return ResourceManager.GetString("TitMatrizEscenarioArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMatrizEscenariosAreas() As String
            Get
                Return ResourceManager.GetString("TitMatrizEscenariosAreas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMenuAmbienteTrabajo() As String
            Get
                Return ResourceManager.GetString("TitMenuAmbienteTrabajo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMenuConfiguracionFactor() As String
            Get
                Return ResourceManager.GetString("TitMenuConfiguracionFactor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMenuElaboraPlanInterna() As String
            Get
                Return ResourceManager.GetString("TitMenuElaboraPlanInterna", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMenuexpoRiesgoInt() As String
            Get
                Return ResourceManager.GetString("TitMenuexpoRiesgoInt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMenuGuiasBcp() As String
            Get
                Return ResourceManager.GetString("TitMenuGuiasBcp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMenuPlaneacion() As String
            Get
                Return ResourceManager.GetString("TitMenuPlaneacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMenuPlaneacionAudInterna() As String
            Get
                Return ResourceManager.GetString("TitMenuPlaneacionAudInterna", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMenuPlaneaciones() As String
            Get
                Return ResourceManager.GetString("TitMenuPlaneaciones", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMenuPrincipal() As String
            Get
                Return ResourceManager.GetString("TitMenuPrincipal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMenuPrincipal1() As String
            Get
                Return ResourceManager.GetString("TitMenuPrincipal1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMenuPriorizarEntidades() As String
            Get
                Return ResourceManager.GetString("TitMenuPriorizarEntidades", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMenuProcesaCuestionarios() As String
            Get
                Return ResourceManager.GetString("TitMenuProcesaCuestionarios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMenuProgVisitas() As String
            Get
                Return ResourceManager.GetString("TitMenuProgVisitas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMenuResultadosPriorizacion() As String
            Get
                Return ResourceManager.GetString("TitMenuResultadosPriorizacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMenuSeguimientointerna() As String
            Get
                Return ResourceManager.GetString("TitMenuSeguimientointerna", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMetodoChurman() As String
            Get
                Return ResourceManager.GetString("TitMetodoChurman", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMetodoDelphy() As String
            Get
                Return ResourceManager.GetString("TitMetodoDelphy", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitModeloRiesgo() As String
            Get
                Return ResourceManager.GetString("TitModeloRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitModeloRiesgo1() As String
            Get
                Return ResourceManager.GetString("TitModeloRiesgo1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitModuloAuditoria() As String
            Get
                Return ResourceManager.GetString("TitModuloAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMonitoreoBCP() As String
            Get
                Return ResourceManager.GetString("TitMonitoreoBCP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitMonitoreoDeRiesgos() As String
            Get
                Return ResourceManager.GetString("TitMonitoreoDeRiesgos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitmotivosSobretiempo() As String
            Get
                Return ResourceManager.GetString("TitmotivosSobretiempo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitNormas() As String
            Get
                Return ResourceManager.GetString("TitNormas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitNormasPorMotivo() As String
            Get
                Return ResourceManager.GetString("TitNormasPorMotivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitNotaAuditor() As String
            Get
                Return ResourceManager.GetString("TitNotaAuditor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitObjetivo() As String
            Get
                Return ResourceManager.GetString("TitObjetivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitObjetivoAud() As String
            Get
                Return ResourceManager.GetString("TitObjetivoAud", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitObjetivosAuditorias() As String
            Get
                Return ResourceManager.GetString("TitObjetivosAuditorias", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitOcurrenciaAreaCategoria() As String
            Get
                Return ResourceManager.GetString("TitOcurrenciaAreaCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitOcurrenciaEscenarioArea() As String
            Get
                Return ResourceManager.GetString("TitOcurrenciaEscenarioArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitOcurrenciaEscenarioCategoria() As String
            Get
                Return ResourceManager.GetString("TitOcurrenciaEscenarioCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitOficina() As String
            Get
                Return ResourceManager.GetString("TitOficina", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitOpinionDiseñador() As String
            Get
                Return ResourceManager.GetString("TitOpinionDiseñador", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPaginaBCP() As String
            Get
                Return ResourceManager.GetString("TitPaginaBCP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPaginaRERO() As String
            Get
                Return ResourceManager.GetString("TitPaginaRERO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPapelesTrabajo() As String
            Get
                Return ResourceManager.GetString("TitPapelesTrabajo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitParametrosBcp() As String
            Get
                Return ResourceManager.GetString("TitParametrosBcp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitParametrosSGR() As String
            Get
                Return ResourceManager.GetString("TitParametrosSGR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPasosAuditoria() As String
            Get
                Return ResourceManager.GetString("TitPasosAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPerfilRI() As String
            Get
                Return ResourceManager.GetString("TitPerfilRI", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPerfilRiAgente() As String
            Get
                Return ResourceManager.GetString("TitPerfilRiAgente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPerfilRIArea() As String
            Get
                Return ResourceManager.GetString("TitPerfilRIArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPerfilRICategoria() As String
            Get
                Return ResourceManager.GetString("TitPerfilRICategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPerfilRIEscenario() As String
            Get
                Return ResourceManager.GetString("TitPerfilRIEscenario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPerfilRiesgoCategoriaEtapa7() As String
            Get
                Return ResourceManager.GetString("TitPerfilRiesgoCategoriaEtapa7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPerfilRISegmento() As String
            Get
                Return ResourceManager.GetString("TitPerfilRISegmento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPerfilRRArea() As String
            Get
                Return ResourceManager.GetString("TitPerfilRRArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPerfilRRAreaRango() As String
            Get
                Return ResourceManager.GetString("TitPerfilRRAreaRango", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPerfilRRCategoria() As String
            Get
                Return ResourceManager.GetString("TitPerfilRRCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPerfilRRCategoriaRango() As String
            Get
                Return ResourceManager.GetString("TitPerfilRRCategoriaRango", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPerfilRRProceso() As String
            Get
                Return ResourceManager.GetString("TitPerfilRRProceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPerfilRRProcesoRango() As String
            Get
                Return ResourceManager.GetString("TitPerfilRRProcesoRango", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPistasBCP() As String
            Get
                Return ResourceManager.GetString("TitPistasBCP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPistasEmpresa() As String
            Get
                Return ResourceManager.GetString("TitPistasEmpresa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPistasRERO() As String
            Get
                Return ResourceManager.GetString("TitPistasRERO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPlaneacionAuditoria() As String
            Get
                Return ResourceManager.GetString("TitPlaneacionAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPlaneacionPlan() As String
            Get
                Return ResourceManager.GetString("TitPlaneacionPlan", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPlanearMonitoreo() As String
            Get
                Return ResourceManager.GetString("TitPlanearMonitoreo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPlanManejoRiesgo() As String
            Get
                Return ResourceManager.GetString("TitPlanManejoRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPlanMejoramiento() As String
            Get
                Return ResourceManager.GetString("TitPlanMejoramiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPlanMitigacion() As String
            Get
                Return ResourceManager.GetString("TitPlanMitigacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPlanMitigacionRiesgo() As String
            Get
                Return ResourceManager.GetString("TitPlanMitigacionRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitProcesos() As String
            Get
                Return ResourceManager.GetString("TitProcesos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitProductos() As String
            Get
                Return ResourceManager.GetString("TitProductos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitProgramacionGeneral() As String
            Get
                Return ResourceManager.GetString("TitProgramacionGeneral", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitProgramacionPorEntidad() As String
            Get
                Return ResourceManager.GetString("TitProgramacionPorEntidad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitProgramacionPorTrabajo() As String
            Get
                Return ResourceManager.GetString("TitProgramacionPorTrabajo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPromedioPEArea() As String
            Get
                Return ResourceManager.GetString("TitPromedioPEArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPUC_ProductosServicios() As String
            Get
                Return ResourceManager.GetString("TitPUC_ProductosServicios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitPuntoInteres() As String
            Get
                Return ResourceManager.GetString("TitPuntoInteres", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRango() As String
            Get
                Return ResourceManager.GetString("TitRango", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRastrosEstudio() As String
            Get
                Return ResourceManager.GetString("TitRastrosEstudio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRecomendaciones() As String
            Get
                Return ResourceManager.GetString("TitRecomendaciones", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRecomendacionesRero() As String
            Get
                Return ResourceManager.GetString("TitRecomendacionesRero", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRecursosTiempoGenera() As String
            Get
                Return ResourceManager.GetString("TitRecursosTiempoGenera", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRecursosTiempoporAuditor() As String
            Get
                Return ResourceManager.GetString("TitRecursosTiempoporAuditor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRecursoTiempo() As String
            Get
                Return ResourceManager.GetString("TitRecursoTiempo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRefArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("TitRefArchivoPermanente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRelacionActividadArea() As String
            Get
                Return ResourceManager.GetString("TitRelacionActividadArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRelacionActivoEvento() As String
            Get
                Return ResourceManager.GetString("TitRelacionActivoEvento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRelacionAgenteEvento() As String
            Get
                Return ResourceManager.GetString("TitRelacionAgenteEvento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRelacionAmenazaControl() As String
            Get
                Return ResourceManager.GetString("TitRelacionAmenazaControl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRelacionAmenazaEvento() As String
            Get
                Return ResourceManager.GetString("TitRelacionAmenazaEvento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRelacionCategoriaAmenaza() As String
            Get
                Return ResourceManager.GetString("TitRelacionCategoriaAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRelacionControlEvento() As String
            Get
                Return ResourceManager.GetString("TitRelacionControlEvento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRelacionEscenariosObjetivos() As String
            Get
                Return ResourceManager.GetString("TitRelacionEscenariosObjetivos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRelacionEscObjetivo() As String
            Get
                Return ResourceManager.GetString("TitRelacionEscObjetivo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRelacionModeloCategoria() As String
            Get
                Return ResourceManager.GetString("TitRelacionModeloCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRelacionObjetivoAmenaza() As String
            Get
                Return ResourceManager.GetString("TitRelacionObjetivoAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRelacionRequerimientoEscenario() As String
            Get
                Return ResourceManager.GetString("TitRelacionRequerimientoEscenario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRelacionRiesgoAmenazas() As String
            Get
                Return ResourceManager.GetString("TitRelacionRiesgoAmenazas", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRelacionTipoAreaArea() As String
            Get
                Return ResourceManager.GetString("TitRelacionTipoAreaArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRelacionVulnerabilidadEvento() As String
            Get
                Return ResourceManager.GetString("TitRelacionVulnerabilidadEvento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitReporte() As String
            Get
                Return ResourceManager.GetString("TitReporte", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitReporteRI() As String
            Get
                Return ResourceManager.GetString("TitReporteRI", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitReportesRERO() As String
            Get
                Return ResourceManager.GetString("TitReportesRERO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRequerimientoBcp() As String
            Get
                Return ResourceManager.GetString("TitRequerimientoBcp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitResponderCuestionarioFactores() As String
            Get
                Return ResourceManager.GetString("TitResponderCuestionarioFactores", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitResponderGuia() As String
            Get
                Return ResourceManager.GetString("TitResponderGuia", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitResponderGuiaBcp() As String
            Get
                Return ResourceManager.GetString("TitResponderGuiaBcp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRespuestaFactor() As String
            Get
                Return ResourceManager.GetString("TitRespuestaFactor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitResultadoEstimaSeguridad() As String
            Get
                Return ResourceManager.GetString("TitResultadoEstimaSeguridad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitResultadoExpoRiesgo() As String
            Get
                Return ResourceManager.GetString("TitResultadoExpoRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitResultadoNivelSeg() As String
            Get
                Return ResourceManager.GetString("TitResultadoNivelSeg", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitResultadosFactoresExpoRiesgoPorEntidad() As String
            Get
                Return ResourceManager.GetString("TitResultadosFactoresExpoRiesgoPorEntidad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitResultadosFactoresPorEntidad() As String
            Get
                Return ResourceManager.GetString("TitResultadosFactoresPorEntidad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitResultadosMonitoreo() As String
            Get
                Return ResourceManager.GetString("TitResultadosMonitoreo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRIArea() As String
            Get
                Return ResourceManager.GetString("TitRIArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRIAreaCategoria() As String
            Get
                Return ResourceManager.GetString("TitRIAreaCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRIAreaCategoriaAmenaza() As String
            Get
                Return ResourceManager.GetString("TitRIAreaCategoriaAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRICategoria() As String
            Get
                Return ResourceManager.GetString("TitRICategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRICategoriaProceso() As String
            Get
                Return ResourceManager.GetString("TitRICategoriaProceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRICategoriaProcesoAmenaza() As String
            Get
                Return ResourceManager.GetString("TitRICategoriaProcesoAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRiesgosAplicables() As String
            Get
                Return ResourceManager.GetString("TitRiesgosAplicables", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRiesgosCriticos() As String
            Get
                Return ResourceManager.GetString("TitRiesgosCriticos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRIProceso() As String
            Get
                Return ResourceManager.GetString("TitRIProceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRIProcesoCategoria() As String
            Get
                Return ResourceManager.GetString("TitRIProcesoCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRIProcesoCategoriaAmenaza() As String
            Get
                Return ResourceManager.GetString("TitRIProcesoCategoriaAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRRGeneralArea() As String
            Get
                Return ResourceManager.GetString("TitRRGeneralArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRRGeneralAreaCategoria() As String
            Get
                Return ResourceManager.GetString("TitRRGeneralAreaCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRRGeneralAreaCategoriaAmenaza() As String
            Get
                Return ResourceManager.GetString("TitRRGeneralAreaCategoriaAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRRGeneralCategoria() As String
            Get
                Return ResourceManager.GetString("TitRRGeneralCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRRGeneralCategoriaProceso() As String
            Get
                Return ResourceManager.GetString("TitRRGeneralCategoriaProceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRRGeneralCategoriaProcesoAmenaza() As String
            Get
                Return ResourceManager.GetString("TitRRGeneralCategoriaProcesoAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRRGeneralProceso() As String
            Get
                Return ResourceManager.GetString("TitRRGeneralProceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRRGeneralProcesoCategoria() As String
            Get
                Return ResourceManager.GetString("TitRRGeneralProcesoCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitRRGeneralProcesoCategoriaAmenaza() As String
            Get
                Return ResourceManager.GetString("TitRRGeneralProcesoCategoriaAmenaza", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSector() As String
            Get
                Return ResourceManager.GetString("TitSector", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSegmento() As String
            Get
                Return ResourceManager.GetString("TitSegmento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeguimiento() As String
            Get
                Return ResourceManager.GetString("TitSeguimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeguimientoPlanMitigacion() As String
            Get
                Return ResourceManager.GetString("TitSeguimientoPlanMitigacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeleccionarEstadoAccion() As String
            Get
                Return ResourceManager.GetString("TitSeleccionarEstadoAccion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeleccionarSitios() As String
            Get
                Return ResourceManager.GetString("TitSeleccionarSitios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeleccionCatBcp() As String
            Get
                Return ResourceManager.GetString("TitSeleccionCatBcp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeleccionControlesNecesarios() As String
            Get
                Return ResourceManager.GetString("TitSeleccionControlesNecesarios", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeleccionElementoPerfilRiesgo() As String
            Get
                Return ResourceManager.GetString("TitSeleccionElementoPerfilRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeleccionImpacto() As String
            Get
                Return ResourceManager.GetString("TitSeleccionImpacto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeleccionMetodoPririzacion() As String
            Get
                Return ResourceManager.GetString("TitSeleccionMetodoPririzacion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeleccionModelo() As String
            Get
                Return ResourceManager.GetString("TitSeleccionModelo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeleccionMotivoEstado() As String
            Get
                Return ResourceManager.GetString("TitSeleccionMotivoEstado", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeleccionMotivoIncumplimiento() As String
            Get
                Return ResourceManager.GetString("TitSeleccionMotivoIncumplimiento", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeleccionPerfilRI() As String
            Get
                Return ResourceManager.GetString("TitSeleccionPerfilRI", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeleccionReporte() As String
            Get
                Return ResourceManager.GetString("TitSeleccionReporte", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeleccionReporteRI() As String
            Get
                Return ResourceManager.GetString("TitSeleccionReporteRI", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeleccionTrabajosAuditoria() As String
            Get
                Return ResourceManager.GetString("TitSeleccionTrabajosAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSeleccionTratamientoRiesgo() As String
            Get
                Return ResourceManager.GetString("TitSeleccionTratamientoRiesgo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSelReqArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("TitSelReqArchivoPermanente", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSGR() As String
            Get
                Return ResourceManager.GetString("TitSGR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitSubategorias() As String
            Get
                Return ResourceManager.GetString("TitSubategorias", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitTecnicaAuditoria() As String
            Get
                Return ResourceManager.GetString("TitTecnicaAuditoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitTecnicaPrueba() As String
            Get
                Return ResourceManager.GetString("TitTecnicaPrueba", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitTipoArea() As String
            Get
                Return ResourceManager.GetString("TitTipoArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitTipoPerdida() As String
            Get
                Return ResourceManager.GetString("TitTipoPerdida", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitTiposProceso() As String
            Get
                Return ResourceManager.GetString("TitTiposProceso", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitUsuarioEmpresa() As String
            Get
                Return ResourceManager.GetString("TitUsuarioEmpresa", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitValidacionHallazgos() As String
            Get
                Return ResourceManager.GetString("TitValidacionHallazgos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitValoraRR() As String
            Get
                Return ResourceManager.GetString("TitValoraRR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitValorarRiesgosPotenciales() As String
            Get
                Return ResourceManager.GetString("TitValorarRiesgosPotenciales", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitValorarSA() As String
            Get
                Return ResourceManager.GetString("TitValorarSA", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitVerCuestionario() As String
            Get
                Return ResourceManager.GetString("TitVerCuestionario", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitVerPEBcpPorActividad() As String
            Get
                Return ResourceManager.GetString("TitVerPEBcpPorActividad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitVerPEBcpPorArea() As String
            Get
                Return ResourceManager.GetString("TitVerPEBcpPorArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitVerPEBcpPorCategoria() As String
            Get
                Return ResourceManager.GetString("TitVerPEBcpPorCategoria", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitVerPEBcpPorOficina() As String
            Get
                Return ResourceManager.GetString("TitVerPEBcpPorOficina", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitVerPEBcpPorTipoArea() As String
            Get
                Return ResourceManager.GetString("TitVerPEBcpPorTipoArea", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitVerPEBcpPorTipoAreaNivelDos() As String
            Get
                Return ResourceManager.GetString("TitVerPEBcpPorTipoAreaNivelDos", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitVerSape() As String
            Get
                Return ResourceManager.GetString("TitVerSape", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitVulnerabilidad() As String
            Get
                Return ResourceManager.GetString("TitVulnerabilidad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitZona() As String
            Get
                Return ResourceManager.GetString("TitZona", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TODOs() As String
            Get
                Return ResourceManager.GetString("TODOs", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
