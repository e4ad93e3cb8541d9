Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Class Idioma
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Com.Alvozo.Reportes.Idioma", GetType(Idioma).Assembly)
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
        
        Friend Shared ReadOnly Property A() As String
            Get
                Return ResourceManager.GetString("A", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property aa() As String
            Get
                Return ResourceManager.GetString("aa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AccionDeTratamiento() As String
            Get
                Return ResourceManager.GetString("AccionDeTratamiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AccionesCorrectivas() As String
            Get
                Return ResourceManager.GetString("AccionesCorrectivas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AccionesRecomendadas() As String
            Get
                Return ResourceManager.GetString("AccionesRecomendadas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AccionMejoramiento() As String
            Get
                Return ResourceManager.GetString("AccionMejoramiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AccionTratamiento() As String
            Get
                Return ResourceManager.GetString("AccionTratamiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Aceptable() As String
            Get
                Return ResourceManager.GetString("Aceptable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Aceptado() As String
            Get
                Return ResourceManager.GetString("Aceptado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Aceptadoconobservaciones() As String
            Get
                Return ResourceManager.GetString("Aceptadoconobservaciones", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AceptadosinObservaciones() As String
            Get
                Return ResourceManager.GetString("AceptadosinObservaciones", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Actividad() As String
            Get
                Return ResourceManager.GetString("Actividad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ActividadAsociada() As String
            Get
                Return ResourceManager.GetString("ActividadAsociada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Actividades() As String
            Get
                Return ResourceManager.GetString("Actividades", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Activo() As String
            Get
                Return ResourceManager.GetString("Activo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ActivosImpactados() As String
            Get
                Return ResourceManager.GetString("ActivosImpactados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Adquisicion() As String
            Get
                Return ResourceManager.GetString("Adquisicion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Agente() As String
            Get
                Return ResourceManager.GetString("Agente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Agentes() As String
            Get
                Return ResourceManager.GetString("Agentes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AgentesGenerar() As String
            Get
                Return ResourceManager.GetString("AgentesGenerar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AlacancePruebasCumplimiento() As String
            Get
                Return ResourceManager.GetString("AlacancePruebasCumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Alcance() As String
            Get
                Return ResourceManager.GetString("Alcance", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AlcanceAuditoria() As String
            Get
                Return ResourceManager.GetString("AlcanceAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AlcanceEtapa7() As String
            Get
                Return ResourceManager.GetString("AlcanceEtapa7", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AlcancePCXSitioAmenaza() As String
            Get
                Return ResourceManager.GetString("AlcancePCXSitioAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AlcancePrueba() As String
            Get
                Return ResourceManager.GetString("AlcancePrueba", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AlcancePruebaSustantiva() As String
            Get
                Return ResourceManager.GetString("AlcancePruebaSustantiva", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property alcanceTablaCIDetallado() As String
            Get
                Return ResourceManager.GetString("alcanceTablaCIDetallado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Alternativa() As String
            Get
                Return ResourceManager.GetString("Alternativa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AlternativaDeManejo() As String
            Get
                Return ResourceManager.GetString("AlternativaDeManejo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AlternativaDeTRatamientoDelRiesgo() As String
            Get
                Return ResourceManager.GetString("AlternativaDeTRatamientoDelRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AlternativasDeManejo() As String
            Get
                Return ResourceManager.GetString("AlternativasDeManejo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Alto() As String
            Get
                Return ResourceManager.GetString("Alto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Amenaza() As String
            Get
                Return ResourceManager.GetString("Amenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AmenazaImpactada() As String
            Get
                Return ResourceManager.GetString("AmenazaImpactada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AmenazaObjeto() As String
            Get
                Return ResourceManager.GetString("AmenazaObjeto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Amenazas() As String
            Get
                Return ResourceManager.GetString("Amenazas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AmenazaSeleccionadaSustantiva() As String
            Get
                Return ResourceManager.GetString("AmenazaSeleccionadaSustantiva", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AmenazasImpactoControl() As String
            Get
                Return ResourceManager.GetString("AmenazasImpactoControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Amenazasobjetopruebas() As String
            Get
                Return ResourceManager.GetString("Amenazasobjetopruebas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Anexos() As String
            Get
                Return ResourceManager.GetString("Anexos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AnexosPruebas() As String
            Get
                Return ResourceManager.GetString("AnexosPruebas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AnexosSeguimientoControlInterno() As String
            Get
                Return ResourceManager.GetString("AnexosSeguimientoControlInterno", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AnexosSeguimientoPruebasCumplimiento() As String
            Get
                Return ResourceManager.GetString("AnexosSeguimientoPruebasCumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AnexosSeguimientoPruebasSustantivas() As String
            Get
                Return ResourceManager.GetString("AnexosSeguimientoPruebasSustantivas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AntesDeControles() As String
            Get
                Return ResourceManager.GetString("AntesDeControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Anuladas() As String
            Get
                Return ResourceManager.GetString("Anuladas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ApellidoUsuario() As String
            Get
                Return ResourceManager.GetString("ApellidoUsuario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Aplazadas() As String
            Get
                Return ResourceManager.GetString("Aplazadas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Aplica() As String
            Get
                Return ResourceManager.GetString("Aplica", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Aplicable() As String
            Get
                Return ResourceManager.GetString("Aplicable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Apropiada() As String
            Get
                Return ResourceManager.GetString("Apropiada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Area() As String
            Get
                Return ResourceManager.GetString("Area", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AreaOrganizacional() As String
            Get
                Return ResourceManager.GetString("AreaOrganizacional", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AreaOrganizacionalResponsable() As String
            Get
                Return ResourceManager.GetString("AreaOrganizacionalResponsable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AreaOrganizacionalSupervisora() As String
            Get
                Return ResourceManager.GetString("AreaOrganizacionalSupervisora", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AreasAuditadas() As String
            Get
                Return ResourceManager.GetString("AreasAuditadas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AreasOrganizacionales() As String
            Get
                Return ResourceManager.GetString("AreasOrganizacionales", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AreasVsCantidadEventos() As String
            Get
                Return ResourceManager.GetString("AreasVsCantidadEventos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AreasVsCuantia() As String
            Get
                Return ResourceManager.GetString("AreasVsCuantia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AreasyTeceros() As String
            Get
                Return ResourceManager.GetString("AreasyTeceros", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Auditor() As String
            Get
                Return ResourceManager.GetString("Auditor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property auditoresAsignados() As String
            Get
                Return ResourceManager.GetString("auditoresAsignados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Auditoria() As String
            Get
                Return ResourceManager.GetString("Auditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AuditoriaBR() As String
            Get
                Return ResourceManager.GetString("AuditoriaBR", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AuditorResponsable() As String
            Get
                Return ResourceManager.GetString("AuditorResponsable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Bajo() As String
            Get
                Return ResourceManager.GetString("Bajo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BaseDatos() As String
            Get
                Return ResourceManager.GetString("BaseDatos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BENEF() As String
            Get
                Return ResourceManager.GetString("BENEF", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Beneficio() As String
            Get
                Return ResourceManager.GetString("Beneficio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property C() As String
            Get
                Return ResourceManager.GetString("C", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property calificacionesImpacto() As String
            Get
                Return ResourceManager.GetString("calificacionesImpacto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CalificacionRiesgoInherente() As String
            Get
                Return ResourceManager.GetString("CalificacionRiesgoInherente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cantidad() As String
            Get
                Return ResourceManager.GetString("Cantidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadAuditores() As String
            Get
                Return ResourceManager.GetString("CantidadAuditores", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadAuditorias() As String
            Get
                Return ResourceManager.GetString("CantidadAuditorias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadCuantiaPerdidaArea() As String
            Get
                Return ResourceManager.GetString("CantidadCuantiaPerdidaArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadCuantiaPerdidaAreaPorRangoCuantia() As String
            Get
                Return ResourceManager.GetString("CantidadCuantiaPerdidaAreaPorRangoCuantia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadCuantiaPerdidaAreaPorRangoFecha() As String
            Get
                Return ResourceManager.GetString("CantidadCuantiaPerdidaAreaPorRangoFecha", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadCuantiaPerdidaCategoria() As String
            Get
                Return ResourceManager.GetString("CantidadCuantiaPerdidaCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadCuantiaPerdidaCategoriaPorRangoCuantia() As String
            Get
                Return ResourceManager.GetString("CantidadCuantiaPerdidaCategoriaPorRangoCuantia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadCuantiaPerdidaCategoriaPorRangoFecha() As String
            Get
                Return ResourceManager.GetString("CantidadCuantiaPerdidaCategoriaPorRangoFecha", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadCuantiaPerdidaLinea() As String
            Get
                Return ResourceManager.GetString("CantidadCuantiaPerdidaLinea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadCuantiaPerdidaLineaPorRangoCuantia() As String
            Get
                Return ResourceManager.GetString("CantidadCuantiaPerdidaLineaPorRangoCuantia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadCuantiaPerdidaLineaPorRangoFecha() As String
            Get
                Return ResourceManager.GetString("CantidadCuantiaPerdidaLineaPorRangoFecha", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadCuantiaPerdidaTipoPerdida() As String
            Get
                Return ResourceManager.GetString("CantidadCuantiaPerdidaTipoPerdida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadCuantiaPerdidaTipoPerdidaPorRangoCuantia() As String
            Get
                Return ResourceManager.GetString("CantidadCuantiaPerdidaTipoPerdidaPorRangoCuantia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadCuantiaPerdidaTipoPerdidaPorRangoFecha() As String
            Get
                Return ResourceManager.GetString("CantidadCuantiaPerdidaTipoPerdidaPorRangoFecha", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadCuantiaPerdidaZona() As String
            Get
                Return ResourceManager.GetString("CantidadCuantiaPerdidaZona", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadCuantiaPerdidaZonaPorRangoCuantia() As String
            Get
                Return ResourceManager.GetString("CantidadCuantiaPerdidaZonaPorRangoCuantia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadCuantiaPerdidaZonaPorRangoFecha() As String
            Get
                Return ResourceManager.GetString("CantidadCuantiaPerdidaZonaPorRangoFecha", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadDeAmenazas() As String
            Get
                Return ResourceManager.GetString("CantidadDeAmenazas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CantidadVeces() As String
            Get
                Return ResourceManager.GetString("CantidadVeces", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Caracteristica() As String
            Get
                Return ResourceManager.GetString("Caracteristica", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CaracteristicaInformacion() As String
            Get
                Return ResourceManager.GetString("CaracteristicaInformacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CaracteristicaSeleccionada() As String
            Get
                Return ResourceManager.GetString("CaracteristicaSeleccionada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cargo() As String
            Get
                Return ResourceManager.GetString("Cargo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CargoAA() As String
            Get
                Return ResourceManager.GetString("CargoAA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CargoEjecutor() As String
            Get
                Return ResourceManager.GetString("CargoEjecutor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CargoResponsable() As String
            Get
                Return ResourceManager.GetString("CargoResponsable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CargoRI() As String
            Get
                Return ResourceManager.GetString("CargoRI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CargoRS() As String
            Get
                Return ResourceManager.GetString("CargoRS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CargoSupervisor() As String
            Get
                Return ResourceManager.GetString("CargoSupervisor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CasiSiempre() As String
            Get
                Return ResourceManager.GetString("CasiSiempre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Categoria() As String
            Get
                Return ResourceManager.GetString("Categoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CategoriaRiesgo() As String
            Get
                Return ResourceManager.GetString("CategoriaRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Categorias() As String
            Get
                Return ResourceManager.GetString("Categorias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property categoriasperfildos() As String
            Get
                Return ResourceManager.GetString("categoriasperfildos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CategoriasVsCantidadEventos() As String
            Get
                Return ResourceManager.GetString("CategoriasVsCantidadEventos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CategoriasVsCuantia() As String
            Get
                Return ResourceManager.GetString("CategoriasVsCuantia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Causas() As String
            Get
                Return ResourceManager.GetString("Causas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CausasHallazgo() As String
            Get
                Return ResourceManager.GetString("CausasHallazgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cedula() As String
            Get
                Return ResourceManager.GetString("Cedula", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CifraCritica() As String
            Get
                Return ResourceManager.GetString("CifraCritica", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CifrCritica() As String
            Get
                Return ResourceManager.GetString("CifrCritica", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Clase() As String
            Get
                Return ResourceManager.GetString("Clase", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ClaseControl() As String
            Get
                Return ResourceManager.GetString("ClaseControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ClaseEstudio() As String
            Get
                Return ResourceManager.GetString("ClaseEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ClasesriesgoCriticas() As String
            Get
                Return ResourceManager.GetString("ClasesriesgoCriticas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ClientesAplicacion() As String
            Get
                Return ResourceManager.GetString("ClientesAplicacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ClientesProceso() As String
            Get
                Return ResourceManager.GetString("ClientesProceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Comentario() As String
            Get
                Return ResourceManager.GetString("Comentario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ComentarioBackup() As String
            Get
                Return ResourceManager.GetString("ComentarioBackup", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Comentarios() As String
            Get
                Return ResourceManager.GetString("Comentarios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ComparacionRiesgosPruebas() As String
            Get
                Return ResourceManager.GetString("ComparacionRiesgosPruebas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ComparacionRiesgoSustantiva() As String
            Get
                Return ResourceManager.GetString("ComparacionRiesgoSustantiva", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Conclusion() As String
            Get
                Return ResourceManager.GetString("Conclusion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConclusionSatisfaccion() As String
            Get
                Return ResourceManager.GetString("ConclusionSatisfaccion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConformidadControlInterno() As String
            Get
                Return ResourceManager.GetString("ConformidadControlInterno", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConformidadNormasAuditoria() As String
            Get
                Return ResourceManager.GetString("ConformidadNormasAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConformidadPruebas() As String
            Get
                Return ResourceManager.GetString("ConformidadPruebas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConsecuenciasOrganizacion() As String
            Get
                Return ResourceManager.GetString("ConsecuenciasOrganizacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Contabilizacion() As String
            Get
                Return ResourceManager.GetString("Contabilizacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Contestado() As String
            Get
                Return ResourceManager.GetString("Contestado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Control() As String
            Get
                Return ResourceManager.GetString("Control", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ControlAplicado() As String
            Get
                Return ResourceManager.GetString("ControlAplicado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Controlaverificar() As String
            Get
                Return ResourceManager.GetString("Controlaverificar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Controles() As String
            Get
                Return ResourceManager.GetString("Controles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ControlesExistentes() As String
            Get
                Return ResourceManager.GetString("ControlesExistentes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ControlesVerificados() As String
            Get
                Return ResourceManager.GetString("ControlesVerificados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ControlesXTecnica() As String
            Get
                Return ResourceManager.GetString("ControlesXTecnica", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ControlGuia() As String
            Get
                Return ResourceManager.GetString("ControlGuia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ControlInterno() As String
            Get
                Return ResourceManager.GetString("ControlInterno", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CorreoElectronico() As String
            Get
                Return ResourceManager.GetString("CorreoElectronico", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CosnsolidaAreas() As String
            Get
                Return ResourceManager.GetString("CosnsolidaAreas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Costo() As String
            Get
                Return ResourceManager.GetString("Costo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CostoAproximado() As String
            Get
                Return ResourceManager.GetString("CostoAproximado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CostoBeneficio() As String
            Get
                Return ResourceManager.GetString("CostoBeneficio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CostoControles() As String
            Get
                Return ResourceManager.GetString("CostoControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CostoCTL() As String
            Get
                Return ResourceManager.GetString("CostoCTL", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property costohora() As String
            Get
                Return ResourceManager.GetString("costohora", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CostoHoras() As String
            Get
                Return ResourceManager.GetString("CostoHoras", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Costos() As String
            Get
                Return ResourceManager.GetString("Costos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CostoTotal() As String
            Get
                Return ResourceManager.GetString("CostoTotal", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CostoTotalAuditoria() As String
            Get
                Return ResourceManager.GetString("CostoTotalAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CostoTotalOtrosRecursos() As String
            Get
                Return ResourceManager.GetString("CostoTotalOtrosRecursos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CreadorTodos() As String
            Get
                Return ResourceManager.GetString("CreadorTodos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Criterio() As String
            Get
                Return ResourceManager.GetString("Criterio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CriterioActivacion() As String
            Get
                Return ResourceManager.GetString("CriterioActivacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CriterioCobit() As String
            Get
                Return ResourceManager.GetString("CriterioCobit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Criterios() As String
            Get
                Return ResourceManager.GetString("Criterios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CriteriosEvaluacion() As String
            Get
                Return ResourceManager.GetString("CriteriosEvaluacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Criticidad() As String
            Get
                Return ResourceManager.GetString("Criticidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cronograma() As String
            Get
                Return ResourceManager.GetString("Cronograma", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CS() As String
            Get
                Return ResourceManager.GetString("CS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CuantiaML() As String
            Get
                Return ResourceManager.GetString("CuantiaML", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CuantiaRecuperada() As String
            Get
                Return ResourceManager.GetString("CuantiaRecuperada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CuantiaRecuperadaPorSeguro() As String
            Get
                Return ResourceManager.GetString("CuantiaRecuperadaPorSeguro", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CuestionarioCriterio() As String
            Get
                Return ResourceManager.GetString("CuestionarioCriterio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CumpleLaMezcla() As String
            Get
                Return ResourceManager.GetString("CumpleLaMezcla", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cumplimiento() As String
            Get
                Return ResourceManager.GetString("Cumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CumplimientoNormaPorArea() As String
            Get
                Return ResourceManager.GetString("CumplimientoNormaPorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CumplimientoPorArea() As String
            Get
                Return ResourceManager.GetString("CumplimientoPorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CumplimientoPorcent() As String
            Get
                Return ResourceManager.GetString("CumplimientoPorcent", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Dato() As String
            Get
                Return ResourceManager.GetString("Dato", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DatosAplicativo() As String
            Get
                Return ResourceManager.GetString("DatosAplicativo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DatoVerificado() As String
            Get
                Return ResourceManager.GetString("DatoVerificado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DatoVerificar() As String
            Get
                Return ResourceManager.GetString("DatoVerificar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Debilidades() As String
            Get
                Return ResourceManager.GetString("Debilidades", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DeCategoriasMatrizPlan() As String
            Get
                Return ResourceManager.GetString("DeCategoriasMatrizPlan", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Deficiente() As String
            Get
                Return ResourceManager.GetString("Deficiente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Definitivo() As String
            Get
                Return ResourceManager.GetString("Definitivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Dependencias() As String
            Get
                Return ResourceManager.GetString("Dependencias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DependenciasPresentar() As String
            Get
                Return ResourceManager.GetString("DependenciasPresentar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Descripcion() As String
            Get
                Return ResourceManager.GetString("Descripcion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DescripcionDetallada() As String
            Get
                Return ResourceManager.GetString("DescripcionDetallada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DescripcionEvento() As String
            Get
                Return ResourceManager.GetString("DescripcionEvento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DescripcionHallazgo() As String
            Get
                Return ResourceManager.GetString("DescripcionHallazgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property descripcionimpacto() As String
            Get
                Return ResourceManager.GetString("descripcionimpacto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DescripcionIntervencion() As String
            Get
                Return ResourceManager.GetString("DescripcionIntervencion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Descubrimiento() As String
            Get
                Return ResourceManager.GetString("Descubrimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Desde() As String
            Get
                Return ResourceManager.GetString("Desde", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DespuesDeControles() As String
            Get
                Return ResourceManager.GetString("DespuesDeControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DestinoInformacion() As String
            Get
                Return ResourceManager.GetString("DestinoInformacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Detalle() As String
            Get
                Return ResourceManager.GetString("Detalle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DetalleEvaluacionCumplimientoControles() As String
            Get
                Return ResourceManager.GetString("DetalleEvaluacionCumplimientoControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property detalleHallazgo() As String
            Get
                Return ResourceManager.GetString("detalleHallazgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DiasCalendarioRequeridos() As String
            Get
                Return ResourceManager.GetString("DiasCalendarioRequeridos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DiasFeriadosNohabiles() As String
            Get
                Return ResourceManager.GetString("DiasFeriadosNohabiles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DiasHablilesRequeridos() As String
            Get
                Return ResourceManager.GetString("DiasHablilesRequeridos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property diferencia() As String
            Get
                Return ResourceManager.GetString("diferencia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Direccion() As String
            Get
                Return ResourceManager.GetString("Direccion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Divisa() As String
            Get
                Return ResourceManager.GetString("Divisa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Doble() As String
            Get
                Return ResourceManager.GetString("Doble", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Documentacion() As String
            Get
                Return ResourceManager.GetString("Documentacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DocumentacionAplicable() As String
            Get
                Return ResourceManager.GetString("DocumentacionAplicable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DocumentacionAplicacion() As String
            Get
                Return ResourceManager.GetString("DocumentacionAplicacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Duracionestimada() As String
            Get
                Return ResourceManager.GetString("Duracionestimada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DuracionProyecto() As String
            Get
                Return ResourceManager.GetString("DuracionProyecto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property E() As String
            Get
                Return ResourceManager.GetString("E", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Efectividad() As String
            Get
                Return ResourceManager.GetString("Efectividad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EfectividadAccionesDeTratamiento() As String
            Get
                Return ResourceManager.GetString("EfectividadAccionesDeTratamiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EfectividadAT() As String
            Get
                Return ResourceManager.GetString("EfectividadAT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Eficacia() As String
            Get
                Return ResourceManager.GetString("Eficacia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EjecucionSeguimientoCI() As String
            Get
                Return ResourceManager.GetString("EjecucionSeguimientoCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EjecucionSeguimientoPC() As String
            Get
                Return ResourceManager.GetString("EjecucionSeguimientoPC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EjecucionSeguimientoPS() As String
            Get
                Return ResourceManager.GetString("EjecucionSeguimientoPS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Ejecutadopor() As String
            Get
                Return ResourceManager.GetString("Ejecutadopor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Ejecutor() As String
            Get
                Return ResourceManager.GetString("Ejecutor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property elaboradopor() As String
            Get
                Return ResourceManager.GetString("elaboradopor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ElementosAuditar() As String
            Get
                Return ResourceManager.GetString("ElementosAuditar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Email() As String
            Get
                Return ResourceManager.GetString("Email", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Empresa() As String
            Get
                Return ResourceManager.GetString("Empresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EmpresaporAuditar() As String
            Get
                Return ResourceManager.GetString("EmpresaporAuditar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Empresas() As String
            Get
                Return ResourceManager.GetString("Empresas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EncargadoSupervisar() As String
            Get
                Return ResourceManager.GetString("EncargadoSupervisar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EncargadoTomarAccion() As String
            Get
                Return ResourceManager.GetString("EncargadoTomarAccion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Enproceso() As String
            Get
                Return ResourceManager.GetString("Enproceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Entidad() As String
            Get
                Return ResourceManager.GetString("Entidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EntradasAplicacion() As String
            Get
                Return ResourceManager.GetString("EntradasAplicacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EntradasProceso() As String
            Get
                Return ResourceManager.GetString("EntradasProceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Escena() As String
            Get
                Return ResourceManager.GetString("Escena", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Escenario() As String
            Get
                Return ResourceManager.GetString("Escenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EscenariodeRiesgo() As String
            Get
                Return ResourceManager.GetString("EscenariodeRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Escenarios() As String
            Get
                Return ResourceManager.GetString("Escenarios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EscenariosdelobjetodeEstudio() As String
            Get
                Return ResourceManager.GetString("EscenariosdelobjetodeEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EscenariosImpactadosAmenazas() As String
            Get
                Return ResourceManager.GetString("EscenariosImpactadosAmenazas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EscenariosPresentar() As String
            Get
                Return ResourceManager.GetString("EscenariosPresentar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EspacioDiscoDuro() As String
            Get
                Return ResourceManager.GetString("EspacioDiscoDuro", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Especificaciones() As String
            Get
                Return ResourceManager.GetString("Especificaciones", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Estado() As String
            Get
                Return ResourceManager.GetString("Estado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EstadoAccionDeMejoramiento() As String
            Get
                Return ResourceManager.GetString("EstadoAccionDeMejoramiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EstadoAccionTratamiento() As String
            Get
                Return ResourceManager.GetString("EstadoAccionTratamiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EstadoAtencion() As String
            Get
                Return ResourceManager.GetString("EstadoAtencion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EstadoDeRiesgo() As String
            Get
                Return ResourceManager.GetString("EstadoDeRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EstadoRecomendaciones() As String
            Get
                Return ResourceManager.GetString("EstadoRecomendaciones", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EstadoRiesgo() As String
            Get
                Return ResourceManager.GetString("EstadoRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EstandaresComparacion() As String
            Get
                Return ResourceManager.GetString("EstandaresComparacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property etapa() As String
            Get
                Return ResourceManager.GetString("etapa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Evaluacion() As String
            Get
                Return ResourceManager.GetString("Evaluacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EvaluacionCaracteristica() As String
            Get
                Return ResourceManager.GetString("EvaluacionCaracteristica", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EvaluacionControles() As String
            Get
                Return ResourceManager.GetString("EvaluacionControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EvaluacionPEporCategoria() As String
            Get
                Return ResourceManager.GetString("EvaluacionPEporCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EvaluacionPEpordependencia() As String
            Get
                Return ResourceManager.GetString("EvaluacionPEpordependencia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EvaluacionPEporEscenario() As String
            Get
                Return ResourceManager.GetString("EvaluacionPEporEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EventoOperativo() As String
            Get
                Return ResourceManager.GetString("EventoOperativo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EvidenciaActivacion() As String
            Get
                Return ResourceManager.GetString("EvidenciaActivacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ExcepcionLeve() As String
            Get
                Return ResourceManager.GetString("ExcepcionLeve", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ExcepcionSignificativa() As String
            Get
                Return ResourceManager.GetString("ExcepcionSignificativa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ExpoRiesgo() As String
            Get
                Return ResourceManager.GetString("ExpoRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ExpoRiesgoGraf() As String
            Get
                Return ResourceManager.GetString("ExpoRiesgoGraf", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property exposiciona() As String
            Get
                Return ResourceManager.GetString("exposiciona", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property exposicionde() As String
            Get
                Return ResourceManager.GetString("exposicionde", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Externa() As String
            Get
                Return ResourceManager.GetString("Externa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Externo() As String
            Get
                Return ResourceManager.GetString("Externo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property extremo() As String
            Get
                Return ResourceManager.GetString("extremo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Factor() As String
            Get
                Return ResourceManager.GetString("Factor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FactorA() As String
            Get
                Return ResourceManager.GetString("FactorA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FactorCostocosteado() As String
            Get
                Return ResourceManager.GetString("FactorCostocosteado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FactorReduccion() As String
            Get
                Return ResourceManager.GetString("FactorReduccion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FCompro() As String
            Get
                Return ResourceManager.GetString("FCompro", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Fecha() As String
            Get
                Return ResourceManager.GetString("Fecha", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaComentarioTodos() As String
            Get
                Return ResourceManager.GetString("FechaComentarioTodos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaCompromiso() As String
            Get
                Return ResourceManager.GetString("FechaCompromiso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaCompromisoAuditor() As String
            Get
                Return ResourceManager.GetString("FechaCompromisoAuditor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaCompromisoSupervisor() As String
            Get
                Return ResourceManager.GetString("FechaCompromisoSupervisor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property fechaconsumo() As String
            Get
                Return ResourceManager.GetString("fechaconsumo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaCorte() As String
            Get
                Return ResourceManager.GetString("FechaCorte", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaCreacionTodos() As String
            Get
                Return ResourceManager.GetString("FechaCreacionTodos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaDefinicion() As String
            Get
                Return ResourceManager.GetString("FechaDefinicion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaElaboracion() As String
            Get
                Return ResourceManager.GetString("FechaElaboracion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaFin() As String
            Get
                Return ResourceManager.GetString("FechaFin", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaInicio() As String
            Get
                Return ResourceManager.GetString("FechaInicio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaInicioDesarrollo() As String
            Get
                Return ResourceManager.GetString("FechaInicioDesarrollo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaPlan() As String
            Get
                Return ResourceManager.GetString("FechaPlan", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaReporte() As String
            Get
                Return ResourceManager.GetString("FechaReporte", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaRevision() As String
            Get
                Return ResourceManager.GetString("FechaRevision", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Fechas() As String
            Get
                Return ResourceManager.GetString("Fechas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaValidacion() As String
            Get
                Return ResourceManager.GetString("FechaValidacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Fin() As String
            Get
                Return ResourceManager.GetString("Fin", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Final() As String
            Get
                Return ResourceManager.GetString("Final", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FraseCortesia() As String
            Get
                Return ResourceManager.GetString("FraseCortesia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FraseDespedida() As String
            Get
                Return ResourceManager.GetString("FraseDespedida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Frecuencia() As String
            Get
                Return ResourceManager.GetString("Frecuencia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrecuenciaAnual() As String
            Get
                Return ResourceManager.GetString("FrecuenciaAnual", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrecuenciaOcurrencia() As String
            Get
                Return ResourceManager.GetString("FrecuenciaOcurrencia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrecuenciaOcurrenciaAntesDeControles() As String
            Get
                Return ResourceManager.GetString("FrecuenciaOcurrenciaAntesDeControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrecuenciaOcurrenciaDespuesDeControles() As String
            Get
                Return ResourceManager.GetString("FrecuenciaOcurrenciaDespuesDeControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FSegui() As String
            Get
                Return ResourceManager.GetString("FSegui", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FuenteInformacion() As String
            Get
                Return ResourceManager.GetString("FuenteInformacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Funcionario() As String
            Get
                Return ResourceManager.GetString("Funcionario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GradoSatisfaccion() As String
            Get
                Return ResourceManager.GetString("GradoSatisfaccion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HalalzgosSitioResumido() As String
            Get
                Return ResourceManager.GetString("HalalzgosSitioResumido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Hallazgo() As String
            Get
                Return ResourceManager.GetString("Hallazgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HallazgoPruebaSustantiva() As String
            Get
                Return ResourceManager.GetString("HallazgoPruebaSustantiva", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Hallazgos() As String
            Get
                Return ResourceManager.GetString("Hallazgos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HallazgosConsolidaporAreaySitio() As String
            Get
                Return ResourceManager.GetString("HallazgosConsolidaporAreaySitio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property hallazgosInformeDetCI() As String
            Get
                Return ResourceManager.GetString("hallazgosInformeDetCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HallazgosyrecomendacionesCI() As String
            Get
                Return ResourceManager.GetString("HallazgosyrecomendacionesCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HallazgosyRecomendacionesxAreaySitio() As String
            Get
                Return ResourceManager.GetString("HallazgosyRecomendacionesxAreaySitio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HallazgosyRecomendacionesxSitio() As String
            Get
                Return ResourceManager.GetString("HallazgosyRecomendacionesxSitio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HallazgoyrecomendacionesporSitio() As String
            Get
                Return ResourceManager.GetString("HallazgoyrecomendacionesporSitio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HardwareReq() As String
            Get
                Return ResourceManager.GetString("HardwareReq", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Hasta() As String
            Get
                Return ResourceManager.GetString("Hasta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HerramientasSoftware() As String
            Get
                Return ResourceManager.GetString("HerramientasSoftware", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Horas() As String
            Get
                Return ResourceManager.GetString("Horas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property horasestimadas() As String
            Get
                Return ResourceManager.GetString("horasestimadas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HorasPromedio() As String
            Get
                Return ResourceManager.GetString("HorasPromedio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property horasreales() As String
            Get
                Return ResourceManager.GetString("horasreales", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HorasReq() As String
            Get
                Return ResourceManager.GetString("HorasReq", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property I() As String
            Get
                Return ResourceManager.GetString("I", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Id() As String
            Get
                Return ResourceManager.GetString("Id", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IdAgente() As String
            Get
                Return ResourceManager.GetString("IdAgente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IdAmenaza() As String
            Get
                Return ResourceManager.GetString("IdAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IdArea() As String
            Get
                Return ResourceManager.GetString("IdArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IdEmpresa() As String
            Get
                Return ResourceManager.GetString("IdEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IdEstudio() As String
            Get
                Return ResourceManager.GetString("IdEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IdMacroproceso() As String
            Get
                Return ResourceManager.GetString("IdMacroproceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IdOficina() As String
            Get
                Return ResourceManager.GetString("IdOficina", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IdRec() As String
            Get
                Return ResourceManager.GetString("IdRec", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property idRegional() As String
            Get
                Return ResourceManager.GetString("idRegional", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property idSitio() As String
            Get
                Return ResourceManager.GetString("idSitio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Impacto() As String
            Get
                Return ResourceManager.GetString("Impacto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ImpactoAntesDeControles() As String
            Get
                Return ResourceManager.GetString("ImpactoAntesDeControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ImpactoDespuesDeControles() As String
            Get
                Return ResourceManager.GetString("ImpactoDespuesDeControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ImpactoeconomicoEstimado() As String
            Get
                Return ResourceManager.GetString("ImpactoeconomicoEstimado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ImpactoExpoRiesgo() As String
            Get
                Return ResourceManager.GetString("ImpactoExpoRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Impactooperacionalestimado() As String
            Get
                Return ResourceManager.GetString("Impactooperacionalestimado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Implantadas() As String
            Get
                Return ResourceManager.GetString("Implantadas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Implicaciones() As String
            Get
                Return ResourceManager.GetString("Implicaciones", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Incidentes() As String
            Get
                Return ResourceManager.GetString("Incidentes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Incluireninforme() As String
            Get
                Return ResourceManager.GetString("Incluireninforme", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Indicadores() As String
            Get
                Return ResourceManager.GetString("Indicadores", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IndicadoresProceso() As String
            Get
                Return ResourceManager.GetString("IndicadoresProceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property infDefinitivo() As String
            Get
                Return ResourceManager.GetString("infDefinitivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InfDetalladoAuditoriaE6() As String
            Get
                Return ResourceManager.GetString("InfDetalladoAuditoriaE6", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InfDetalladoAuditoriaE7() As String
            Get
                Return ResourceManager.GetString("InfDetalladoAuditoriaE7", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InfEjecutivoSustantivo() As String
            Get
                Return ResourceManager.GetString("InfEjecutivoSustantivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InfoReq() As String
            Get
                Return ResourceManager.GetString("InfoReq", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InformacionGeneral() As String
            Get
                Return ResourceManager.GetString("InformacionGeneral", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InformacionManeja() As String
            Get
                Return ResourceManager.GetString("InformacionManeja", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InForme() As String
            Get
                Return ResourceManager.GetString("InForme", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InformeCIE8() As String
            Get
                Return ResourceManager.GetString("InformeCIE8", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InformeDetallado() As String
            Get
                Return ResourceManager.GetString("InformeDetallado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property informeDetalladoMayuscula() As String
            Get
                Return ResourceManager.GetString("informeDetalladoMayuscula", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InformeDetalladoPortada() As String
            Get
                Return ResourceManager.GetString("InformeDetalladoPortada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InformeDetalladoTitCI() As String
            Get
                Return ResourceManager.GetString("InformeDetalladoTitCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InformeEjecutivoPruebasCumplimiento() As String
            Get
                Return ResourceManager.GetString("InformeEjecutivoPruebasCumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InformeFinalPortada() As String
            Get
                Return ResourceManager.GetString("InformeFinalPortada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InformePCE8() As String
            Get
                Return ResourceManager.GetString("InformePCE8", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InformePSE8() As String
            Get
                Return ResourceManager.GetString("InformePSE8", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InfPor() As String
            Get
                Return ResourceManager.GetString("InfPor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InfPreliminar() As String
            Get
                Return ResourceManager.GetString("InfPreliminar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IngresarRespuesta() As String
            Get
                Return ResourceManager.GetString("IngresarRespuesta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Inicio() As String
            Get
                Return ResourceManager.GetString("Inicio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Instalacion() As String
            Get
                Return ResourceManager.GetString("Instalacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Insuficiente() As String
            Get
                Return ResourceManager.GetString("Insuficiente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Interna() As String
            Get
                Return ResourceManager.GetString("Interna", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Interno() As String
            Get
                Return ResourceManager.GetString("Interno", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property InternoExterno() As String
            Get
                Return ResourceManager.GetString("InternoExterno", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IntervencionTerceros() As String
            Get
                Return ResourceManager.GetString("IntervencionTerceros", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property JefeProyecto() As String
            Get
                Return ResourceManager.GetString("JefeProyecto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblAtributosControl() As String
            Get
                Return ResourceManager.GetString("lblAtributosControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDr() As String
            Get
                Return ResourceManager.GetString("lblDr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMultiple() As String
            Get
                Return ResourceManager.GetString("lblMultiple", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblSr() As String
            Get
                Return ResourceManager.GetString("lblSr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblUnica() As String
            Get
                Return ResourceManager.GetString("lblUnica", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Licencia() As String
            Get
                Return ResourceManager.GetString("Licencia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LineaOperativa() As String
            Get
                Return ResourceManager.GetString("LineaOperativa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LineasVsCantidadEventos() As String
            Get
                Return ResourceManager.GetString("LineasVsCantidadEventos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LineasVsCuantia() As String
            Get
                Return ResourceManager.GetString("LineasVsCuantia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ListaAuditoresRegionalesSeleccionados() As String
            Get
                Return ResourceManager.GetString("ListaAuditoresRegionalesSeleccionados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ListaCifrasVerificar() As String
            Get
                Return ResourceManager.GetString("ListaCifrasVerificar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ListaCompruebaControles() As String
            Get
                Return ResourceManager.GetString("ListaCompruebaControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ListaControlesVerificar() As String
            Get
                Return ResourceManager.GetString("ListaControlesVerificar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ListaNoConformidad() As String
            Get
                Return ResourceManager.GetString("ListaNoConformidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Localizacion() As String
            Get
                Return ResourceManager.GetString("Localizacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property login() As String
            Get
                Return ResourceManager.GetString("login", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Manejabilidad() As String
            Get
                Return ResourceManager.GetString("Manejabilidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ManejabilidadDelRiesgo() As String
            Get
                Return ResourceManager.GetString("ManejabilidadDelRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Mantenimiento() As String
            Get
                Return ResourceManager.GetString("Mantenimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MantenimientoCaracteristica() As String
            Get
                Return ResourceManager.GetString("MantenimientoCaracteristica", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MantenimientoCriterio() As String
            Get
                Return ResourceManager.GetString("MantenimientoCriterio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MatrizCategoriasVsAgentes() As String
            Get
                Return ResourceManager.GetString("MatrizCategoriasVsAgentes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MatrizCategoriasVsAreas() As String
            Get
                Return ResourceManager.GetString("MatrizCategoriasVsAreas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MatrizCategoriasVsLineas() As String
            Get
                Return ResourceManager.GetString("MatrizCategoriasVsLineas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MatrizECIRRdetallado() As String
            Get
                Return ResourceManager.GetString("MatrizECIRRdetallado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Medio() As String
            Get
                Return ResourceManager.GetString("Medio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Mejorable() As String
            Get
                Return ResourceManager.GetString("Mejorable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MemorandoPlaneacionAuditoria() As String
            Get
                Return ResourceManager.GetString("MemorandoPlaneacionAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MemoriaRam() As String
            Get
                Return ResourceManager.GetString("MemoriaRam", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MensajeActivacion() As String
            Get
                Return ResourceManager.GetString("MensajeActivacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MetodoSeguimiento() As String
            Get
                Return ResourceManager.GetString("MetodoSeguimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Mezcla() As String
            Get
                Return ResourceManager.GetString("Mezcla", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Moderado() As String
            Get
                Return ResourceManager.GetString("Moderado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ModificadorToDos() As String
            Get
                Return ResourceManager.GetString("ModificadorToDos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Modulo() As String
            Get
                Return ResourceManager.GetString("Modulo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ModuloAuditoria() As String
            Get
                Return ResourceManager.GetString("ModuloAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ModuloBasesConocimiento() As String
            Get
                Return ResourceManager.GetString("ModuloBasesConocimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ModuloParametrizacion() As String
            Get
                Return ResourceManager.GetString("ModuloParametrizacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ModuloParametrizacionporempresa() As String
            Get
                Return ResourceManager.GetString("ModuloParametrizacionporempresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ModuloParametrizacionRAC() As String
            Get
                Return ResourceManager.GetString("ModuloParametrizacionRAC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ModuloPlaneacionAnual() As String
            Get
                Return ResourceManager.GetString("ModuloPlaneacionAnual", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ModuloSeguridad() As String
            Get
                Return ResourceManager.GetString("ModuloSeguridad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Monitoreos() As String
            Get
                Return ResourceManager.GetString("Monitoreos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Motivo() As String
            Get
                Return ResourceManager.GetString("Motivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MotivoIncumplimiento() As String
            Get
                Return ResourceManager.GetString("MotivoIncumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MotivosDelEstado() As String
            Get
                Return ResourceManager.GetString("MotivosDelEstado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MotivosIncumplimiento() As String
            Get
                Return ResourceManager.GetString("MotivosIncumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MotivosInforme() As String
            Get
                Return ResourceManager.GetString("MotivosInforme", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MotivoSobretiempo() As String
            Get
                Return ResourceManager.GetString("MotivoSobretiempo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MotivosResultadosporFechaCorte() As String
            Get
                Return ResourceManager.GetString("MotivosResultadosporFechaCorte", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MotivosResultadosporSitioyAmenazaPC() As String
            Get
                Return ResourceManager.GetString("MotivosResultadosporSitioyAmenazaPC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MuyAlto() As String
            Get
                Return ResourceManager.GetString("MuyAlto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MuyDeficiente() As String
            Get
                Return ResourceManager.GetString("MuyDeficiente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property N() As String
            Get
                Return ResourceManager.GetString("N", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NA() As String
            Get
                Return ResourceManager.GetString("NA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NivelInformeAC() As String
            Get
                Return ResourceManager.GetString("NivelInformeAC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NivelInformeAS() As String
            Get
                Return ResourceManager.GetString("NivelInformeAS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NivelInformeSA() As String
            Get
                Return ResourceManager.GetString("NivelInformeSA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NivelRiesgo() As String
            Get
                Return ResourceManager.GetString("NivelRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NivelSeguridadReq() As String
            Get
                Return ResourceManager.GetString("NivelSeguridadReq", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property No() As String
            Get
                Return ResourceManager.GetString("No", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoAceptado() As String
            Get
                Return ResourceManager.GetString("NoAceptado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoConformidad() As String
            Get
                Return ResourceManager.GetString("NoConformidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoCumple() As String
            Get
                Return ResourceManager.GetString("NoCumple", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoExistenRecomendacionesparaHallazgo() As String
            Get
                Return ResourceManager.GetString("NoExistenRecomendacionesparaHallazgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoHallazgosparaCategorias() As String
            Get
                Return ResourceManager.GetString("NoHallazgosparaCategorias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoHallazgosparaDependencias() As String
            Get
                Return ResourceManager.GetString("NoHallazgosparaDependencias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoHallazgosparaEscenarios() As String
            Get
                Return ResourceManager.GetString("NoHallazgosparaEscenarios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoInformacion() As String
            Get
                Return ResourceManager.GetString("NoInformacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombeEfectividad() As String
            Get
                Return ResourceManager.GetString("NombeEfectividad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Nombre() As String
            Get
                Return ResourceManager.GetString("Nombre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreAmenaza() As String
            Get
                Return ResourceManager.GetString("NombreAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreAplicacion() As String
            Get
                Return ResourceManager.GetString("NombreAplicacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreAplicativo() As String
            Get
                Return ResourceManager.GetString("NombreAplicativo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreArea() As String
            Get
                Return ResourceManager.GetString("NombreArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreAuditoria() As String
            Get
                Return ResourceManager.GetString("NombreAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreBackup() As String
            Get
                Return ResourceManager.GetString("NombreBackup", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreCargo() As String
            Get
                Return ResourceManager.GetString("NombreCargo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreClase() As String
            Get
                Return ResourceManager.GetString("NombreClase", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreEmpresa() As String
            Get
                Return ResourceManager.GetString("NombreEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreEmpresaAud() As String
            Get
                Return ResourceManager.GetString("NombreEmpresaAud", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreEmpresaShort() As String
            Get
                Return ResourceManager.GetString("NombreEmpresaShort", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreEstudio() As String
            Get
                Return ResourceManager.GetString("NombreEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreEstudioCompleto() As String
            Get
                Return ResourceManager.GetString("NombreEstudioCompleto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreEtapa() As String
            Get
                Return ResourceManager.GetString("NombreEtapa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreMacroproceso() As String
            Get
                Return ResourceManager.GetString("NombreMacroproceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreOficina() As String
            Get
                Return ResourceManager.GetString("NombreOficina", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreProceso() As String
            Get
                Return ResourceManager.GetString("NombreProceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreRango() As String
            Get
                Return ResourceManager.GetString("NombreRango", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreTipo() As String
            Get
                Return ResourceManager.GetString("NombreTipo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property nombreUsuario() As String
            Get
                Return ResourceManager.GetString("nombreUsuario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NombreZonaGeografica() As String
            Get
                Return ResourceManager.GetString("NombreZonaGeografica", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoRazonable() As String
            Get
                Return ResourceManager.GetString("NoRazonable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NormaGuia() As String
            Get
                Return ResourceManager.GetString("NormaGuia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Normas() As String
            Get
                Return ResourceManager.GetString("Normas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NormatividadRige() As String
            Get
                Return ResourceManager.GetString("NormatividadRige", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoSatisfactorio() As String
            Get
                Return ResourceManager.GetString("NoSatisfactorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NS() As String
            Get
                Return ResourceManager.GetString("NS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NumeroAmenazas() As String
            Get
                Return ResourceManager.GetString("NumeroAmenazas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NumVeces() As String
            Get
                Return ResourceManager.GetString("NumVeces", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Nunca() As String
            Get
                Return ResourceManager.GetString("Nunca", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Objetivo() As String
            Get
                Return ResourceManager.GetString("Objetivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ObjetivoAplicacion() As String
            Get
                Return ResourceManager.GetString("ObjetivoAplicacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property objetivoAuditoria() As String
            Get
                Return ResourceManager.GetString("objetivoAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ObjetivoEvaluacion() As String
            Get
                Return ResourceManager.GetString("ObjetivoEvaluacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ObjetivoPrueba() As String
            Get
                Return ResourceManager.GetString("ObjetivoPrueba", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ObjetivoPruebaCumplimiento() As String
            Get
                Return ResourceManager.GetString("ObjetivoPruebaCumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ObjetivoPruebaSustantiva() As String
            Get
                Return ResourceManager.GetString("ObjetivoPruebaSustantiva", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Objetivos() As String
            Get
                Return ResourceManager.GetString("Objetivos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ObjetivosAplicacion() As String
            Get
                Return ResourceManager.GetString("ObjetivosAplicacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ObjetivosAuditoria() As String
            Get
                Return ResourceManager.GetString("ObjetivosAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ObjetivosAuditoriaElegibles() As String
            Get
                Return ResourceManager.GetString("ObjetivosAuditoriaElegibles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ObjetivosControl() As String
            Get
                Return ResourceManager.GetString("ObjetivosControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ObjetivosControlImpactadosAmenaza() As String
            Get
                Return ResourceManager.GetString("ObjetivosControlImpactadosAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property objetivoSeguimiento() As String
            Get
                Return ResourceManager.GetString("objetivoSeguimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ObjetivosProceso() As String
            Get
                Return ResourceManager.GetString("ObjetivosProceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property objetivoTablaCIDetallado() As String
            Get
                Return ResourceManager.GetString("objetivoTablaCIDetallado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Observaciones() As String
            Get
                Return ResourceManager.GetString("Observaciones", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Oficina() As String
            Get
                Return ResourceManager.GetString("Oficina", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Oficinas() As String
            Get
                Return ResourceManager.GetString("Oficinas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Operacion() As String
            Get
                Return ResourceManager.GetString("Operacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property opinionAuditoria() As String
            Get
                Return ResourceManager.GetString("opinionAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OpinionAuditoriaPruebas() As String
            Get
                Return ResourceManager.GetString("OpinionAuditoriaPruebas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OpinionEspecificaCI() As String
            Get
                Return ResourceManager.GetString("OpinionEspecificaCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property opinionGeneral() As String
            Get
                Return ResourceManager.GetString("opinionGeneral", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property opinioninformedetalladoCI() As String
            Get
                Return ResourceManager.GetString("opinioninformedetalladoCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OrigenSistema() As String
            Get
                Return ResourceManager.GetString("OrigenSistema", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OtrosRecursosreq() As String
            Get
                Return ResourceManager.GetString("OtrosRecursosreq", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PAE() As String
            Get
                Return ResourceManager.GetString("PAE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PAEDC() As String
            Get
                Return ResourceManager.GetString("PAEDC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Pagina() As String
            Get
                Return ResourceManager.GetString("Pagina", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Para() As String
            Get
                Return ResourceManager.GetString("Para", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Parametrizacion() As String
            Get
                Return ResourceManager.GetString("Parametrizacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ParrafoInicial() As String
            Get
                Return ResourceManager.GetString("ParrafoInicial", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ParrafoValidacionCentral() As String
            Get
                Return ResourceManager.GetString("ParrafoValidacionCentral", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ParrafoValidacionFinal() As String
            Get
                Return ResourceManager.GetString("ParrafoValidacionFinal", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ParrafoValidacionInicio() As String
            Get
                Return ResourceManager.GetString("ParrafoValidacionInicio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Participantes() As String
            Get
                Return ResourceManager.GetString("Participantes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Paso1E8CI() As String
            Get
                Return ResourceManager.GetString("Paso1E8CI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Paso1E8PC() As String
            Get
                Return ResourceManager.GetString("Paso1E8PC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Paso1E8PS() As String
            Get
                Return ResourceManager.GetString("Paso1E8PS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Paso2E8CI() As String
            Get
                Return ResourceManager.GetString("Paso2E8CI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Paso2E8PC() As String
            Get
                Return ResourceManager.GetString("Paso2E8PC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Paso2E8PS() As String
            Get
                Return ResourceManager.GetString("Paso2E8PS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Paso3E8CI() As String
            Get
                Return ResourceManager.GetString("Paso3E8CI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Paso3E8PC() As String
            Get
                Return ResourceManager.GetString("Paso3E8PC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Paso3E8PS() As String
            Get
                Return ResourceManager.GetString("Paso3E8PS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PEDespuesPruebas() As String
            Get
                Return ResourceManager.GetString("PEDespuesPruebas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Pendiente() As String
            Get
                Return ResourceManager.GetString("Pendiente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Pendientes() As String
            Get
                Return ResourceManager.GetString("Pendientes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PerdidaSimple() As String
            Get
                Return ResourceManager.GetString("PerdidaSimple", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Perfil() As String
            Get
                Return ResourceManager.GetString("Perfil", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Perfildosportipoytrabajoauditoria() As String
            Get
                Return ResourceManager.GetString("Perfildosportipoytrabajoauditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PerfilNivelDosMatrizPlanAnual() As String
            Get
                Return ResourceManager.GetString("PerfilNivelDosMatrizPlanAnual", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PerfilNivelDosMatrizPlanAnualExternasCategoria() As String
            Get
                Return ResourceManager.GetString("PerfilNivelDosMatrizPlanAnualExternasCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PerfilNivelDosMatrizPlanAnualExternasEmpresa() As String
            Get
                Return ResourceManager.GetString("PerfilNivelDosMatrizPlanAnualExternasEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PerfilNivelUnoMatrizPlanAnual() As String
            Get
                Return ResourceManager.GetString("PerfilNivelUnoMatrizPlanAnual", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PerfilNivelUnoMatrizPlanAnualExternas() As String
            Get
                Return ResourceManager.GetString("PerfilNivelUnoMatrizPlanAnualExternas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property perfilUsuario() As String
            Get
                Return ResourceManager.GetString("perfilUsuario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PeriodoRevisado() As String
            Get
                Return ResourceManager.GetString("PeriodoRevisado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PeriodoTiempo() As String
            Get
                Return ResourceManager.GetString("PeriodoTiempo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PersonalAuditado() As String
            Get
                Return ResourceManager.GetString("PersonalAuditado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PESeguncontroles() As String
            Get
                Return ResourceManager.GetString("PESeguncontroles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PESegunPruebaCumplimiento() As String
            Get
                Return ResourceManager.GetString("PESegunPruebaCumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PESegunPruebaSustantiva() As String
            Get
                Return ResourceManager.GetString("PESegunPruebaSustantiva", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Peso() As String
            Get
                Return ResourceManager.GetString("Peso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PesoO() As String
            Get
                Return ResourceManager.GetString("PesoO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property planAnualInternoDetallado() As String
            Get
                Return ResourceManager.GetString("planAnualInternoDetallado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlaneacionSeguimientoRecomendacionesCI() As String
            Get
                Return ResourceManager.GetString("PlaneacionSeguimientoRecomendacionesCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlaneacionSeguimientoRecomendacionesPC() As String
            Get
                Return ResourceManager.GetString("PlaneacionSeguimientoRecomendacionesPC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlaneacionSeguimientoRecomendacionesPS() As String
            Get
                Return ResourceManager.GetString("PlaneacionSeguimientoRecomendacionesPS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property plnaAnualInternoEjecutivo() As String
            Get
                Return ResourceManager.GetString("plnaAnualInternoEjecutivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PMP() As String
            Get
                Return ResourceManager.GetString("PMP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PMPcontrolesVerificados() As String
            Get
                Return ResourceManager.GetString("PMPcontrolesVerificados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PMPDatosVerificados() As String
            Get
                Return ResourceManager.GetString("PMPDatosVerificados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PO() As String
            Get
                Return ResourceManager.GetString("PO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PocasVeces() As String
            Get
                Return ResourceManager.GetString("PocasVeces", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Ponderacion() As String
            Get
                Return ResourceManager.GetString("Ponderacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PonderacionF() As String
            Get
                Return ResourceManager.GetString("PonderacionF", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorAreasySitios() As String
            Get
                Return ResourceManager.GetString("PorAreasySitios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcAporte() As String
            Get
                Return ResourceManager.GetString("PorcAporte", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcCalificacion() As String
            Get
                Return ResourceManager.GetString("PorcCalificacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcCumplimiento() As String
            Get
                Return ResourceManager.GetString("PorcCumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcCumplimientoNorma() As String
            Get
                Return ResourceManager.GetString("PorcCumplimientoNorma", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcCumplimientoReq() As String
            Get
                Return ResourceManager.GetString("PorcCumplimientoReq", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Porcentaje() As String
            Get
                Return ResourceManager.GetString("Porcentaje", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcentajeAuditorias() As String
            Get
                Return ResourceManager.GetString("PorcentajeAuditorias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcentajeAvance() As String
            Get
                Return ResourceManager.GetString("PorcentajeAvance", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcentajeConfiabilidad() As String
            Get
                Return ResourceManager.GetString("PorcentajeConfiabilidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcentajeCumpliControles() As String
            Get
                Return ResourceManager.GetString("PorcentajeCumpliControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcentajeCumplimiento() As String
            Get
                Return ResourceManager.GetString("PorcentajeCumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property porcentajediferencia() As String
            Get
                Return ResourceManager.GetString("porcentajediferencia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcentajeExactitud() As String
            Get
                Return ResourceManager.GetString("PorcentajeExactitud", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcentajeHoras() As String
            Get
                Return ResourceManager.GetString("PorcentajeHoras", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property porcentajehorasestimadas() As String
            Get
                Return ResourceManager.GetString("porcentajehorasestimadas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property porcentajehorasreales() As String
            Get
                Return ResourceManager.GetString("porcentajehorasreales", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcentajeMotivos() As String
            Get
                Return ResourceManager.GetString("PorcentajeMotivos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcentajeO() As String
            Get
                Return ResourceManager.GetString("PorcentajeO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcentajePE() As String
            Get
                Return ResourceManager.GetString("PorcentajePE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcentajeRR() As String
            Get
                Return ResourceManager.GetString("PorcentajeRR", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcentajeSeguimientoMotivos() As String
            Get
                Return ResourceManager.GetString("PorcentajeSeguimientoMotivos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcentCumpleSegunPruebas() As String
            Get
                Return ResourceManager.GetString("PorcentCumpleSegunPruebas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcFactorCosteado() As String
            Get
                Return ResourceManager.GetString("PorcFactorCosteado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcFactorDeReduccion() As String
            Get
                Return ResourceManager.GetString("PorcFactorDeReduccion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorcFactorExposicion() As String
            Get
                Return ResourceManager.GetString("PorcFactorExposicion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorIncump() As String
            Get
                Return ResourceManager.GetString("PorIncump", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PorSitiosAmenazas() As String
            Get
                Return ResourceManager.GetString("PorSitiosAmenazas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property preambulo() As String
            Get
                Return ResourceManager.GetString("preambulo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property preciounidad() As String
            Get
                Return ResourceManager.GetString("preciounidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property preguntas() As String
            Get
                Return ResourceManager.GetString("preguntas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property preliminar() As String
            Get
                Return ResourceManager.GetString("preliminar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property principalHallazgos() As String
            Get
                Return ResourceManager.GetString("principalHallazgos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Prio() As String
            Get
                Return ResourceManager.GetString("Prio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Prioridad() As String
            Get
                Return ResourceManager.GetString("Prioridad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PrioridadRecomendacion() As String
            Get
                Return ResourceManager.GetString("PrioridadRecomendacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Probabilidad() As String
            Get
                Return ResourceManager.GetString("Probabilidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ProbabilidadAntesDeControles() As String
            Get
                Return ResourceManager.GetString("ProbabilidadAntesDeControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ProbabilidadDespuesDeControles() As String
            Get
                Return ResourceManager.GetString("ProbabilidadDespuesDeControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ProcedimientoEmplear() As String
            Get
                Return ResourceManager.GetString("ProcedimientoEmplear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ProcesamientoEnLinea() As String
            Get
                Return ResourceManager.GetString("ProcesamientoEnLinea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ProcesamientoPorLotes() As String
            Get
                Return ResourceManager.GetString("ProcesamientoPorLotes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Proceso() As String
            Get
                Return ResourceManager.GetString("Proceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property procesoApoyo() As String
            Get
                Return ResourceManager.GetString("procesoApoyo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ProcesoInicia() As String
            Get
                Return ResourceManager.GetString("ProcesoInicia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ProcesoNegocioApoya() As String
            Get
                Return ResourceManager.GetString("ProcesoNegocioApoya", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Procesos() As String
            Get
                Return ResourceManager.GetString("Procesos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ProcesoTermina() As String
            Get
                Return ResourceManager.GetString("ProcesoTermina", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ProgramadeTrabajo() As String
            Get
                Return ResourceManager.GetString("ProgramadeTrabajo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Promedio() As String
            Get
                Return ResourceManager.GetString("Promedio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PromedioAgente() As String
            Get
                Return ResourceManager.GetString("PromedioAgente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PromedioArea() As String
            Get
                Return ResourceManager.GetString("PromedioArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PromedioCategoria() As String
            Get
                Return ResourceManager.GetString("PromedioCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PromedioDependencia() As String
            Get
                Return ResourceManager.GetString("PromedioDependencia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PromedioEscenario() As String
            Get
                Return ResourceManager.GetString("PromedioEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PromedioPorClaseControl() As String
            Get
                Return ResourceManager.GetString("PromedioPorClaseControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PromedioSegmento() As String
            Get
                Return ResourceManager.GetString("PromedioSegmento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ProteccionExistente() As String
            Get
                Return ResourceManager.GetString("ProteccionExistente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ProveedoresAplicacion() As String
            Get
                Return ResourceManager.GetString("ProveedoresAplicacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ProveedoresProceso() As String
            Get
                Return ResourceManager.GetString("ProveedoresProceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Provision() As String
            Get
                Return ResourceManager.GetString("Provision", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ProvisionUtilizada() As String
            Get
                Return ResourceManager.GetString("ProvisionUtilizada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property prueba() As String
            Get
                Return ResourceManager.GetString("prueba", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PruebasCumplimiento() As String
            Get
                Return ResourceManager.GetString("PruebasCumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PruebasdeCumplimiento() As String
            Get
                Return ResourceManager.GetString("PruebasdeCumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PruebasSustantivas() As String
            Get
                Return ResourceManager.GetString("PruebasSustantivas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PuntajeO() As String
            Get
                Return ResourceManager.GetString("PuntajeO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PuntajeSeguridad() As String
            Get
                Return ResourceManager.GetString("PuntajeSeguridad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PuntoInstalacion() As String
            Get
                Return ResourceManager.GetString("PuntoInstalacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PuntoInteres() As String
            Get
                Return ResourceManager.GetString("PuntoInteres", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PuntoMedio() As String
            Get
                Return ResourceManager.GetString("PuntoMedio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RangoCuantia() As String
            Get
                Return ResourceManager.GetString("RangoCuantia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RangoDePerdida() As String
            Get
                Return ResourceManager.GetString("RangoDePerdida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RangoPerdida() As String
            Get
                Return ResourceManager.GetString("RangoPerdida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RangoPerdidaAntesDeControles() As String
            Get
                Return ResourceManager.GetString("RangoPerdidaAntesDeControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RangoPerdidaDespuesDeControles() As String
            Get
                Return ResourceManager.GetString("RangoPerdidaDespuesDeControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Ranking() As String
            Get
                Return ResourceManager.GetString("Ranking", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Razonable() As String
            Get
                Return ResourceManager.GetString("Razonable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RealizadaEntre() As String
            Get
                Return ResourceManager.GetString("RealizadaEntre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Recomendacion() As String
            Get
                Return ResourceManager.GetString("Recomendacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Recomendaciones() As String
            Get
                Return ResourceManager.GetString("Recomendaciones", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RecomendacionesAuditorAsignadoAVencerTreintaDias() As String
            Get
                Return ResourceManager.GetString("RecomendacionesAuditorAsignadoAVencerTreintaDias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RecomendacionesCargoAVencerTreintaDias() As String
            Get
                Return ResourceManager.GetString("RecomendacionesCargoAVencerTreintaDias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Recomendacionesimplantaratreintadias() As String
            Get
                Return ResourceManager.GetString("Recomendacionesimplantaratreintadias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RecursosProceso() As String
            Get
                Return ResourceManager.GetString("RecursosProceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RecursosTiempoAuditor() As String
            Get
                Return ResourceManager.GetString("RecursosTiempoAuditor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Ref() As String
            Get
                Return ResourceManager.GetString("Ref", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Referenciapapeltrabajo() As String
            Get
                Return ResourceManager.GetString("Referenciapapeltrabajo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property referenciasHallazgo() As String
            Get
                Return ResourceManager.GetString("referenciasHallazgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property referenciasHallazgos() As String
            Get
                Return ResourceManager.GetString("referenciasHallazgos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RefPreliminaroFinal() As String
            Get
                Return ResourceManager.GetString("RefPreliminaroFinal", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RefSegCI() As String
            Get
                Return ResourceManager.GetString("RefSegCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RefSegPC() As String
            Get
                Return ResourceManager.GetString("RefSegPC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RefSegPS() As String
            Get
                Return ResourceManager.GetString("RefSegPS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Regional() As String
            Get
                Return ResourceManager.GetString("Regional", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAccionesDeMejoramiento() As String
            Get
                Return ResourceManager.GetString("ReporteAccionesDeMejoramiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAccionesDeTratamiento() As String
            Get
                Return ResourceManager.GetString("ReporteAccionesDeTratamiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAccionesMejoramientoBcp() As String
            Get
                Return ResourceManager.GetString("ReporteAccionesMejoramientoBcp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAccionesTratamiento() As String
            Get
                Return ResourceManager.GetString("ReporteAccionesTratamiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAccionesTratamientoAgrupadaArea() As String
            Get
                Return ResourceManager.GetString("ReporteAccionesTratamientoAgrupadaArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteActividadesClave() As String
            Get
                Return ResourceManager.GetString("ReporteActividadesClave", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteActivoImpactado() As String
            Get
                Return ResourceManager.GetString("ReporteActivoImpactado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAgentesGeneradores() As String
            Get
                Return ResourceManager.GetString("ReporteAgentesGeneradores", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazaControl() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazaControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazas() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazasAgenteGenerador() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazasAgenteGenerador", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazasDependencia() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazasDependencia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazasDependenciasEscenarios() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazasDependenciasEscenarios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazasEscenario() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazasEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazasEscenariosCategorias() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazasEscenariosCategorias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazasEscenariosDependencias() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazasEscenariosDependencias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazasPorCategoriaEnEstudio() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazasPorCategoriaEnEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazasPorRangoDePerdida() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazasPorRangoDePerdida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazasPosiblesPorRiesgoCritico() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazasPosiblesPorRiesgoCritico", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazasQueRequierenAccionesDeMejoramiento() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazasQueRequierenAccionesDeMejoramiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazasRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazasRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazasRiesgosDependencias() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazasRiesgosDependencias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazasSegmento() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazasSegmento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazasSinControlesPendientesDeImplantarAccionesDeTratamiento() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazasSinControlesPendientesDeImplantarAccionesDeTratamiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAmenazasyControlesverificarResumen() As String
            Get
                Return ResourceManager.GetString("ReporteAmenazasyControlesverificarResumen", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAnalisisEventoPorArea() As String
            Get
                Return ResourceManager.GetString("ReporteAnalisisEventoPorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAnalisisEventoPorProceso() As String
            Get
                Return ResourceManager.GetString("ReporteAnalisisEventoPorProceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAplicacionComputador() As String
            Get
                Return ResourceManager.GetString("ReporteAplicacionComputador", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAreasYOficinasSeleccionadasEnElMonitoreoActual() As String
            Get
                Return ResourceManager.GetString("ReporteAreasYOficinasSeleccionadasEnElMonitoreoActual", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAsignacionResponsabilidadesPorEjecucionYSupervisionControles() As String
            Get
                Return ResourceManager.GetString("ReporteAsignacionResponsabilidadesPorEjecucionYSupervisionControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAsignarUsuarios() As String
            Get
                Return ResourceManager.GetString("ReporteAsignarUsuarios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAuditorias() As String
            Get
                Return ResourceManager.GetString("ReporteAuditorias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteAvanceAuditoriaporAuditor() As String
            Get
                Return ResourceManager.GetString("ReporteAvanceAuditoriaporAuditor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCaracterizacionAplicacion() As String
            Get
                Return ResourceManager.GetString("ReporteCaracterizacionAplicacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCaracterizacionProcesos() As String
            Get
                Return ResourceManager.GetString("ReporteCaracterizacionProcesos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCargos() As String
            Get
                Return ResourceManager.GetString("ReporteCargos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCategoriasRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteCategoriasRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCifrasCriticas() As String
            Get
                Return ResourceManager.GetString("ReporteCifrasCriticas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteConsolidadoGeneralRiesgoInherenteProcesos() As String
            Get
                Return ResourceManager.GetString("ReporteConsolidadoGeneralRiesgoInherenteProcesos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteConsolidadoPEObjetivosControl() As String
            Get
                Return ResourceManager.GetString("ReporteConsolidadoPEObjetivosControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteControldeTiempoporEtapa() As String
            Get
                Return ResourceManager.GetString("ReporteControldeTiempoporEtapa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteControles() As String
            Get
                Return ResourceManager.GetString("ReporteControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteControlesAutomaticosEjecutadosPorAreasOrganizacionales() As String
            Get
                Return ResourceManager.GetString("ReporteControlesAutomaticosEjecutadosPorAreasOrganizacionales", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteControlesAVerificar() As String
            Get
                Return ResourceManager.GetString("ReporteControlesAVerificar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteControlesManualesEjecutadosPorAreasOrganizacionales() As String
            Get
                Return ResourceManager.GetString("ReporteControlesManualesEjecutadosPorAreasOrganizacionales", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteControlesQueSatisfacenObjetivosDeControl() As String
            Get
                Return ResourceManager.GetString("ReporteControlesQueSatisfacenObjetivosDeControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCorreosEnviadosTipodeResponsabilidadAA() As String
            Get
                Return ResourceManager.GetString("ReporteCorreosEnviadosTipodeResponsabilidadAA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCorreosEnviadosTipodeResponsabilidadRI() As String
            Get
                Return ResourceManager.GetString("ReporteCorreosEnviadosTipodeResponsabilidadRI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCorreosEnviadosTipodeResponsabilidadRS() As String
            Get
                Return ResourceManager.GetString("ReporteCorreosEnviadosTipodeResponsabilidadRS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCostoBeneficioControlesPorAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteCostoBeneficioControlesPorAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCostoControlesEnEstudio() As String
            Get
                Return ResourceManager.GetString("ReporteCostoControlesEnEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCostoControlesPorAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteCostoControlesPorAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCostoEfectividadDeLosControles() As String
            Get
                Return ResourceManager.GetString("ReporteCostoEfectividadDeLosControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCostosdePersonal() As String
            Get
                Return ResourceManager.GetString("ReporteCostosdePersonal", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCriteriosCobit() As String
            Get
                Return ResourceManager.GetString("ReporteCriteriosCobit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCuantificacionAlcanceControlesAreaOrganizacional() As String
            Get
                Return ResourceManager.GetString("ReporteCuantificacionAlcanceControlesAreaOrganizacional", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCuantificacionAlcanceControlesEnElEGR() As String
            Get
                Return ResourceManager.GetString("ReporteCuantificacionAlcanceControlesEnElEGR", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCuantificacionAlcanceControlesEscenarioRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteCuantificacionAlcanceControlesEscenarioRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCuantificacionAlcanceControlesPorAreaOrganizacionalObjetivoControl() As String
            Get
                Return ResourceManager.GetString("ReporteCuantificacionAlcanceControlesPorAreaOrganizacionalObjetivoControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCuantificacionAlcanceControlesPorAreaOrganizacionalYAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteCuantificacionAlcanceControlesPorAreaOrganizacionalYAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCuantificacionAlcanceControlesPorEscenarioAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteCuantificacionAlcanceControlesPorEscenarioAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCuantificacionAlcanceControlesPorEscenarioObjetivoControl() As String
            Get
                Return ResourceManager.GetString("ReporteCuantificacionAlcanceControlesPorEscenarioObjetivoControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCuestionarioRespuestasFactor() As String
            Get
                Return ResourceManager.GetString("ReporteCuestionarioRespuestasFactor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCumplControlesPorArea() As String
            Get
                Return ResourceManager.GetString("ReporteCumplControlesPorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCumplControlesPorCategoria() As String
            Get
                Return ResourceManager.GetString("ReporteCumplControlesPorCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCumplControlesPorEscenario() As String
            Get
                Return ResourceManager.GetString("ReporteCumplControlesPorEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCumplControlesPorOficina() As String
            Get
                Return ResourceManager.GetString("ReporteCumplControlesPorOficina", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCumpleSeguimientoPlanExternas() As String
            Get
                Return ResourceManager.GetString("ReporteCumpleSeguimientoPlanExternas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCumplimientoPlanInterno() As String
            Get
                Return ResourceManager.GetString("ReporteCumplimientoPlanInterno", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCumplNormasPorArea() As String
            Get
                Return ResourceManager.GetString("ReporteCumplNormasPorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteCumplNormasPorOficina() As String
            Get
                Return ResourceManager.GetString("ReporteCumplNormasPorOficina", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteDisenoPruebasCumplimiento() As String
            Get
                Return ResourceManager.GetString("ReporteDisenoPruebasCumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteDisenoPruebasSustantivas() As String
            Get
                Return ResourceManager.GetString("ReporteDisenoPruebasSustantivas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteDocumentacionAmenazas() As String
            Get
                Return ResourceManager.GetString("ReporteDocumentacionAmenazas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEmpresas() As String
            Get
                Return ResourceManager.GetString("ReporteEmpresas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEmpresasporAuditar() As String
            Get
                Return ResourceManager.GetString("ReporteEmpresasporAuditar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEmpresasporAuditarSeleccionPlan() As String
            Get
                Return ResourceManager.GetString("ReporteEmpresasporAuditarSeleccionPlan", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEscenarioObjetivo() As String
            Get
                Return ResourceManager.GetString("ReporteEscenarioObjetivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEscenarios() As String
            Get
                Return ResourceManager.GetString("ReporteEscenarios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEscenariosObjetivosControl() As String
            Get
                Return ResourceManager.GetString("ReporteEscenariosObjetivosControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEspecificacionDeControles() As String
            Get
                Return ResourceManager.GetString("ReporteEspecificacionDeControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadisitcasEstadoRecomendaciones() As String
            Get
                Return ResourceManager.GetString("ReporteEstadisitcasEstadoRecomendaciones", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadisitcasEstadoRecomendacionesPruebas() As String
            Get
                Return ResourceManager.GetString("ReporteEstadisitcasEstadoRecomendacionesPruebas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadisticasControlesPorClaseEstudio() As String
            Get
                Return ResourceManager.GetString("ReporteEstadisticasControlesPorClaseEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadisticasControlesPorTipoEstudio() As String
            Get
                Return ResourceManager.GetString("ReporteEstadisticasControlesPorTipoEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadisticasObjetivosControlEscenario() As String
            Get
                Return ResourceManager.GetString("ReporteEstadisticasObjetivosControlEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadisticasPorClaseControlArea() As String
            Get
                Return ResourceManager.GetString("ReporteEstadisticasPorClaseControlArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadisticasPorClaseControlEscenario() As String
            Get
                Return ResourceManager.GetString("ReporteEstadisticasPorClaseControlEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadisticasPorClaseControlRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteEstadisticasPorClaseControlRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadisticasPorEstadoAccionMejoramiento() As String
            Get
                Return ResourceManager.GetString("ReporteEstadisticasPorEstadoAccionMejoramiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadisticasPorEstadoAccionTratamiento() As String
            Get
                Return ResourceManager.GetString("ReporteEstadisticasPorEstadoAccionTratamiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadisticasPorTipoControlArea() As String
            Get
                Return ResourceManager.GetString("ReporteEstadisticasPorTipoControlArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadisticasPorTipoControlEscenario() As String
            Get
                Return ResourceManager.GetString("ReporteEstadisticasPorTipoControlEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadisticasPorTipoControlRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteEstadisticasPorTipoControlRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadoAtencionporEscenario() As String
            Get
                Return ResourceManager.GetString("ReporteEstadoAtencionporEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadoAtencionporSitio() As String
            Get
                Return ResourceManager.GetString("ReporteEstadoAtencionporSitio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadoRecomendacionesConsolidaEscenario() As String
            Get
                Return ResourceManager.GetString("ReporteEstadoRecomendacionesConsolidaEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstadoRecomendacionesConsolidaSitio() As String
            Get
                Return ResourceManager.GetString("ReporteEstadoRecomendacionesConsolidaSitio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEstudios() As String
            Get
                Return ResourceManager.GetString("ReporteEstudios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEvaluacionAmenazasDespuesDeControlesAgrupadoPorCategoria() As String
            Get
                Return ResourceManager.GetString("ReporteEvaluacionAmenazasDespuesDeControlesAgrupadoPorCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEvaluacionAmenazasPorAgente() As String
            Get
                Return ResourceManager.GetString("ReporteEvaluacionAmenazasPorAgente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEvaluacionAmenazasPorSegmento() As String
            Get
                Return ResourceManager.GetString("ReporteEvaluacionAmenazasPorSegmento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEvaluacionAmenazaSustantiva() As String
            Get
                Return ResourceManager.GetString("ReporteEvaluacionAmenazaSustantiva", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEvaluacionDeProteccionExistentePorAreaYAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteEvaluacionDeProteccionExistentePorAreaYAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEvaluacionDeProteccionExistentePorCategoriaRiesgoYAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteEvaluacionDeProteccionExistentePorCategoriaRiesgoYAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEvaluacionDeProteccionExistentePorEscenarioYAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteEvaluacionDeProteccionExistentePorEscenarioYAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteEvaluacionDeProteccionExistentePorOficinaYAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteEvaluacionDeProteccionExistentePorOficinaYAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteExpoRiesgosCategoria() As String
            Get
                Return ResourceManager.GetString("ReporteExpoRiesgosCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteExpoRiesgosCategoriaPerfildos() As String
            Get
                Return ResourceManager.GetString("ReporteExpoRiesgosCategoriaPerfildos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteExpoRiesgosCategoriaPerfildosExternas() As String
            Get
                Return ResourceManager.GetString("ReporteExpoRiesgosCategoriaPerfildosExternas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteExpoRiesgosFactor() As String
            Get
                Return ResourceManager.GetString("ReporteExpoRiesgosFactor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteFactoresRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteFactoresRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteFichaTecnicaAplicacion() As String
            Get
                Return ResourceManager.GetString("ReporteFichaTecnicaAplicacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteFrecuenciaAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteFrecuenciaAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteFuncionarios() As String
            Get
                Return ResourceManager.GetString("ReporteFuncionarios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteGeneralDeEvaluacionDespuesDeControles1() As String
            Get
                Return ResourceManager.GetString("ReporteGeneralDeEvaluacionDespuesDeControles1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteGeneralDeEvaluacionDespuesDeControles2() As String
            Get
                Return ResourceManager.GetString("ReporteGeneralDeEvaluacionDespuesDeControles2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteGuiaDeAutoaseguramientoDeControlesDiligenciadaPorArea() As String
            Get
                Return ResourceManager.GetString("ReporteGuiaDeAutoaseguramientoDeControlesDiligenciadaPorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteGuiaDeAutoaseguramientoDeControlesPorArea() As String
            Get
                Return ResourceManager.GetString("ReporteGuiaDeAutoaseguramientoDeControlesPorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteGuiaDeCumplControlesDeControlesDiligenciadaPorArea() As String
            Get
                Return ResourceManager.GetString("ReporteGuiaDeCumplControlesDeControlesDiligenciadaPorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteGuiaDeCumplimientoDeControlesPorArea() As String
            Get
                Return ResourceManager.GetString("ReporteGuiaDeCumplimientoDeControlesPorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteGuiaDeCumplimientoDeReqDiligenciadaPorArea() As String
            Get
                Return ResourceManager.GetString("ReporteGuiaDeCumplimientoDeReqDiligenciadaPorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteGuiaDeCumplimientoDeReqPorArea() As String
            Get
                Return ResourceManager.GetString("ReporteGuiaDeCumplimientoDeReqPorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteGuiaDeCumplimientoNormasPorAreaBCP() As String
            Get
                Return ResourceManager.GetString("ReporteGuiaDeCumplimientoNormasPorAreaBCP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteGuiaDeCumplimientoNormasPorAreaRERO() As String
            Get
                Return ResourceManager.GetString("ReporteGuiaDeCumplimientoNormasPorAreaRERO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteGuiaDeCumplimientoNormasPorAreaSGR() As String
            Get
                Return ResourceManager.GetString("ReporteGuiaDeCumplimientoNormasPorAreaSGR", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteGuiaParaIdentificarAplicacionControlesPorEscenario() As String
            Get
                Return ResourceManager.GetString("ReporteGuiaParaIdentificarAplicacionControlesPorEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteHallazgosAuditoriaCumplControles() As String
            Get
                Return ResourceManager.GetString("ReporteHallazgosAuditoriaCumplControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteHallazgosDetallado() As String
            Get
                Return ResourceManager.GetString("ReporteHallazgosDetallado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteHallazgosResumido() As String
            Get
                Return ResourceManager.GetString("ReporteHallazgosResumido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteHistorialBackups() As String
            Get
                Return ResourceManager.GetString("ReporteHistorialBackups", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteHistoricoMonitoreoBcpPorActividad() As String
            Get
                Return ResourceManager.GetString("ReporteHistoricoMonitoreoBcpPorActividad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteHistoricoMonitoreoBcpPorActividadExpoRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteHistoricoMonitoreoBcpPorActividadExpoRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteHistoricoMonitoreoBcpPorArea() As String
            Get
                Return ResourceManager.GetString("ReporteHistoricoMonitoreoBcpPorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteHistoricoMonitoreoBcpPorAreaExpoRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteHistoricoMonitoreoBcpPorAreaExpoRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteHistoricoMonitoreoBcpPorCategoria() As String
            Get
                Return ResourceManager.GetString("ReporteHistoricoMonitoreoBcpPorCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteHistoricoMonitoreoBcpPorCategoriaExpoRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteHistoricoMonitoreoBcpPorCategoriaExpoRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteHistoricoMonitoreoBcpPorOficina() As String
            Get
                Return ResourceManager.GetString("ReporteHistoricoMonitoreoBcpPorOficina", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteHistoricoMonitoreoBcpPorTipoArea() As String
            Get
                Return ResourceManager.GetString("ReporteHistoricoMonitoreoBcpPorTipoArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteHistoricoMonitoreoBcpPorTipoAreaExpoRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteHistoricoMonitoreoBcpPorTipoAreaExpoRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteHistoricoMonitoreoPorAreas() As String
            Get
                Return ResourceManager.GetString("ReporteHistoricoMonitoreoPorAreas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteHistoricoMonitoreoPorEscenarios() As String
            Get
                Return ResourceManager.GetString("ReporteHistoricoMonitoreoPorEscenarios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteHistoricoMonitoreoPorOficinas() As String
            Get
                Return ResourceManager.GetString("ReporteHistoricoMonitoreoPorOficinas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteIdentificacionControlesPorAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteIdentificacionControlesPorAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteIncumplimientosPorAreaOrganizacional() As String
            Get
                Return ResourceManager.GetString("ReporteIncumplimientosPorAreaOrganizacional", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteInformeAuditoria() As String
            Get
                Return ResourceManager.GetString("ReporteInformeAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteInformeAuditoriaParaNormas() As String
            Get
                Return ResourceManager.GetString("ReporteInformeAuditoriaParaNormas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteListaComprobacion() As String
            Get
                Return ResourceManager.GetString("ReporteListaComprobacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteListaComprobacionAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteListaComprobacionAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteListaComprobacionCifra() As String
            Get
                Return ResourceManager.GetString("ReporteListaComprobacionCifra", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteListaComprobacionControles() As String
            Get
                Return ResourceManager.GetString("ReporteListaComprobacionControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteListaComprobacionControlesporAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteListaComprobacionControlesporAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteListaControlesEstudio() As String
            Get
                Return ResourceManager.GetString("ReporteListaControlesEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteListaControlesPorAreaOrganizacional() As String
            Get
                Return ResourceManager.GetString("ReporteListaControlesPorAreaOrganizacional", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteListaControlesPorCategoriaRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteListaControlesPorCategoriaRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteListaControlesPorEscenario() As String
            Get
                Return ResourceManager.GetString("ReporteListaControlesPorEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteListadoGeneralAmenazasSeleccionadas() As String
            Get
                Return ResourceManager.GetString("ReporteListadoGeneralAmenazasSeleccionadas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteListaGeneralesDeControles() As String
            Get
                Return ResourceManager.GetString("ReporteListaGeneralesDeControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteLocalizacionAmenazasAreasVsCategorias() As String
            Get
                Return ResourceManager.GetString("ReporteLocalizacionAmenazasAreasVsCategorias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteLocalizacionAmenazasEscenariosVsAreas() As String
            Get
                Return ResourceManager.GetString("ReporteLocalizacionAmenazasEscenariosVsAreas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteLocalizacionAmenazasEscenariosVsCategorias() As String
            Get
                Return ResourceManager.GetString("ReporteLocalizacionAmenazasEscenariosVsCategorias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMacroprocesos() As String
            Get
                Return ResourceManager.GetString("ReporteMacroprocesos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMatrizAreaMotivo() As String
            Get
                Return ResourceManager.GetString("ReporteMatrizAreaMotivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMatrizExpoRiesgoCategoriasVsActividad() As String
            Get
                Return ResourceManager.GetString("ReporteMatrizExpoRiesgoCategoriasVsActividad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMatrizExpoRiesgoCategoriasVsArea() As String
            Get
                Return ResourceManager.GetString("ReporteMatrizExpoRiesgoCategoriasVsArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMatrizExpoRiesgoCategoriasVsTiposArea() As String
            Get
                Return ResourceManager.GetString("ReporteMatrizExpoRiesgoCategoriasVsTiposArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMatrizExpoRiesgoReqVsActividad() As String
            Get
                Return ResourceManager.GetString("ReporteMatrizExpoRiesgoReqVsActividad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMatrizExpoRiesgoReqVsArea() As String
            Get
                Return ResourceManager.GetString("ReporteMatrizExpoRiesgoReqVsArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMatrizExpoRiesgoReqVsTipoArea() As String
            Get
                Return ResourceManager.GetString("ReporteMatrizExpoRiesgoReqVsTipoArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMatrizRelacionAreaCategoriasRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteMatrizRelacionAreaCategoriasRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMatrizRelacionEscenarioAreasOrganizacionales() As String
            Get
                Return ResourceManager.GetString("ReporteMatrizRelacionEscenarioAreasOrganizacionales", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMatrizRelacionEscenarioCategoriasRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteMatrizRelacionEscenarioCategoriasRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMatrizSectorCategoria() As String
            Get
                Return ResourceManager.GetString("ReporteMatrizSectorCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMatrizSectorEmpresa() As String
            Get
                Return ResourceManager.GetString("ReporteMatrizSectorEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMatrizSectorTrabajo() As String
            Get
                Return ResourceManager.GetString("ReporteMatrizSectorTrabajo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMatrizSitioMotivo() As String
            Get
                Return ResourceManager.GetString("ReporteMatrizSitioMotivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMatrizTipoAuditoriaCategoria() As String
            Get
                Return ResourceManager.GetString("ReporteMatrizTipoAuditoriaCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMotivoNoConformidad() As String
            Get
                Return ResourceManager.GetString("ReporteMotivoNoConformidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMotivosporSitio() As String
            Get
                Return ResourceManager.GetString("ReporteMotivosporSitio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteMotivosPruebasCumplimiento() As String
            Get
                Return ResourceManager.GetString("ReporteMotivosPruebasCumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteObjetivosControl() As String
            Get
                Return ResourceManager.GetString("ReporteObjetivosControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteObjetivosControlEscenario() As String
            Get
                Return ResourceManager.GetString("ReporteObjetivosControlEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteObjetivosControlPorEscenarioDetalle() As String
            Get
                Return ResourceManager.GetString("ReporteObjetivosControlPorEscenarioDetalle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteobjetivosdeAuditoria() As String
            Get
                Return ResourceManager.GetString("ReporteobjetivosdeAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteobjetivosdeAuditoriaPredefinidos() As String
            Get
                Return ResourceManager.GetString("ReporteobjetivosdeAuditoriaPredefinidos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteOficinas() As String
            Get
                Return ResourceManager.GetString("ReporteOficinas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteOtrosRecursos() As String
            Get
                Return ResourceManager.GetString("ReporteOtrosRecursos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePerfilDeRiesgoResidualPorCategoríaDeRiesgo() As String
            Get
                Return ResourceManager.GetString("ReportePerfilDeRiesgoResidualPorCategoríaDeRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePerfilRiesgosInherentePorArea() As String
            Get
                Return ResourceManager.GetString("ReportePerfilRiesgosInherentePorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePerfilRiesgosInherentePorAreaNivel2() As String
            Get
                Return ResourceManager.GetString("ReportePerfilRiesgosInherentePorAreaNivel2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePerfilRiesgosInherentePorAreaNivel3() As String
            Get
                Return ResourceManager.GetString("ReportePerfilRiesgosInherentePorAreaNivel3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePerfilRiesgosInherentePorCategoriaRiesgo() As String
            Get
                Return ResourceManager.GetString("ReportePerfilRiesgosInherentePorCategoriaRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePerfilRiesgosInherentePorCategoriaRiesgoNivel2() As String
            Get
                Return ResourceManager.GetString("ReportePerfilRiesgosInherentePorCategoriaRiesgoNivel2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePerfilRiesgosInherentePorCategoriaRiesgoNivel3() As String
            Get
                Return ResourceManager.GetString("ReportePerfilRiesgosInherentePorCategoriaRiesgoNivel3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePerfilRiesgosInherentePorEscenario() As String
            Get
                Return ResourceManager.GetString("ReportePerfilRiesgosInherentePorEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePerfilRiesgosInherentePorEscenarioNivel2() As String
            Get
                Return ResourceManager.GetString("ReportePerfilRiesgosInherentePorEscenarioNivel2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePerfilRiesgosInherentePorEscenarioNivel3() As String
            Get
                Return ResourceManager.GetString("ReportePerfilRiesgosInherentePorEscenarioNivel3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportepesoFactorCategoria() As String
            Get
                Return ResourceManager.GetString("ReportepesoFactorCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePEyRRPorActividad() As String
            Get
                Return ResourceManager.GetString("ReportePEyRRPorActividad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePEyRRPorActividadAndArea() As String
            Get
                Return ResourceManager.GetString("ReportePEyRRPorActividadAndArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePEyRRPorActividadAndCategoria() As String
            Get
                Return ResourceManager.GetString("ReportePEyRRPorActividadAndCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePEyRRPorArea() As String
            Get
                Return ResourceManager.GetString("ReportePEyRRPorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePEyRRPorAreaAndActividad() As String
            Get
                Return ResourceManager.GetString("ReportePEyRRPorAreaAndActividad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePEyRRPorAreaAndCategoria() As String
            Get
                Return ResourceManager.GetString("ReportePEyRRPorAreaAndCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePEyRRPorCategoria() As String
            Get
                Return ResourceManager.GetString("ReportePEyRRPorCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePEyRRPorCategoriaAndActividad() As String
            Get
                Return ResourceManager.GetString("ReportePEyRRPorCategoriaAndActividad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePEyRRPorCategoriaAndArea() As String
            Get
                Return ResourceManager.GetString("ReportePEyRRPorCategoriaAndArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePEyRRPorOficina() As String
            Get
                Return ResourceManager.GetString("ReportePEyRRPorOficina", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePEyRRPorOficinaAndActividad() As String
            Get
                Return ResourceManager.GetString("ReportePEyRRPorOficinaAndActividad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePEyRRPorOficinaAndCategoria() As String
            Get
                Return ResourceManager.GetString("ReportePEyRRPorOficinaAndCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePEyRRPorTipoAreaAndActividad() As String
            Get
                Return ResourceManager.GetString("ReportePEyRRPorTipoAreaAndActividad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePEyRRPorTipoAreaAndCategoria() As String
            Get
                Return ResourceManager.GetString("ReportePEyRRPorTipoAreaAndCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePEyRRPorTipoAreaBcp() As String
            Get
                Return ResourceManager.GetString("ReportePEyRRPorTipoAreaBcp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePlaneacionDelSeguimiento() As String
            Get
                Return ResourceManager.GetString("ReportePlaneacionDelSeguimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePlanMejoramiento() As String
            Get
                Return ResourceManager.GetString("ReportePlanMejoramiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePrioNivelesSeguridad() As String
            Get
                Return ResourceManager.GetString("ReportePrioNivelesSeguridad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePrioNivelesSeguridadProcesos() As String
            Get
                Return ResourceManager.GetString("ReportePrioNivelesSeguridadProcesos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportePrioParaPlan() As String
            Get
                Return ResourceManager.GetString("ReportePrioParaPlan", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteProgramacionAuditoria() As String
            Get
                Return ResourceManager.GetString("ReporteProgramacionAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteProteccionExistentePorAreaOrganizacionalYAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteProteccionExistentePorAreaOrganizacionalYAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteProteccionExistentePorCategoriaDeRiesgoYAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteProteccionExistentePorCategoriaDeRiesgoYAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteProteccionExistentePorEscenarioYAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteProteccionExistentePorEscenarioYAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteProteccionExistenteYRiesgoResidualSAPEPorArea() As String
            Get
                Return ResourceManager.GetString("ReporteProteccionExistenteYRiesgoResidualSAPEPorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria() As String
            Get
                Return ResourceManager.GetString("ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario() As String
            Get
                Return ResourceManager.GetString("ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRangosPerdida() As String
            Get
                Return ResourceManager.GetString("ReporteRangosPerdida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRastrosCambios() As String
            Get
                Return ResourceManager.GetString("ReporteRastrosCambios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRecomendacionesVencidas() As String
            Get
                Return ResourceManager.GetString("ReporteRecomendacionesVencidas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRecomendacionesVencidasEnvio() As String
            Get
                Return ResourceManager.GetString("ReporteRecomendacionesVencidasEnvio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRecursosTiempoGeneral() As String
            Get
                Return ResourceManager.GetString("ReporteRecursosTiempoGeneral", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteReferenciasArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("ReporteReferenciasArchivoPermanente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRelacionActividadArea() As String
            Get
                Return ResourceManager.GetString("ReporteRelacionActividadArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRelacionActividadRequerimiento() As String
            Get
                Return ResourceManager.GetString("ReporteRelacionActividadRequerimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRelacionCategoriaRequerimiento() As String
            Get
                Return ResourceManager.GetString("ReporteRelacionCategoriaRequerimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRelacionTipoAreaArea() As String
            Get
                Return ResourceManager.GetString("ReporteRelacionTipoAreaArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRequerimientosArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("ReporteRequerimientosArchivoPermanente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRequerimientosAVerificar() As String
            Get
                Return ResourceManager.GetString("ReporteRequerimientosAVerificar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRespuestasFactor() As String
            Get
                Return ResourceManager.GetString("ReporteRespuestasFactor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRespuestasFactorSeleccionado() As String
            Get
                Return ResourceManager.GetString("ReporteRespuestasFactorSeleccionado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResultadoEvaluacioAreaSitio() As String
            Get
                Return ResourceManager.GetString("ReporteResultadoEvaluacioAreaSitio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResultadoEvaluacioSitioAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteResultadoEvaluacioSitioAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResultadosFactoresExpoRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteResultadosFactoresExpoRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResultadosFactoresNivSeg() As String
            Get
                Return ResourceManager.GetString("ReporteResultadosFactoresNivSeg", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenConfiabilidadPorAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteResumenConfiabilidadPorAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenConfiabilidadPorAreaArea() As String
            Get
                Return ResourceManager.GetString("ReporteResumenConfiabilidadPorAreaArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenConfiabilidadPorAreaMotivo() As String
            Get
                Return ResourceManager.GetString("ReporteResumenConfiabilidadPorAreaMotivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenDeIncumplimientosPorDependenciaMotivoControles() As String
            Get
                Return ResourceManager.GetString("ReporteResumenDeIncumplimientosPorDependenciaMotivoControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenEvaluacionAmenazasPorAgenteYSegmento() As String
            Get
                Return ResourceManager.GetString("ReporteResumenEvaluacionAmenazasPorAgenteYSegmento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenProteccionExistenteYRiesgoResidualPorAreas() As String
            Get
                Return ResourceManager.GetString("ReporteResumenProteccionExistenteYRiesgoResidualPorAreas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenProteccionExistenteYRiesgoResidualPorAreasDetalle() As String
            Get
                Return ResourceManager.GetString("ReporteResumenProteccionExistenteYRiesgoResidualPorAreasDetalle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenProteccionExistenteYRiesgoResidualPorCategorias() As String
            Get
                Return ResourceManager.GetString("ReporteResumenProteccionExistenteYRiesgoResidualPorCategorias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenProteccionExistenteYRiesgoResidualPorCategoriasDetalle() As String
            Get
                Return ResourceManager.GetString("ReporteResumenProteccionExistenteYRiesgoResidualPorCategoriasDetalle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenProteccionExistenteYRiesgoResidualPorCategoriasRiesgoYArea() As String
            Get
                Return ResourceManager.GetString("ReporteResumenProteccionExistenteYRiesgoResidualPorCategoriasRiesgoYArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenProteccionExistenteYRiesgoResidualPorCategoriasRiesgoYAreaDetalle() As String
            Get
                Return ResourceManager.GetString("ReporteResumenProteccionExistenteYRiesgoResidualPorCategoriasRiesgoYAreaDetalle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenProteccionExistenteYRiesgoResidualPorCategoriaYArea() As String
            Get
                Return ResourceManager.GetString("ReporteResumenProteccionExistenteYRiesgoResidualPorCategoriaYArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenProteccionExistenteYRiesgoResidualPorCategoriaYAreaDetalle() As String
            Get
                Return ResourceManager.GetString("ReporteResumenProteccionExistenteYRiesgoResidualPorCategoriaYAreaDetalle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenProteccionExistenteYRiesgoResidualPorEscenarios() As String
            Get
                Return ResourceManager.GetString("ReporteResumenProteccionExistenteYRiesgoResidualPorEscenarios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenProteccionExistenteYRiesgoResidualPorEscenariosDetalle() As String
            Get
                Return ResourceManager.GetString("ReporteResumenProteccionExistenteYRiesgoResidualPorEscenariosDetalle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenProteccionExistenteYRiesgoResidualPorEsncearioRiesgoYArea() As String
            Get
                Return ResourceManager.GetString("ReporteResumenProteccionExistenteYRiesgoResidualPorEsncearioRiesgoYArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenProteccionExistenteYRiesgoResidualPorEsncearioRiesgoYAreaDetallado() As String
            Get
                Return ResourceManager.GetString("ReporteResumenProteccionExistenteYRiesgoResidualPorEsncearioRiesgoYAreaDetallado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenProteccionExistenteYRiesgoResidualPorEsncearioRiesgoYAreaDetalle() As String
            Get
                Return ResourceManager.GetString("ReporteResumenProteccionExistenteYRiesgoResidualPorEsncearioRiesgoYAreaDetalle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenSeguimiento() As String
            Get
                Return ResourceManager.GetString("ReporteResumenSeguimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteResumenSeguimientoExternas() As String
            Get
                Return ResourceManager.GetString("ReporteResumenSeguimientoExternas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRiesgoAmenaza() As String
            Get
                Return ResourceManager.GetString("ReporteRiesgoAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRiesgoResidualYProteccionExistentePorArea() As String
            Get
                Return ResourceManager.GetString("ReporteRiesgoResidualYProteccionExistentePorArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRiesgoResidualYProteccionExistentePorAreaPromedio() As String
            Get
                Return ResourceManager.GetString("ReporteRiesgoResidualYProteccionExistentePorAreaPromedio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRiesgoResidualYProteccionExistentePorCategoriaRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteRiesgoResidualYProteccionExistentePorCategoriaRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRiesgoResidualYProteccionExistentePorEscenario() As String
            Get
                Return ResourceManager.GetString("ReporteRiesgoResidualYProteccionExistentePorEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRiesgoResidualYProteccionExistentePorOficina() As String
            Get
                Return ResourceManager.GetString("ReporteRiesgoResidualYProteccionExistentePorOficina", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRiesgosAplicablesAlEGR() As String
            Get
                Return ResourceManager.GetString("ReporteRiesgosAplicablesAlEGR", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRiesgosInherentePorAreaRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteRiesgosInherentePorAreaRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRiesgosInherentePorCategoriaRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteRiesgosInherentePorCategoriaRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteRiesgosInherentePorEscenarioRiesgo() As String
            Get
                Return ResourceManager.GetString("ReporteRiesgosInherentePorEscenarioRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReportesegAudProg() As String
            Get
                Return ResourceManager.GetString("ReportesegAudProg", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteSegmentos() As String
            Get
                Return ResourceManager.GetString("ReporteSegmentos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteSeguimientoAccionesTratamientoPorEstado() As String
            Get
                Return ResourceManager.GetString("ReporteSeguimientoAccionesTratamientoPorEstado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteSeguimientodeAccionesDeMejoramientoPorEstado() As String
            Get
                Return ResourceManager.GetString("ReporteSeguimientodeAccionesDeMejoramientoPorEstado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteSeguimientoTrabajosAuditoria() As String
            Get
                Return ResourceManager.GetString("ReporteSeguimientoTrabajosAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteSitioPrueba() As String
            Get
                Return ResourceManager.GetString("ReporteSitioPrueba", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteTipodeResponsabilidadAA() As String
            Get
                Return ResourceManager.GetString("ReporteTipodeResponsabilidadAA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteTipodeResponsabilidadRI() As String
            Get
                Return ResourceManager.GetString("ReporteTipodeResponsabilidadRI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteTipodeResponsabilidadRS() As String
            Get
                Return ResourceManager.GetString("ReporteTipodeResponsabilidadRS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteTipoImpacto() As String
            Get
                Return ResourceManager.GetString("ReporteTipoImpacto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteTiposAuditoria() As String
            Get
                Return ResourceManager.GetString("ReporteTiposAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteTiposDeArea() As String
            Get
                Return ResourceManager.GetString("ReporteTiposDeArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteTODOs() As String
            Get
                Return ResourceManager.GetString("ReporteTODOs", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteTrabajoAuditoria() As String
            Get
                Return ResourceManager.GetString("ReporteTrabajoAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteTrabajoAuditoriaSeleccionados() As String
            Get
                Return ResourceManager.GetString("ReporteTrabajoAuditoriaSeleccionados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteTrabajosAserRevisados() As String
            Get
                Return ResourceManager.GetString("ReporteTrabajosAserRevisados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteTrabajosAserRevisadosEmpresa() As String
            Get
                Return ResourceManager.GetString("ReporteTrabajosAserRevisadosEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteTrabajosAserRevisadosSector() As String
            Get
                Return ResourceManager.GetString("ReporteTrabajosAserRevisadosSector", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReporteVulnerabilidad() As String
            Get
                Return ResourceManager.GetString("ReporteVulnerabilidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ReqArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("ReqArchivoPermanente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RequerimientoArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("RequerimientoArchivoPermanente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RequerimientoGuia() As String
            Get
                Return ResourceManager.GetString("RequerimientoGuia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Requerimientos() As String
            Get
                Return ResourceManager.GetString("Requerimientos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RequisitosLegales() As String
            Get
                Return ResourceManager.GetString("RequisitosLegales", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RequisitosParaClientes() As String
            Get
                Return ResourceManager.GetString("RequisitosParaClientes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RequisitosParaEmpresa() As String
            Get
                Return ResourceManager.GetString("RequisitosParaEmpresa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RequisitosPorCumplir() As String
            Get
                Return ResourceManager.GetString("RequisitosPorCumplir", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Responsabilidad() As String
            Get
                Return ResourceManager.GetString("Responsabilidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Responsable() As String
            Get
                Return ResourceManager.GetString("Responsable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResponsableImplantar() As String
            Get
                Return ResourceManager.GetString("ResponsableImplantar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResponsablesimplantarporArea() As String
            Get
                Return ResourceManager.GetString("ResponsablesimplantarporArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Respuesta() As String
            Get
                Return ResourceManager.GetString("Respuesta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RespuestaObtenida() As String
            Get
                Return ResourceManager.GetString("RespuestaObtenida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResultadoPrueba() As String
            Get
                Return ResourceManager.GetString("ResultadoPrueba", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property resultadosEvaluacion() As String
            Get
                Return ResourceManager.GetString("resultadosEvaluacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResultadosPruebas() As String
            Get
                Return ResourceManager.GetString("ResultadosPruebas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property resultadosPruebasCumplimiento() As String
            Get
                Return ResourceManager.GetString("resultadosPruebasCumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property resultadosPruebasSustantivas() As String
            Get
                Return ResourceManager.GetString("resultadosPruebasSustantivas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResultadosSeguimientoCI() As String
            Get
                Return ResourceManager.GetString("ResultadosSeguimientoCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResultadosSeguimientoPC() As String
            Get
                Return ResourceManager.GetString("ResultadosSeguimientoPC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property resultadosTablaCIDetallado() As String
            Get
                Return ResourceManager.GetString("resultadosTablaCIDetallado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property resultadosValidacionHallazgo() As String
            Get
                Return ResourceManager.GetString("resultadosValidacionHallazgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResultadoTotal() As String
            Get
                Return ResourceManager.GetString("ResultadoTotal", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResultadoTotalFactor() As String
            Get
                Return ResourceManager.GetString("ResultadoTotalFactor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResultadoTotalSector() As String
            Get
                Return ResourceManager.GetString("ResultadoTotalSector", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResumenAreasySitios() As String
            Get
                Return ResourceManager.GetString("ResumenAreasySitios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResumenConsolidadoArea() As String
            Get
                Return ResourceManager.GetString("ResumenConsolidadoArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResumenCumplimientoControlesXareaConsolidado() As String
            Get
                Return ResourceManager.GetString("ResumenCumplimientoControlesXareaConsolidado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResumenCumplimientoControlesXAreaSitio() As String
            Get
                Return ResourceManager.GetString("ResumenCumplimientoControlesXAreaSitio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResumenCumplimientoControlesXSitioAmenaza() As String
            Get
                Return ResourceManager.GetString("ResumenCumplimientoControlesXSitioAmenaza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property resumenEfectividadCIporEscenario() As String
            Get
                Return ResourceManager.GetString("resumenEfectividadCIporEscenario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Resumenejecutivo() As String
            Get
                Return ResourceManager.GetString("Resumenejecutivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResumenEjecutivoEvaluacionCI() As String
            Get
                Return ResourceManager.GetString("ResumenEjecutivoEvaluacionCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ResumenporAreaConsolidado() As String
            Get
                Return ResourceManager.GetString("ResumenporAreaConsolidado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RevisadoCon() As String
            Get
                Return ResourceManager.GetString("RevisadoCon", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property revisadopor() As String
            Get
                Return ResourceManager.GetString("revisadopor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RIantesControles() As String
            Get
                Return ResourceManager.GetString("RIantesControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Riesgo() As String
            Get
                Return ResourceManager.GetString("Riesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RiesgoAntesControles() As String
            Get
                Return ResourceManager.GetString("RiesgoAntesControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RiesgoAntesDeControles() As String
            Get
                Return ResourceManager.GetString("RiesgoAntesDeControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RiesgoDespuesControles() As String
            Get
                Return ResourceManager.GetString("RiesgoDespuesControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RiesgoDespuesDeControles() As String
            Get
                Return ResourceManager.GetString("RiesgoDespuesDeControles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RiesgoInherente() As String
            Get
                Return ResourceManager.GetString("RiesgoInherente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RiesgoPuro() As String
            Get
                Return ResourceManager.GetString("RiesgoPuro", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RiesgoResidual() As String
            Get
                Return ResourceManager.GetString("RiesgoResidual", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Riesgos() As String
            Get
                Return ResourceManager.GetString("Riesgos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RIvsRR() As String
            Get
                Return ResourceManager.GetString("RIvsRR", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RRdespuescontroles() As String
            Get
                Return ResourceManager.GetString("RRdespuescontroles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RRDespuesPruebas() As String
            Get
                Return ResourceManager.GetString("RRDespuesPruebas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RRSegunpruebasCumplimiento() As String
            Get
                Return ResourceManager.GetString("RRSegunpruebasCumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RRSegunPruebaSutantiva() As String
            Get
                Return ResourceManager.GetString("RRSegunPruebaSutantiva", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RRVSRR() As String
            Get
                Return ResourceManager.GetString("RRVSRR", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property S() As String
            Get
                Return ResourceManager.GetString("S", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SaldoProvision() As String
            Get
                Return ResourceManager.GetString("SaldoProvision", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SalidasAplicacion() As String
            Get
                Return ResourceManager.GetString("SalidasAplicacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SalidasProceso() As String
            Get
                Return ResourceManager.GetString("SalidasProceso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Satisfactorio() As String
            Get
                Return ResourceManager.GetString("Satisfactorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SAV() As String
            Get
                Return ResourceManager.GetString("SAV", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Sector() As String
            Get
                Return ResourceManager.GetString("Sector", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Segmento() As String
            Get
                Return ResourceManager.GetString("Segmento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Segmentos() As String
            Get
                Return ResourceManager.GetString("Segmentos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property semanasRequeridas() As String
            Get
                Return ResourceManager.GetString("semanasRequeridas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SeUtiliza() As String
            Get
                Return ResourceManager.GetString("SeUtiliza", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Si() As String
            Get
                Return ResourceManager.GetString("Si", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SiCumple() As String
            Get
                Return ResourceManager.GetString("SiCumple", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Siempre() As String
            Get
                Return ResourceManager.GetString("Siempre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SignificadoRI() As String
            Get
                Return ResourceManager.GetString("SignificadoRI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SistemaOperativo() As String
            Get
                Return ResourceManager.GetString("SistemaOperativo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Sitio() As String
            Get
                Return ResourceManager.GetString("Sitio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SitioObjeto() As String
            Get
                Return ResourceManager.GetString("SitioObjeto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SitioPrueba() As String
            Get
                Return ResourceManager.GetString("SitioPrueba", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Sitios() As String
            Get
                Return ResourceManager.GetString("Sitios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sitiosAsignados() As String
            Get
                Return ResourceManager.GetString("sitiosAsignados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SitioSeleccionadoEtapa5() As String
            Get
                Return ResourceManager.GetString("SitioSeleccionadoEtapa5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SitioSeleccionadoEtapa6() As String
            Get
                Return ResourceManager.GetString("SitioSeleccionadoEtapa6", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SitioSeleccionadoPruebaSustantiva() As String
            Get
                Return ResourceManager.GetString("SitioSeleccionadoPruebaSustantiva", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SitiosObjetoPruebas() As String
            Get
                Return ResourceManager.GetString("SitiosObjetoPruebas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SitiosSeleccionados() As String
            Get
                Return ResourceManager.GetString("SitiosSeleccionados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SituacionPEporERdetalladoCI() As String
            Get
                Return ResourceManager.GetString("SituacionPEporERdetalladoCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SoftwareCliente() As String
            Get
                Return ResourceManager.GetString("SoftwareCliente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SoftwareRed() As String
            Get
                Return ResourceManager.GetString("SoftwareRed", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SoloAlgunasVeces() As String
            Get
                Return ResourceManager.GetString("SoloAlgunasVeces", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property subReporteMotivosSobreTiempo() As String
            Get
                Return ResourceManager.GetString("subReporteMotivosSobreTiempo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SubtitInformeEjecutivoCI() As String
            Get
                Return ResourceManager.GetString("SubtitInformeEjecutivoCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property subTituloEscenariosSeleccionados() As String
            Get
                Return ResourceManager.GetString("subTituloEscenariosSeleccionados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property subTituloInformeDetalladoCI() As String
            Get
                Return ResourceManager.GetString("subTituloInformeDetalladoCI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SumaImpactoExpoRiesgo() As String
            Get
                Return ResourceManager.GetString("SumaImpactoExpoRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Supervisor() As String
            Get
                Return ResourceManager.GetString("Supervisor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Sustantiva() As String
            Get
                Return ResourceManager.GetString("Sustantiva", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property T() As String
            Get
                Return ResourceManager.GetString("T", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TabladeContenido() As String
            Get
                Return ResourceManager.GetString("TabladeContenido", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TecnicaAuditoria() As String
            Get
                Return ResourceManager.GetString("TecnicaAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TecnicaCifra() As String
            Get
                Return ResourceManager.GetString("TecnicaCifra", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TecnicasSeleccionadasPC() As String
            Get
                Return ResourceManager.GetString("TecnicasSeleccionadasPC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TecnicasSeleccionadasPS() As String
            Get
                Return ResourceManager.GetString("TecnicasSeleccionadasPS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Tecnicaverifica() As String
            Get
                Return ResourceManager.GetString("Tecnicaverifica", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Telefono() As String
            Get
                Return ResourceManager.GetString("Telefono", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TextoConformidadNormas() As String
            Get
                Return ResourceManager.GetString("TextoConformidadNormas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TextoObjetivoEvaluacionControlInterno() As String
            Get
                Return ResourceManager.GetString("TextoObjetivoEvaluacionControlInterno", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TextoObjetivoPruebasCumplimiento() As String
            Get
                Return ResourceManager.GetString("TextoObjetivoPruebasCumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TextoObjetivoPruebasSustantivas() As String
            Get
                Return ResourceManager.GetString("TextoObjetivoPruebasSustantivas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TextoObjetivoSeguimientoControlInterno() As String
            Get
                Return ResourceManager.GetString("TextoObjetivoSeguimientoControlInterno", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TextoObjetivoSeguimientoPruebasCumplimiento() As String
            Get
                Return ResourceManager.GetString("TextoObjetivoSeguimientoPruebasCumplimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TextoObjetivoSeguimientoPruebasSustantivas() As String
            Get
                Return ResourceManager.GetString("TextoObjetivoSeguimientoPruebasSustantivas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TieneOficinas() As String
            Get
                Return ResourceManager.GetString("TieneOficinas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Tipo() As String
            Get
                Return ResourceManager.GetString("Tipo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoArea() As String
            Get
                Return ResourceManager.GetString("TipoArea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoAuditoria() As String
            Get
                Return ResourceManager.GetString("TipoAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoControl() As String
            Get
                Return ResourceManager.GetString("TipoControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoDato() As String
            Get
                Return ResourceManager.GetString("TipoDato", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoEstandarComparacion() As String
            Get
                Return ResourceManager.GetString("TipoEstandarComparacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoEstudio() As String
            Get
                Return ResourceManager.GetString("TipoEstudio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoImpacto() As String
            Get
                Return ResourceManager.GetString("TipoImpacto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoPerdida() As String
            Get
                Return ResourceManager.GetString("TipoPerdida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoProcesador() As String
            Get
                Return ResourceManager.GetString("TipoProcesador", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoProcesamiento() As String
            Get
                Return ResourceManager.GetString("TipoProcesamiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoRespuesta() As String
            Get
                Return ResourceManager.GetString("TipoRespuesta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoRiesgo() As String
            Get
                Return ResourceManager.GetString("TipoRiesgo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TiposVsCantidadEventos() As String
            Get
                Return ResourceManager.GetString("TiposVsCantidadEventos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TiposVsCuantia() As String
            Get
                Return ResourceManager.GetString("TiposVsCuantia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoTecnica() As String
            Get
                Return ResourceManager.GetString("TipoTecnica", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoUsuario() As String
            Get
                Return ResourceManager.GetString("TipoUsuario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TituloMenorAmenazaE5() As String
            Get
                Return ResourceManager.GetString("TituloMenorAmenazaE5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TituloMenorAmenazaE6() As String
            Get
                Return ResourceManager.GetString("TituloMenorAmenazaE6", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TituloMenorAmenazaPC() As String
            Get
                Return ResourceManager.GetString("TituloMenorAmenazaPC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TODOs() As String
            Get
                Return ResourceManager.GetString("TODOs", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Total() As String
            Get
                Return ResourceManager.GetString("Total", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TotalAcciones() As String
            Get
                Return ResourceManager.GetString("TotalAcciones", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TotalAccionesRecomendadas() As String
            Get
                Return ResourceManager.GetString("TotalAccionesRecomendadas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TotalAmenazas() As String
            Get
                Return ResourceManager.GetString("TotalAmenazas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TotalCuantia() As String
            Get
                Return ResourceManager.GetString("TotalCuantia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Totales() As String
            Get
                Return ResourceManager.GetString("Totales", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TotalEventos() As String
            Get
                Return ResourceManager.GetString("TotalEventos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TotalEventosO() As String
            Get
                Return ResourceManager.GetString("TotalEventosO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TotalHoras() As String
            Get
                Return ResourceManager.GetString("TotalHoras", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TrabajoARevisar() As String
            Get
                Return ResourceManager.GetString("TrabajoARevisar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TrabajoAuditoria() As String
            Get
                Return ResourceManager.GetString("TrabajoAuditoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TrabajosPerfildos() As String
            Get
                Return ResourceManager.GetString("TrabajosPerfildos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UsuarioRealizoBackup() As String
            Get
                Return ResourceManager.GetString("UsuarioRealizoBackup", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UtilizacionProvisionPorCategoria() As String
            Get
                Return ResourceManager.GetString("UtilizacionProvisionPorCategoria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Validadocon() As String
            Get
                Return ResourceManager.GetString("Validadocon", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Valor() As String
            Get
                Return ResourceManager.GetString("Valor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ValorFinal() As String
            Get
                Return ResourceManager.GetString("ValorFinal", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ValorInicial() As String
            Get
                Return ResourceManager.GetString("ValorInicial", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ValorPE() As String
            Get
                Return ResourceManager.GetString("ValorPE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ValorRI() As String
            Get
                Return ResourceManager.GetString("ValorRI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ValorRR() As String
            Get
                Return ResourceManager.GetString("ValorRR", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ValorTotalActImpactados() As String
            Get
                Return ResourceManager.GetString("ValorTotalActImpactados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Vulnerabilidad() As String
            Get
                Return ResourceManager.GetString("Vulnerabilidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Vulnerabilidades() As String
            Get
                Return ResourceManager.GetString("Vulnerabilidades", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Zona() As String
            Get
                Return ResourceManager.GetString("Zona", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ZonasVsCantidadEventos() As String
            Get
                Return ResourceManager.GetString("ZonasVsCantidadEventos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ZonasVsCuantia() As String
            Get
                Return ResourceManager.GetString("ZonasVsCuantia", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
