Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class DescripcionErrores
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Com.Alvozo.LogicaNegocioImpl.DescripcionErrores", GetType(DescripcionErrores).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property ActivoImpactadoExistenteEnAmenazaImpactaActivo() As String
            Get
                Return ResourceManager.GetString("ActivoImpactadoExistenteEnAmenazaImpactaActivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ActivoImpactadoExistePorConsultarActivoImpactadoPoridEmpresaAnddescripcionActivo() As String
            Get
                Return ResourceManager.GetString("ActivoImpactadoExistePorConsultarActivoImpactadoPoridEmpresaAnddescripcionActivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AgenteGeneradorExistenteEnEstudioAmenazaAgente() As String
            Get
                Return ResourceManager.GetString("AgenteGeneradorExistenteEnEstudioAmenazaAgente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AgenteGeneradorExistenteEnSegmento() As String
            Get
                Return ResourceManager.GetString("AgenteGeneradorExistenteEnSegmento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AmenazaExistenteEnAmenazaControlEstudio() As String
            Get
                Return ResourceManager.GetString("AmenazaExistenteEnAmenazaControlEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AmenazaExistenteEnAreaAmenazaEstudio() As String
            Get
                Return ResourceManager.GetString("AmenazaExistenteEnAreaAmenazaEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AmenazaExistenteEnEstudioAmenaza() As String
            Get
                Return ResourceManager.GetString("AmenazaExistenteEnEstudioAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AmenazaExistenteEnRiesgoAmenaza() As String
            Get
                Return ResourceManager.GetString("AmenazaExistenteEnRiesgoAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AmenazaExistePorConsultarAmenazaPoridEmpresaAndCodigo() As String
            Get
                Return ResourceManager.GetString("AmenazaExistePorConsultarAmenazaPoridEmpresaAndCodigo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AmenazaExistePorConsultarAmenazaPoridEmpresaAnddescripcionAmenaza() As String
            Get
                Return ResourceManager.GetString("AmenazaExistePorConsultarAmenazaPoridEmpresaAnddescripcionAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AmenazaTieneControl() As String
            Get
                Return ResourceManager.GetString("AmenazaTieneControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AreaOrganizacionalExistenteEnEstudioArea() As String
            Get
                Return ResourceManager.GetString("AreaOrganizacionalExistenteEnEstudioArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AreaOrganizacionalExistePorConsultarAreaOrganizacionalPorCodigoAndidEmpresa() As String
            Get
                Return ResourceManager.GetString("AreaOrganizacionalExistePorConsultarAreaOrganizacionalPorCodigoAndidEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AreaOrganizacionalExistePorConsultarAreaOrganizacionalPoridEmpresaAndnombreArea() As String
            Get
                Return ResourceManager.GetString("AreaOrganizacionalExistePorConsultarAreaOrganizacionalPoridEmpresaAndnombreArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AreaOrganizacionalTieneCargos() As String
            Get
                Return ResourceManager.GetString("AreaOrganizacionalTieneCargos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AreaOrganizacionalTieneOficinas() As String
            Get
                Return ResourceManager.GetString("AreaOrganizacionalTieneOficinas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AsuntoRecordatorio() As String
            Get
                Return ResourceManager.GetString("AsuntoRecordatorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CargoExistenteEnFuncionario() As String
            Get
                Return ResourceManager.GetString("CargoExistenteEnFuncionario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CargoExistePorConsultarCargoPoridEmpresaAndCodigo() As String
            Get
                Return ResourceManager.GetString("CargoExistePorConsultarCargoPoridEmpresaAndCodigo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CargoExistePorConsultarCargoPoridEmpresaAndidAreaAndnombreCargo() As String
            Get
                Return ResourceManager.GetString("CargoExistePorConsultarCargoPoridEmpresaAndidAreaAndnombreCargo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CategoriaRiesgoExistenteEnAuditoriaCategoria() As String
            Get
                Return ResourceManager.GetString("CategoriaRiesgoExistenteEnAuditoriaCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CategoriaRiesgoExistenteEnEstudioCategoria() As String
            Get
                Return ResourceManager.GetString("CategoriaRiesgoExistenteEnEstudioCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CategoriaRiesgoExistenteEnRiesgoAmenaza() As String
            Get
                Return ResourceManager.GetString("CategoriaRiesgoExistenteEnRiesgoAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CategoriaRiesgoExistenteEnRiesgoAmenazaEstudio() As String
            Get
                Return ResourceManager.GetString("CategoriaRiesgoExistenteEnRiesgoAmenazaEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CategoriaRiesgoExistePorConsultarCategoriaRiesgoPorCodigoAndidEmpresa() As String
            Get
                Return ResourceManager.GetString("CategoriaRiesgoExistePorConsultarCategoriaRiesgoPorCodigoAndidEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CategoriaRiesgoExistePorConsultarCategoriaRiesgoPoridModRiesgoAnddescripcionCategoriaAndidEmpresa() As String
            Get
                Return ResourceManager.GetString("CategoriaRiesgoExistePorConsultarCategoriaRiesgoPoridModRiesgoAnddescripcionCategoriaA" & _
                        "ndidEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Causas() As String
            Get
                Return ResourceManager.GetString("Causas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DocumentacionSinActivoImpactado() As String
            Get
                Return ResourceManager.GetString("DocumentacionSinActivoImpactado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DocumentacionSinAgente() As String
            Get
                Return ResourceManager.GetString("DocumentacionSinAgente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DocumentacionSinArea() As String
            Get
                Return ResourceManager.GetString("DocumentacionSinArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DocumentacionSinEscenario() As String
            Get
                Return ResourceManager.GetString("DocumentacionSinEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DocumentacionSinFrecuencia() As String
            Get
                Return ResourceManager.GetString("DocumentacionSinFrecuencia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DocumentacionSinRango() As String
            Get
                Return ResourceManager.GetString("DocumentacionSinRango", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DocumentacionSinVulnerabilidad() As String
            Get
                Return ResourceManager.GetString("DocumentacionSinVulnerabilidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EmpresaExisteEnAreaOrganizacional() As String
            Get
                Return ResourceManager.GetString("EmpresaExisteEnAreaOrganizacional", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EmpresaExisteEnEstudio() As String
            Get
                Return ResourceManager.GetString("EmpresaExisteEnEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorAbreviaturaRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorAbreviaturaRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorAccionBcpRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorAccionBcpRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorAccionMRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorAccionMRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorAccionTratmientolRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorAccionTratmientolRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorActividadRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorActividadRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorAgenteRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorAgenteRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorAlternativaTratamientoRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorAlternativaTratamientoRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorAuditorTrabajoCandidatoRepetidoPorNombre() As String
            Get
                Return ResourceManager.GetString("ErrorAuditorTrabajoCandidatoRepetidoPorNombre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorCapituloRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorCapituloRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorClaseMaxMayorQueMod() As String
            Get
                Return ResourceManager.GetString("ErrorClaseMaxMayorQueMod", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorCodigoAgenteRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorCodigoAgenteRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorCodigoControlRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorCodigoControlRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorCodigoCuentaRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorCodigoCuentaRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorCodigoFuncionarioRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorCodigoFuncionarioRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorCodigoObjetivoControlRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorCodigoObjetivoControlRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorCodigoProductoRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorCodigoProductoRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorCodigoRequerimientoRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorCodigoRequerimientoRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorCodigoTipoPerdidaRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorCodigoTipoPerdidaRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorCodigoVulnerabilidadRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorCodigoVulnerabilidadRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorControlRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorControlRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorCorreo() As String
            Get
                Return ResourceManager.GetString("ErrorCorreo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorCorreoRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorCorreoRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorCostoControles() As String
            Get
                Return ResourceManager.GetString("ErrorCostoControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorCuentaRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorCuentaRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorDivisaRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorDivisaRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorDivisaRepetidoPorCodigo() As String
            Get
                Return ResourceManager.GetString("ErrorDivisaRepetidoPorCodigo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEfectividadATRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorEfectividadATRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEfectividadControlRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorEfectividadControlRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEfectMaxMayorQueMod() As String
            Get
                Return ResourceManager.GetString("ErrorEfectMaxMayorQueMod", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEliminacionCriterioCobit() As String
            Get
                Return ResourceManager.GetString("ErrorEliminacionCriterioCobit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEliminacionMacroproceso() As String
            Get
                Return ResourceManager.GetString("ErrorEliminacionMacroproceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEliminacionPreguntas() As String
            Get
                Return ResourceManager.GetString("ErrorEliminacionPreguntas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEliminacionRango() As String
            Get
                Return ResourceManager.GetString("ErrorEliminacionRango", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEliminacionTipoAuditoria() As String
            Get
                Return ResourceManager.GetString("ErrorEliminacionTipoAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEliminacionTipoProceso() As String
            Get
                Return ResourceManager.GetString("ErrorEliminacionTipoProceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEliminacionZona() As String
            Get
                Return ResourceManager.GetString("ErrorEliminacionZona", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEliminarAccion() As String
            Get
                Return ResourceManager.GetString("ErrorEliminarAccion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEmpresaEstandar() As String
            Get
                Return ResourceManager.GetString("ErrorEmpresaEstandar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEmpresaRepetidaPorCodigo() As String
            Get
                Return ResourceManager.GetString("ErrorEmpresaRepetidaPorCodigo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEmpresaRepetidaPorNombre() As String
            Get
                Return ResourceManager.GetString("ErrorEmpresaRepetidaPorNombre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEstadoRecomendacionRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorEstadoRecomendacionRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEstadoRiesgoRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorEstadoRiesgoRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorEstudioRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorEstudioRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorFactorImpactadoRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorFactorImpactadoRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorFactorRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorFactorRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorFrecuenciaAplicacionRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorFrecuenciaAplicacionRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorFrecuenciaRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorFrecuenciaRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorFuncioanrioSinCorreo() As String
            Get
                Return ResourceManager.GetString("ErrorFuncioanrioSinCorreo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorFuncionarioRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorFuncionarioRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorImpactoRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorImpactoRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorLoginUsuarioRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorLoginUsuarioRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorMacroprocesoRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorMacroprocesoRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorManejabilidadRiesgoRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorManejabilidadRiesgoRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorModeloRiesgoExistenteEnCategoria() As String
            Get
                Return ResourceManager.GetString("ErrorModeloRiesgoExistenteEnCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorModRiesgoExistePorNombreModeloAndidEmpresa() As String
            Get
                Return ResourceManager.GetString("ErrorModRiesgoExistePorNombreModeloAndidEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorModRiesgoYaExistePorCodigoAndidEmpresa() As String
            Get
                Return ResourceManager.GetString("ErrorModRiesgoYaExistePorCodigoAndidEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorNombreFuncionarioRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorNombreFuncionarioRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorNoRangoSinActivos() As String
            Get
                Return ResourceManager.GetString("ErrorNoRangoSinActivos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorNormaRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorNormaRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorObjetivoAudRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorObjetivoAudRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorObjetivoControlRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorObjetivoControlRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorPasosRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorPasosRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorPrioridadRecomendacionRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorPrioridadRecomendacionRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorProbabilidadRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorProbabilidadRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorProcesoEmpresaRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorProcesoEmpresaRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorProcesoRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorProcesoRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorProductoRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorProductoRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorProteccionRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorProteccionRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorPuntoInteresRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorPuntoInteresRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorRangoNoValido() As String
            Get
                Return ResourceManager.GetString("ErrorRangoNoValido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorRangoRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorRangoRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorRecomendacionRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorRecomendacionRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorRecordatorioRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorRecordatorioRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorRequerimientoRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorRequerimientoRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorRespuestaFactorRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorRespuestaFactorRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorRespuestaRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorRespuestaRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorRiesgoInherenteRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorRiesgoInherenteRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorRiesgoResidualRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorRiesgoResidualRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorSectorERepetidoPorNombre() As String
            Get
                Return ResourceManager.GetString("ErrorSectorERepetidoPorNombre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorSectorERepetidoPorNombre1() As String
            Get
                Return ResourceManager.GetString("ErrorSectorERepetidoPorNombre1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorSegmentoRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorSegmentoRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorSumatoriaPesoRtaNoPermitido() As String
            Get
                Return ResourceManager.GetString("ErrorSumatoriaPesoRtaNoPermitido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorTecnicaRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorTecnicaRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorTextoEfectividadControlRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorTextoEfectividadControlRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorTipoAreaRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorTipoAreaRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorTipoEmpresaRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorTipoEmpresaRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorTipoMacroNoPermitido() As String
            Get
                Return ResourceManager.GetString("ErrorTipoMacroNoPermitido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorTipoPerdidaRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorTipoPerdidaRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorTrabajoCandidatoRepetidoPorNombre() As String
            Get
                Return ResourceManager.GetString("ErrorTrabajoCandidatoRepetidoPorNombre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorValInicialMayorqValFinal() As String
            Get
                Return ResourceManager.GetString("ErrorValInicialMayorqValFinal", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorValorClaseControlRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorValorClaseControlRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorValorEfectividadControlRepetido() As String
            Get
                Return ResourceManager.GetString("ErrorValorEfectividadControlRepetido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorValorTotalNoEsIgualValorPerdidaNeta() As String
            Get
                Return ResourceManager.GetString("ErrorValorTotalNoEsIgualValorPerdidaNeta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorVulnerabilidadRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorVulnerabilidadRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorZonaRepetida() As String
            Get
                Return ResourceManager.GetString("ErrorZonaRepetida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EscenarioExistenteEnEscenarioAmenaza() As String
            Get
                Return ResourceManager.GetString("EscenarioExistenteEnEscenarioAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EscenarioExistenteEnEscenarioObjetivo() As String
            Get
                Return ResourceManager.GetString("EscenarioExistenteEnEscenarioObjetivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EscenarioExistenteEnEstudioEscenario() As String
            Get
                Return ResourceManager.GetString("EscenarioExistenteEnEstudioEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EscenarioExistePorConsultarCategoriaRiesgoPorCodigoAndidEmpresa() As String
            Get
                Return ResourceManager.GetString("EscenarioExistePorConsultarCategoriaRiesgoPorCodigoAndidEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EscenarioExistePorDescripcionEscenario() As String
            Get
                Return ResourceManager.GetString("EscenarioExistePorDescripcionEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EstudioTieneCaracterizacion() As String
            Get
                Return ResourceManager.GetString("EstudioTieneCaracterizacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EstudioTieneControl() As String
            Get
                Return ResourceManager.GetString("EstudioTieneControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EstudioTieneObjetivoControl() As String
            Get
                Return ResourceManager.GetString("EstudioTieneObjetivoControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EstudioTieneProceso() As String
            Get
                Return ResourceManager.GetString("EstudioTieneProceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EstudioTieneSegmento() As String
            Get
                Return ResourceManager.GetString("EstudioTieneSegmento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EventoTieneCuenta() As String
            Get
                Return ResourceManager.GetString("EventoTieneCuenta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EventoTieneProceso() As String
            Get
                Return ResourceManager.GetString("EventoTieneProceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EventoTieneProducto() As String
            Get
                Return ResourceManager.GetString("EventoTieneProducto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ExisteAlerta() As String
            Get
                Return ResourceManager.GetString("ExisteAlerta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ExisteRelacionAlertaFuncionario() As String
            Get
                Return ResourceManager.GetString("ExisteRelacionAlertaFuncionario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FactorRelacionadoConAmenaza() As String
            Get
                Return ResourceManager.GetString("FactorRelacionadoConAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrecuenciaAplicacionlExistenteEnEstudioAmenazaControl() As String
            Get
                Return ResourceManager.GetString("FrecuenciaAplicacionlExistenteEnEstudioAmenazaControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrecuenciaDDControlesNoPuedSermayorFrecuenciaADControles() As String
            Get
                Return ResourceManager.GetString("FrecuenciaDDControlesNoPuedSermayorFrecuenciaADControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FuncionarioTieneAcciones() As String
            Get
                Return ResourceManager.GetString("FuncionarioTieneAcciones", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FuncionarioTieneCorreo() As String
            Get
                Return ResourceManager.GetString("FuncionarioTieneCorreo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HallazgoYaExiste() As String
            Get
                Return ResourceManager.GetString("HallazgoYaExiste", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IncidenteSeguridadExistenteEnEstudioAmenaza() As String
            Get
                Return ResourceManager.GetString("IncidenteSeguridadExistenteEnEstudioAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IncidenteSeguridadExistePorDescripcion() As String
            Get
                Return ResourceManager.GetString("IncidenteSeguridadExistePorDescripcion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblEnEstudio() As String
            Get
                Return ResourceManager.GetString("lblEnEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblNo() As String
            Get
                Return ResourceManager.GetString("lblNo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblSi() As String
            Get
                Return ResourceManager.GetString("lblSi", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblTerminado() As String
            Get
                Return ResourceManager.GetString("lblTerminado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LineaExistenteEnEventoLinea() As String
            Get
                Return ResourceManager.GetString("LineaExistenteEnEventoLinea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LineaExistePorCodigoYEmpresa() As String
            Get
                Return ResourceManager.GetString("LineaExistePorCodigoYEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LineaExistePorNombreYEmpresa() As String
            Get
                Return ResourceManager.GetString("LineaExistePorNombreYEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MensajeRecordatorio() As String
            Get
                Return ResourceManager.GetString("MensajeRecordatorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ModeloRiesgoExistenteEnCategoriaRiesgo() As String
            Get
                Return ResourceManager.GetString("ModeloRiesgoExistenteEnCategoriaRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ModeloSinCategorias() As String
            Get
                Return ResourceManager.GetString("ModeloSinCategorias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ModRiesgoExistePorConsultarModRiesgoPorNombreRiesgoAndidEmpresa() As String
            Get
                Return ResourceManager.GetString("ModRiesgoExistePorConsultarModRiesgoPorNombreRiesgoAndidEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ModRiesgoYaExistePorCodigoAndidEmpresa() As String
            Get
                Return ResourceManager.GetString("ModRiesgoYaExistePorCodigoAndidEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MotivoEstadoRecomendacionYaExiste() As String
            Get
                Return ResourceManager.GetString("MotivoEstadoRecomendacionYaExiste", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MotivoIncumplimientoRelacionadoConGuia() As String
            Get
                Return ResourceManager.GetString("MotivoIncumplimientoRelacionadoConGuia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MotivoIncumplimientoRelacionadoConGuiaBcp() As String
            Get
                Return ResourceManager.GetString("MotivoIncumplimientoRelacionadoConGuiaBcp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MotivoIncumplimientoYaExiste() As String
            Get
                Return ResourceManager.GetString("MotivoIncumplimientoYaExiste", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OficinaExistenteEnEstudioOficina() As String
            Get
                Return ResourceManager.GetString("OficinaExistenteEnEstudioOficina", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OficinaExistePorConsultarOficinaPorCodigoAndidArea() As String
            Get
                Return ResourceManager.GetString("OficinaExistePorConsultarOficinaPorCodigoAndidArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OficinaExistePorConsultarOficinaPoridZonaAndidAreaAndnombreOficina() As String
            Get
                Return ResourceManager.GetString("OficinaExistePorConsultarOficinaPoridZonaAndidAreaAndnombreOficina", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RangoDDControlesNoPuedSermayorRangoADControles() As String
            Get
                Return ResourceManager.GetString("RangoDDControlesNoPuedSermayorRangoADControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RelacionEscenarioObjetivoControl() As String
            Get
                Return ResourceManager.GetString("RelacionEscenarioObjetivoControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RelacionExisteEnEstudio() As String
            Get
                Return ResourceManager.GetString("RelacionExisteEnEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RelacionYaExiste() As String
            Get
                Return ResourceManager.GetString("RelacionYaExiste", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RiesgoDDControlesNoPuedSermayorRI() As String
            Get
                Return ResourceManager.GetString("RiesgoDDControlesNoPuedSermayorRI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SeleccionCategoriaObligatoria() As String
            Get
                Return ResourceManager.GetString("SeleccionCategoriaObligatoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SubcategoriaExistenteEnEventoSubcategoria() As String
            Get
                Return ResourceManager.GetString("SubcategoriaExistenteEnEventoSubcategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SubcategoriaExistePorDescripcionYCategoria() As String
            Get
                Return ResourceManager.GetString("SubcategoriaExistePorDescripcionYCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SumatoriaActivosFueraDeRango() As String
            Get
                Return ResourceManager.GetString("SumatoriaActivosFueraDeRango", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SumatoriaActivosMenorARango() As String
            Get
                Return ResourceManager.GetString("SumatoriaActivosMenorARango", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoRiesgoExistenteEnEstudioAmenaza() As String
            Get
                Return ResourceManager.GetString("TipoRiesgoExistenteEnEstudioAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoRiesgoExistePorDescripcion() As String
            Get
                Return ResourceManager.GetString("TipoRiesgoExistePorDescripcion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VulnerabilidadExistenteEnEstudioAmenaza() As String
            Get
                Return ResourceManager.GetString("VulnerabilidadExistenteEnEstudioAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ZonaExistePorConsultarZonaPorCodigoAndidEmpresa() As String
            Get
                Return ResourceManager.GetString("ZonaExistePorConsultarZonaPorCodigoAndidEmpresa", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
