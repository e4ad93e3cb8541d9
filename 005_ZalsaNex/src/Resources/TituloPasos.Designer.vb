Namespace Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Web.Application.StronglyTypedResourceProxyBuilder", "9.0.0.0")>  _
    Friend Class TituloPasos
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Resources.TituloPasos", Global.System.Reflection.Assembly.Load("App_GlobalResources"))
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
        
        '''<summary>
        '''  Looks up a localized string similar to Acciones de mejoramiento por estado.
        '''</summary>
        Friend Shared ReadOnly Property lblAccionesMejMontAnterior() As String
            Get
                Return ResourceManager.GetString("lblAccionesMejMontAnterior", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Adición de Tipo de Amenaza, Riesgo, Control.
        '''</summary>
        Friend Shared ReadOnly Property lblAdicionTipoMacro() As String
            Get
                Return ResourceManager.GetString("lblAdicionTipoMacro", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Administración de Auditores.
        '''</summary>
        Friend Shared ReadOnly Property lblAdmonAuditores() As String
            Get
                Return ResourceManager.GetString("lblAdmonAuditores", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Administración de Criterios Cobit.
        '''</summary>
        Friend Shared ReadOnly Property lblAdmonCriterioCobit() As String
            Get
                Return ResourceManager.GetString("lblAdmonCriterioCobit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Administración de Empresas.
        '''</summary>
        Friend Shared ReadOnly Property lblAdmonEmpresa() As String
            Get
                Return ResourceManager.GetString("lblAdmonEmpresa", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Administración de Etapas.
        '''</summary>
        Friend Shared ReadOnly Property lblAdmonEtapa() As String
            Get
                Return ResourceManager.GetString("lblAdmonEtapa", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Administración de Objetivos de Control.
        '''</summary>
        Friend Shared ReadOnly Property lblAdmonObjetivos() As String
            Get
                Return ResourceManager.GetString("lblAdmonObjetivos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definición de pasos de la auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblAdmonPasos() As String
            Get
                Return ResourceManager.GetString("lblAdmonPasos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Administración de Puntos de Interes..
        '''</summary>
        Friend Shared ReadOnly Property lblAdmonPuntoInteres() As String
            Get
                Return ResourceManager.GetString("lblAdmonPuntoInteres", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Administración de Técnicas de prueba.
        '''</summary>
        Friend Shared ReadOnly Property lblAdmonTecnicaPrueba() As String
            Get
                Return ResourceManager.GetString("lblAdmonTecnicaPrueba", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Administración de técnicas de auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblAdmonTecnicas() As String
            Get
                Return ResourceManager.GetString("lblAdmonTecnicas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Administración de Tipos de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblAdmonTiposAuditoria() As String
            Get
                Return ResourceManager.GetString("lblAdmonTiposAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Administración de Usuarios-Empresas.
        '''</summary>
        Friend Shared ReadOnly Property lblAdmonUsuarios() As String
            Get
                Return ResourceManager.GetString("lblAdmonUsuarios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definir el Alcance.
        '''</summary>
        Friend Shared ReadOnly Property lblAlcanceControles() As String
            Get
                Return ResourceManager.GetString("lblAlcanceControles", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Alcance de Control por Area.
        '''</summary>
        Friend Shared ReadOnly Property lblAlcanceControlesArea() As String
            Get
                Return ResourceManager.GetString("lblAlcanceControlesArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Alcance de Control por Escenario.
        '''</summary>
        Friend Shared ReadOnly Property lblAlcanceControlesEscenario() As String
            Get
                Return ResourceManager.GetString("lblAlcanceControlesEscenario", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Alcance de Control por estudio.
        '''</summary>
        Friend Shared ReadOnly Property lblAlcanceControlesEstudio() As String
            Get
                Return ResourceManager.GetString("lblAlcanceControlesEstudio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Caracterizar el Ambiente de Trabajo.
        '''</summary>
        Friend Shared ReadOnly Property lblAmbienteTrabajo() As String
            Get
                Return ResourceManager.GetString("lblAmbienteTrabajo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Amenazas en el estudio.
        '''</summary>
        Friend Shared ReadOnly Property lblAmenazasEstudio() As String
            Get
                Return ResourceManager.GetString("lblAmenazasEstudio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Amenazas Aplicables a los objetivos de la auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblAmenazasObjetivos() As String
            Get
                Return ResourceManager.GetString("lblAmenazasObjetivos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Rango De Nivel de Riesgo Potencial.
        '''</summary>
        Friend Shared ReadOnly Property lblAmenazasRangoNivel() As String
            Get
                Return ResourceManager.GetString("lblAmenazasRangoNivel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Amenazas sin Controles Recomendados.
        '''</summary>
        Friend Shared ReadOnly Property lblAmenazasSinControles() As String
            Get
                Return ResourceManager.GetString("lblAmenazasSinControles", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Análisis de Eventos x Área.
        '''</summary>
        Friend Shared ReadOnly Property lblAnalisisEvento() As String
            Get
                Return ResourceManager.GetString("lblAnalisisEvento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Análisis de Eventos x Entidad.
        '''</summary>
        Friend Shared ReadOnly Property lblAnalisisEventoDos() As String
            Get
                Return ResourceManager.GetString("lblAnalisisEventoDos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Análisis Por Área de Hallazgos por Amenaza.
        '''</summary>
        Friend Shared ReadOnly Property lblAnalisisHallazgosPorAmenaza() As String
            Get
                Return ResourceManager.GetString("lblAnalisisHallazgosPorAmenaza", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Análisis Registros de Eventos Operativos.
        '''</summary>
        Friend Shared ReadOnly Property lblAnalisisRero() As String
            Get
                Return ResourceManager.GetString("lblAnalisisRero", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Aplicaciones de Computador.
        '''</summary>
        Friend Shared ReadOnly Property lblAplicacionComputador() As String
            Get
                Return ResourceManager.GetString("lblAplicacionComputador", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Verificaciones y Pruebas en Archivo Permanente.
        '''</summary>
        Friend Shared ReadOnly Property lblArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("lblArchivoPermanente", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Asignar Amenazas a Riesgos.
        '''</summary>
        Friend Shared ReadOnly Property lblAsignarAmenazasRiesgos() As String
            Get
                Return ResourceManager.GetString("lblAsignarAmenazasRiesgos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Asignar Pesos.
        '''</summary>
        Friend Shared ReadOnly Property lblAsignarPesos() As String
            Get
                Return ResourceManager.GetString("lblAsignarPesos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Asignar Pesos por Sector.
        '''</summary>
        Friend Shared ReadOnly Property lblAsignarPesosporsector() As String
            Get
                Return ResourceManager.GetString("lblAsignarPesosporsector", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Asignar Responsabilidades.
        '''</summary>
        Friend Shared ReadOnly Property lblAsignarResponsabilidades() As String
            Get
                Return ResourceManager.GetString("lblAsignarResponsabilidades", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Asociar Amenazas a los Segmentos.
        '''</summary>
        Friend Shared ReadOnly Property lblAsociarAmenazaSegmento() As String
            Get
                Return ResourceManager.GetString("lblAsociarAmenazaSegmento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblAuditoria() As String
            Get
                Return ResourceManager.GetString("lblAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Auditoría.
        '''</summary>
        Friend Shared ReadOnly Property lblAuditoria1() As String
            Get
                Return ResourceManager.GetString("lblAuditoria1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Auditoría.
        '''</summary>
        Friend Shared ReadOnly Property lblAuditoriaE1() As String
            Get
                Return ResourceManager.GetString("lblAuditoriaE1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Avance del Auditor.
        '''</summary>
        Friend Shared ReadOnly Property lblAvanceAuditor() As String
            Get
                Return ResourceManager.GetString("lblAvanceAuditor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Avance de Auditorias.
        '''</summary>
        Friend Shared ReadOnly Property lblAvanceAuditoria() As String
            Get
                Return ResourceManager.GetString("lblAvanceAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Base de Conocimientos.
        '''</summary>
        Friend Shared ReadOnly Property lblBaseConocimientos() As String
            Get
                Return ResourceManager.GetString("lblBaseConocimientos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Base de Empresas.
        '''</summary>
        Friend Shared ReadOnly Property lblBaseEmpresa() As String
            Get
                Return ResourceManager.GetString("lblBaseEmpresa", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Caracterización de Aplicaciones.
        '''</summary>
        Friend Shared ReadOnly Property lblCaracterizacionAplicacion() As String
            Get
                Return ResourceManager.GetString("lblCaracterizacionAplicacion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Caracterización de Infraestructura.
        '''</summary>
        Friend Shared ReadOnly Property lblCaracterizacionIT() As String
            Get
                Return ResourceManager.GetString("lblCaracterizacionIT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Caracterizar Procesos.
        '''</summary>
        Friend Shared ReadOnly Property lblCaracterizacionProceso() As String
            Get
                Return ResourceManager.GetString("lblCaracterizacionProceso", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Caracterización de tecnologias de Información.
        '''</summary>
        Friend Shared ReadOnly Property lblCaracterizacionTI() As String
            Get
                Return ResourceManager.GetString("lblCaracterizacionTI", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Categorías de Riesgos aplicables en las áreas durante la Planeación.
        '''</summary>
        Friend Shared ReadOnly Property lblCategoriasRiesgosAplicablesPlaneacion() As String
            Get
                Return ResourceManager.GetString("lblCategoriasRiesgosAplicablesPlaneacion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Comparación de Objetivos de Control auditados vs. diseñado.
        '''</summary>
        Friend Shared ReadOnly Property lblComparacionACyDC() As String
            Get
                Return ResourceManager.GetString("lblComparacionACyDC", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Pruebas de Cumplimiento.
        '''</summary>
        Friend Shared ReadOnly Property lblComparativopruebacumplimiento() As String
            Get
                Return ResourceManager.GetString("lblComparativopruebacumplimiento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Comunicación de resultados.
        '''</summary>
        Friend Shared ReadOnly Property lblComunicacionResultados() As String
            Get
                Return ResourceManager.GetString("lblComunicacionResultados", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Confirmar Funcionarios BCP.
        '''</summary>
        Friend Shared ReadOnly Property lblConfFuncBcp() As String
            Get
                Return ResourceManager.GetString("lblConfFuncBcp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Configuración.
        '''</summary>
        Friend Shared ReadOnly Property lblConfiguracion() As String
            Get
                Return ResourceManager.GetString("lblConfiguracion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Configuración de factores y Valoración de incumplimientos.
        '''</summary>
        Friend Shared ReadOnly Property lblConfiguracionFactores() As String
            Get
                Return ResourceManager.GetString("lblConfiguracionFactores", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Configuración de Recordatorios.
        '''</summary>
        Friend Shared ReadOnly Property lblConfRecordatorios() As String
            Get
                Return ResourceManager.GetString("lblConfRecordatorios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Consolidado.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidado() As String
            Get
                Return ResourceManager.GetString("lblConsolidado", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRI() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRI", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Consolidado por Áreas.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRIArea() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRIArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Consolidado por Áreas y Categorías de Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRIAreaCategoria() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRIAreaCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Inherente Consolidado por Categorías de Riego y Causa Raiz.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRIAreaCategoriaAmenaza() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRIAreaCategoriaAmenaza", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Consolidado por Categorías de Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRICategorias() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRICategorias", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Inherente Consolidado por Categorías de Riego y Procesos Críticos.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRICategoriasProceso() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRICategoriasProceso", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Inherente Consolidado por Categorías de Resgo, Procesos Críticos y Causa Raíz.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRICategoriasProcesoAmenaza() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRICategoriasProcesoAmenaza", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Consolidado Perfil de Riesgo Inherente.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRiesgo() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Consolidado por Tipos de Proceso.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRIPorTipoProceso() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRIPorTipoProceso", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Consolidado por Procesos Críticos.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRIProcesos() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRIProcesos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Consolidado por Procesos Críticos y Categoria de Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRIProcesosCategoria() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRIProcesosCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Consolidado por Procesos Críticos, Categorias de Riesgo y Causa Raiz.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRIProcesosCategoriaAmenaza() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRIProcesosCategoriaAmenaza", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Consolidado Perfil de Riesgo Residual.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRR() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Consolidado por Áreas - Residual.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRRArea() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRRArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Consolidado por Áreas y Categorías de Riesgo - Residual.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRRAreaCategoria() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRRAreaCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Residual Consolidado por Categorías de Riego  y Causa Raiz.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRRAreaCategoriaAmenaza() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRRAreaCategoriaAmenaza", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Consolidado por Categorías de Riesgo - Residual.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRRCategoria() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRRCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Residual Consolidado por Categorías de Riego  y Procesos Crítico.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRRCategoriaProceso() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRRCategoriaProceso", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Residual Consolidado por Categorías de Riego Procesos Crítico y Causa Raíz.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRRCategoriaProcesoAmenaza() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRRCategoriaProcesoAmenaza", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Consolidado por Tipos de Proceso - Residual.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRRPorTipoProceso() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRRPorTipoProceso", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Consolidado por Procesos Críticos - Residual.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRRProceso() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRRProceso", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Consolidado por Procesos Críticos y Categoria de Riesgo - Residual.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRRProcesoCategoria() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRRProcesoCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Residual Consolidad PRocesos Crítico y Causa Raiz.
        '''</summary>
        Friend Shared ReadOnly Property lblConsolidadoPerfilRRProcesoCategoriaAmenazas() As String
            Get
                Return ResourceManager.GetString("lblConsolidadoPerfilRRProcesoCategoriaAmenazas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Contestar Guía de Elementos Auditoría.
        '''</summary>
        Friend Shared ReadOnly Property lblContestarGuia() As String
            Get
                Return ResourceManager.GetString("lblContestarGuia", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Contestar Guía BCP.
        '''</summary>
        Friend Shared ReadOnly Property lblContestarGuiaBcp() As String
            Get
                Return ResourceManager.GetString("lblContestarGuiaBcp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Contestar Guía para Verificación al Cumplimiento de Controles.
        '''</summary>
        Friend Shared ReadOnly Property lblContestarGuiaCumplControl() As String
            Get
                Return ResourceManager.GetString("lblContestarGuiaCumplControl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Contestar Guía para Verificación al Cumplimiento de Normas.
        '''</summary>
        Friend Shared ReadOnly Property lblContestarGuiaCumplNorma() As String
            Get
                Return ResourceManager.GetString("lblContestarGuiaCumplNorma", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Costo–Beneficio de Controles.
        '''</summary>
        Friend Shared ReadOnly Property lblCostoBeneficioControles() As String
            Get
                Return ResourceManager.GetString("lblCostoBeneficioControles", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Costo de Controles.
        '''</summary>
        Friend Shared ReadOnly Property lblCostoControles() As String
            Get
                Return ResourceManager.GetString("lblCostoControles", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Costo-Efectividad de Controles.
        '''</summary>
        Friend Shared ReadOnly Property lblCostoEfectividadControles() As String
            Get
                Return ResourceManager.GetString("lblCostoEfectividadControles", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Costos de Personal.
        '''</summary>
        Friend Shared ReadOnly Property lblCostosPersonal() As String
            Get
                Return ResourceManager.GetString("lblCostosPersonal", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relación de Cuentas PUC.
        '''</summary>
        Friend Shared ReadOnly Property lblCuentasPUC_ProductoServicio() As String
            Get
                Return ResourceManager.GetString("lblCuentasPUC_ProductoServicio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cubrimiento de Control por Amenaza.
        '''</summary>
        Friend Shared ReadOnly Property lblCumplControlPorAmenaza() As String
            Get
                Return ResourceManager.GetString("lblCumplControlPorAmenaza", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cubrimiento de Control por Area.
        '''</summary>
        Friend Shared ReadOnly Property lblCumplControlPorArea() As String
            Get
                Return ResourceManager.GetString("lblCumplControlPorArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cubrimiento de Control por Categoria.
        '''</summary>
        Friend Shared ReadOnly Property lblCumplControlPorCategoria() As String
            Get
                Return ResourceManager.GetString("lblCumplControlPorCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cubrimiento de Control por Escenario.
        '''</summary>
        Friend Shared ReadOnly Property lblCumplControlPorEscenario() As String
            Get
                Return ResourceManager.GetString("lblCumplControlPorEscenario", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cubrimiento de Control por Oficina.
        '''</summary>
        Friend Shared ReadOnly Property lblCumplControlPorOficina() As String
            Get
                Return ResourceManager.GetString("lblCumplControlPorOficina", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cumplimiento del Plan.
        '''</summary>
        Friend Shared ReadOnly Property lblCumplimientoPlan() As String
            Get
                Return ResourceManager.GetString("lblCumplimientoPlan", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cumplimiento de Norma Por Area.
        '''</summary>
        Friend Shared ReadOnly Property lblCumplNormaPorArea() As String
            Get
                Return ResourceManager.GetString("lblCumplNormaPorArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cubrimiento de Norma por Oficinas.
        '''</summary>
        Friend Shared ReadOnly Property lblCumplNormaPorOficina() As String
            Get
                Return ResourceManager.GetString("lblCumplNormaPorOficina", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Numeral de Cumplimiento de Capitulos.
        '''</summary>
        Friend Shared ReadOnly Property lblCumplNormasPorCapitulos() As String
            Get
                Return ResourceManager.GetString("lblCumplNormasPorCapitulos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definición de Auditor.
        '''</summary>
        Friend Shared ReadOnly Property lblDeficionAuditor() As String
            Get
                Return ResourceManager.GetString("lblDeficionAuditor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definición de Criterios Cobit.
        '''</summary>
        Friend Shared ReadOnly Property lblDeficionCriteriosCobit() As String
            Get
                Return ResourceManager.GetString("lblDeficionCriteriosCobit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definición de Macroprocesos.
        '''</summary>
        Friend Shared ReadOnly Property lblDeficionMacroprocesos() As String
            Get
                Return ResourceManager.GetString("lblDeficionMacroprocesos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definición de Puntos de Interes-Verificaciones.
        '''</summary>
        Friend Shared ReadOnly Property lblDeficionPuntoInteres() As String
            Get
                Return ResourceManager.GetString("lblDeficionPuntoInteres", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definición de Tipos de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblDeficionTipoAuditoria() As String
            Get
                Return ResourceManager.GetString("lblDeficionTipoAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definición de Tipos de Impacto.
        '''</summary>
        Friend Shared ReadOnly Property lblDeficionTipoImpacto() As String
            Get
                Return ResourceManager.GetString("lblDeficionTipoImpacto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definición de Auditor.
        '''</summary>
        Friend Shared ReadOnly Property lblDefinicionAuditor() As String
            Get
                Return ResourceManager.GetString("lblDefinicionAuditor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definición de Etapas.
        '''</summary>
        Friend Shared ReadOnly Property lblDefinicionEtapa() As String
            Get
                Return ResourceManager.GetString("lblDefinicionEtapa", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definción de Pasos del Analisis de Rero.
        '''</summary>
        Friend Shared ReadOnly Property lblDefinicionPasos() As String
            Get
                Return ResourceManager.GetString("lblDefinicionPasos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definición de Punto de Interes.
        '''</summary>
        Friend Shared ReadOnly Property lblDefinicionPuntoInteres() As String
            Get
                Return ResourceManager.GetString("lblDefinicionPuntoInteres", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definición de Técnicas de Prueba.
        '''</summary>
        Friend Shared ReadOnly Property lblDefinicionTecnicaPrueba() As String
            Get
                Return ResourceManager.GetString("lblDefinicionTecnicaPrueba", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definir Especificaciones.
        '''</summary>
        Friend Shared ReadOnly Property lblDefinirEspecificaciones() As String
            Get
                Return ResourceManager.GetString("lblDefinirEspecificaciones", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definir Las Especificaciones de los Controles.
        '''</summary>
        Friend Shared ReadOnly Property lblDefinirEspecificacionesControles() As String
            Get
                Return ResourceManager.GetString("lblDefinirEspecificacionesControles", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definir Impacto de Debilidades.
        '''</summary>
        Friend Shared ReadOnly Property lblDefinirImpactoDebilidades() As String
            Get
                Return ResourceManager.GetString("lblDefinirImpactoDebilidades", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Diseñar Acciones.
        '''</summary>
        Friend Shared ReadOnly Property lblDiseñarAcciones() As String
            Get
                Return ResourceManager.GetString("lblDiseñarAcciones", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Diseñar acciones de Mejoramiento.
        '''</summary>
        Friend Shared ReadOnly Property lblDiseñarAccionesMejoramiento() As String
            Get
                Return ResourceManager.GetString("lblDiseñarAccionesMejoramiento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Distribución de Controles en áreas.
        '''</summary>
        Friend Shared ReadOnly Property lblDistribucionControlesEnAreas() As String
            Get
                Return ResourceManager.GetString("lblDistribucionControlesEnAreas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Distribución de Controles en Objetivos.
        '''</summary>
        Friend Shared ReadOnly Property lblDistribucionControlesEnObjetivos() As String
            Get
                Return ResourceManager.GetString("lblDistribucionControlesEnObjetivos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Documentar Amenaza.
        '''</summary>
        Friend Shared ReadOnly Property lblDocumentacionAmenaza() As String
            Get
                Return ResourceManager.GetString("lblDocumentacionAmenaza", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Documentar Ocurrencia por Área - Categorias.
        '''</summary>
        Friend Shared ReadOnly Property lblDocumentarOcurrenciaAreaCategoria() As String
            Get
                Return ResourceManager.GetString("lblDocumentarOcurrenciaAreaCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Documentar Ocurrencia por Escenario -Area.
        '''</summary>
        Friend Shared ReadOnly Property lblDocumentarOcurrenciaEscenarioArea() As String
            Get
                Return ResourceManager.GetString("lblDocumentarOcurrenciaEscenarioArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Documentar Ocurrencia por Escenario - Categorias.
        '''</summary>
        Friend Shared ReadOnly Property lblDocumentarOcurrenciaEscenarioCategoria() As String
            Get
                Return ResourceManager.GetString("lblDocumentarOcurrenciaEscenarioCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Duración estimada de la Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblDuracionEstimadaAuditoria() As String
            Get
                Return ResourceManager.GetString("lblDuracionEstimadaAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Acciones Mejoramiento.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarAccionesM() As String
            Get
                Return ResourceManager.GetString("lblEditarAccionesM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Adciones de Tratamiento.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarAccionesTratamiento() As String
            Get
                Return ResourceManager.GetString("lblEditarAccionesTratamiento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Actividad Crítica.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarActividadCritica() As String
            Get
                Return ResourceManager.GetString("lblEditarActividadCritica", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Agente Generador.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarAgenteGenerador() As String
            Get
                Return ResourceManager.GetString("lblEditarAgenteGenerador", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Año Fiscal.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarAnnofiscal() As String
            Get
                Return ResourceManager.GetString("lblEditarAnnofiscal", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Aplicaciones Internas.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarAplicacionesInterna() As String
            Get
                Return ResourceManager.GetString("lblEditarAplicacionesInterna", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Verificación y Prueba de Archivo permanente.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("lblEditarArchivoPermanente", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Área Organizacional.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarAreaOrganizacional() As String
            Get
                Return ResourceManager.GetString("lblEditarAreaOrganizacional", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Cargo.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarCargo() As String
            Get
                Return ResourceManager.GetString("lblEditarCargo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Control.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarControl() As String
            Get
                Return ResourceManager.GetString("lblEditarControl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Configuración de Correos.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarCorreo() As String
            Get
                Return ResourceManager.GetString("lblEditarCorreo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Cuenta.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarCuenta() As String
            Get
                Return ResourceManager.GetString("lblEditarCuenta", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Empresa.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarEmpresa() As String
            Get
                Return ResourceManager.GetString("lblEditarEmpresa", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Estudio.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarEstudio() As String
            Get
                Return ResourceManager.GetString("lblEditarEstudio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Estudio de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarEstudioAuditoria() As String
            Get
                Return ResourceManager.GetString("lblEditarEstudioAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Factor.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarFactor() As String
            Get
                Return ResourceManager.GetString("lblEditarFactor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Factor Impactado.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarFactorImpactado() As String
            Get
                Return ResourceManager.GetString("lblEditarFactorImpactado", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Frecuencia de Ocurrencia.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarFrecuenciaOcurrecncia() As String
            Get
                Return ResourceManager.GetString("lblEditarFrecuenciaOcurrecncia", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Funcionario.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarFuncionario() As String
            Get
                Return ResourceManager.GetString("lblEditarFuncionario", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Hallazgo.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarHallazgo() As String
            Get
                Return ResourceManager.GetString("lblEditarHallazgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Informe Técnico.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarInfTecInterna() As String
            Get
                Return ResourceManager.GetString("lblEditarInfTecInterna", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Objetivo de Control.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarObjControl() As String
            Get
                Return ResourceManager.GetString("lblEditarObjControl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Objetivo de la Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarObjetivoAud() As String
            Get
                Return ResourceManager.GetString("lblEditarObjetivoAud", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Parámetros Generales.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarParametrosGenerales() As String
            Get
                Return ResourceManager.GetString("lblEditarParametrosGenerales", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Parámetros de Monitoreo.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarParametrosMonitoreo() As String
            Get
                Return ResourceManager.GetString("lblEditarParametrosMonitoreo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Pesos.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarPesos() As String
            Get
                Return ResourceManager.GetString("lblEditarPesos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Proceso.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarProceso() As String
            Get
                Return ResourceManager.GetString("lblEditarProceso", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Proceso Interno.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarProcesoInterna() As String
            Get
                Return ResourceManager.GetString("lblEditarProcesoInterna", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Rango de Perdida.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarRangoPerdida() As String
            Get
                Return ResourceManager.GetString("lblEditarRangoPerdida", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Recomendación.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarRecomendacion() As String
            Get
                Return ResourceManager.GetString("lblEditarRecomendacion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar verificación y prueba para el archivo permanente.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarReqArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("lblEditarReqArchivoPermanente", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Requerimiento.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarRequerimiento() As String
            Get
                Return ResourceManager.GetString("lblEditarRequerimiento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Respuesta.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarRespuestaFactor() As String
            Get
                Return ResourceManager.GetString("lblEditarRespuestaFactor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Sector Economico.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarSectorE() As String
            Get
                Return ResourceManager.GetString("lblEditarSectorE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Seguimiento Informe Interno.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarSegInfInterna() As String
            Get
                Return ResourceManager.GetString("lblEditarSegInfInterna", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Seguimiento Informe de Tercero.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarSegInfTerceroInterna() As String
            Get
                Return ResourceManager.GetString("lblEditarSegInfTerceroInterna", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Segmento.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarSegmento() As String
            Get
                Return ResourceManager.GetString("lblEditarSegmento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Seguimiento Plan de Mejoramiento.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarSegPlanMejoraInterna() As String
            Get
                Return ResourceManager.GetString("lblEditarSegPlanMejoraInterna", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Técnico.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarTecInfInterna() As String
            Get
                Return ResourceManager.GetString("lblEditarTecInfInterna", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Tipo de Area.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarTipoArea() As String
            Get
                Return ResourceManager.GetString("lblEditarTipoArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar tipo Empresa.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarTipoEmpresa() As String
            Get
                Return ResourceManager.GetString("lblEditarTipoEmpresa", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Tipo de Pérdida.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarTipoPerdida() As String
            Get
                Return ResourceManager.GetString("lblEditarTipoPerdida", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Usuarios.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarUsuario() As String
            Get
                Return ResourceManager.GetString("lblEditarUsuario", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Editar Vulnerabilidades.
        '''</summary>
        Friend Shared ReadOnly Property lblEditarVulnerabilidades() As String
            Get
                Return ResourceManager.GetString("lblEditarVulnerabilidades", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Efectuar Seguimiento.
        '''</summary>
        Friend Shared ReadOnly Property lblEfectuarSeguimiento() As String
            Get
                Return ResourceManager.GetString("lblEfectuarSeguimiento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ejecución de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblEjecucionAuditoria() As String
            Get
                Return ResourceManager.GetString("lblEjecucionAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ejecutar Seguimiento al Plan de Mejoramiento.
        '''</summary>
        Friend Shared ReadOnly Property lblEjecutarSeguimientoAM() As String
            Get
                Return ResourceManager.GetString("lblEjecutarSeguimientoAM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ejecutar Seguimiento Auditoría Interna.
        '''</summary>
        Friend Shared ReadOnly Property lblEjecutarSeguimientoAT() As String
            Get
                Return ResourceManager.GetString("lblEjecutarSeguimientoAT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Elaboración del Plan Anual.
        '''</summary>
        Friend Shared ReadOnly Property lblElaboracionPlanAnual() As String
            Get
                Return ResourceManager.GetString("lblElaboracionPlanAnual", resourceCulture)
            End Get
        End property
        
        '''<summary>
        '''  Looks up a localized string similar to Elabora Plan de Trabajo.
        '''</summary>
        Friend Shared ReadOnly Property lblElaboraPlanTrabajo() As String
            Get
                Return ResourceManager.GetString("lblElaboraPlanTrabajo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Elaborar guia de Autoevaluación y autocontrol.
        '''</summary>
        Friend Shared ReadOnly Property lblElaborarGuiaAutocontrol() As String
            Get
                Return ResourceManager.GetString("lblElaborarGuiaAutocontrol", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Definición de Elementos para la Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblElementosAuditoria() As String
            Get
                Return ResourceManager.GetString("lblElementosAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Elementos para la Configuracion.
        '''</summary>
        Friend Shared ReadOnly Property lblElementosConfiguracion() As String
            Get
                Return ResourceManager.GetString("lblElementosConfiguracion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Actualizar Elementos sobre los que se soporta la Gestión De Riesgos.
        '''</summary>
        Friend Shared ReadOnly Property lblElementosSGR() As String
            Get
                Return ResourceManager.GetString("lblElementosSGR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Empresa.
        '''</summary>
        Friend Shared ReadOnly Property lblEmpresaConf() As String
            Get
                Return ResourceManager.GetString("lblEmpresaConf", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Empresas Auditadas.
        '''</summary>
        Friend Shared ReadOnly Property lblEmpresasAuditadas() As String
            Get
                Return ResourceManager.GetString("lblEmpresasAuditadas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Empresas para Programa.
        '''</summary>
        Friend Shared ReadOnly Property lblEmpresasparaPrograma() As String
            Get
                Return ResourceManager.GetString("lblEmpresasparaPrograma", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Empresas Programadas.
        '''</summary>
        Friend Shared ReadOnly Property lblEmpresasProgramadas() As String
            Get
                Return ResourceManager.GetString("lblEmpresasProgramadas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Entidades Auditadas.
        '''</summary>
        Friend Shared ReadOnly Property lblEntidadesAuditadas() As String
            Get
                Return ResourceManager.GetString("lblEntidadesAuditadas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enviar Correos.
        '''</summary>
        Friend Shared ReadOnly Property lblenviarCorreos() As String
            Get
                Return ResourceManager.GetString("lblenviarCorreos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Escenarios a utilizar en la Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblEscenariosAud() As String
            Get
                Return ResourceManager.GetString("lblEscenariosAud", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Escenarios Asociados al objetivos.
        '''</summary>
        Friend Shared ReadOnly Property lblEscenariosObjetivos() As String
            Get
                Return ResourceManager.GetString("lblEscenariosObjetivos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Establecer el Alcance.
        '''</summary>
        Friend Shared ReadOnly Property lblEstablecerAlcance() As String
            Get
                Return ResourceManager.GetString("lblEstablecerAlcance", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to  .
        '''</summary>
        Friend Shared ReadOnly Property lblEstablecerAlcance1() As String
            Get
                Return ResourceManager.GetString("lblEstablecerAlcance1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Establecer Alcance.
        '''</summary>
        Friend Shared ReadOnly Property lblEstablecerAlcanceSelEscenarios() As String
            Get
                Return ResourceManager.GetString("lblEstablecerAlcanceSelEscenarios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Establecer Marco de Referencia.
        '''</summary>
        Friend Shared ReadOnly Property lblEstablecerMarcoReferencia() As String
            Get
                Return ResourceManager.GetString("lblEstablecerMarcoReferencia", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Establecer Relación Amenaza-Control-Cumplimiento.
        '''</summary>
        Friend Shared ReadOnly Property lblEstablecerRelAmenazaControl() As String
            Get
                Return ResourceManager.GetString("lblEstablecerRelAmenazaControl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Establecer Relación Amenaza.
        '''</summary>
        Friend Shared ReadOnly Property lblEstablecerRelCategoriaAmenaza() As String
            Get
                Return ResourceManager.GetString("lblEstablecerRelCategoriaAmenaza", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Establecer Relación Escenario-Objetivo.
        '''</summary>
        Friend Shared ReadOnly Property lblEstablecerRelEscenarioObjetivo() As String
            Get
                Return ResourceManager.GetString("lblEstablecerRelEscenarioObjetivo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Establecer Relación TipoArea-Area.
        '''</summary>
        Friend Shared ReadOnly Property lblEstablecerRelTipoAreaArea() As String
            Get
                Return ResourceManager.GetString("lblEstablecerRelTipoAreaArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Estadísticas por Estado.
        '''</summary>
        Friend Shared ReadOnly Property lblEstadisticasPorEstado() As String
            Get
                Return ResourceManager.GetString("lblEstadisticasPorEstado", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Estimar Exposición de riesgos.
        '''</summary>
        Friend Shared ReadOnly Property lblEstimarExpo() As String
            Get
                Return ResourceManager.GetString("lblEstimarExpo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Estimar Exposición de Riesgos.
        '''</summary>
        Friend Shared ReadOnly Property lblEstimarExpoDatos() As String
            Get
                Return ResourceManager.GetString("lblEstimarExpoDatos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Estimar Exposición al Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblEstimarExposicionRiesgos() As String
            Get
                Return ResourceManager.GetString("lblEstimarExposicionRiesgos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Estimar Nivel de Seguridad de las Amenazas Críticas.
        '''</summary>
        Friend Shared ReadOnly Property lblEstimarSeguridad() As String
            Get
                Return ResourceManager.GetString("lblEstimarSeguridad", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Establecer relación de agentes.
        '''</summary>
        Friend Shared ReadOnly Property lblEstRelacionModeloCategoria() As String
            Get
                Return ResourceManager.GetString("lblEstRelacionModeloCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Estableces Relación Actividad - Área.
        '''</summary>
        Friend Shared ReadOnly Property lblEstRelActividadArea() As String
            Get
                Return ResourceManager.GetString("lblEstRelActividadArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Estimar Relación Actividad - Requerimientos.
        '''</summary>
        Friend Shared ReadOnly Property lblEstRelActividadReq() As String
            Get
                Return ResourceManager.GetString("lblEstRelActividadReq", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Estudio de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblEstudioAuditoria() As String
            Get
                Return ResourceManager.GetString("lblEstudioAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Etapas SGR.
        '''</summary>
        Friend Shared ReadOnly Property lblEtapasSGR() As String
            Get
                Return ResourceManager.GetString("lblEtapasSGR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Evaluación de Amenazas Despues de Control.
        '''</summary>
        Friend Shared ReadOnly Property lblEvaluaciónAmenazasDespuesControles() As String
            Get
                Return ResourceManager.GetString("lblEvaluaciónAmenazasDespuesControles", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Evaluación Amenazas por Agente.
        '''</summary>
        Friend Shared ReadOnly Property lblEvaluaciónAmenazasPorAgente() As String
            Get
                Return ResourceManager.GetString("lblEvaluaciónAmenazasPorAgente", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Evaluacion Amenazas por Agente y Segmentos.
        '''</summary>
        Friend Shared ReadOnly Property lblEvaluaciónAmenazasPorAgenteySegmento() As String
            Get
                Return ResourceManager.GetString("lblEvaluaciónAmenazasPorAgenteySegmento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Evaluación de Amenazas por Segmento.
        '''</summary>
        Friend Shared ReadOnly Property lblEvaluaciónAmenazasPorSegmento() As String
            Get
                Return ResourceManager.GetString("lblEvaluaciónAmenazasPorSegmento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Evaluar Protección.
        '''</summary>
        Friend Shared ReadOnly Property lblEvaluarProteccion() As String
            Get
                Return ResourceManager.GetString("lblEvaluarProteccion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Evento de RERO.
        '''</summary>
        Friend Shared ReadOnly Property lblEventoRero() As String
            Get
                Return ResourceManager.GetString("lblEventoRero", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Eventos por Amenaza.
        '''</summary>
        Friend Shared ReadOnly Property lblEventosPorAmenaza() As String
            Get
                Return ResourceManager.GetString("lblEventosPorAmenaza", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Exposición al riesgo por actividad.
        '''</summary>
        Friend Shared ReadOnly Property lblExpoRiesgoActividad() As String
            Get
                Return ResourceManager.GetString("lblExpoRiesgoActividad", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Exposición al Riesgo Actividad - Requerimiento.
        '''</summary>
        Friend Shared ReadOnly Property lblExpoRiesgoActividadReq() As String
            Get
                Return ResourceManager.GetString("lblExpoRiesgoActividadReq", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Exposición al riesgo por área.
        '''</summary>
        Friend Shared ReadOnly Property lblExpoRiesgoArea() As String
            Get
                Return ResourceManager.GetString("lblExpoRiesgoArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Exposición al Riesgo Area - Requerimiento.
        '''</summary>
        Friend Shared ReadOnly Property lblExpoRiesgoAreaReq() As String
            Get
                Return ResourceManager.GetString("lblExpoRiesgoAreaReq", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Exposición al riesgo por Tipo área.
        '''</summary>
        Friend Shared ReadOnly Property lblExpoRiesgoTipoArea() As String
            Get
                Return ResourceManager.GetString("lblExpoRiesgoTipoArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Exposición al Riesgo Tipo area - Requerimiento.
        '''</summary>
        Friend Shared ReadOnly Property lblExpoRiesgoTipoAreaReq() As String
            Get
                Return ResourceManager.GetString("lblExpoRiesgoTipoAreaReq", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Factores de Costo.
        '''</summary>
        Friend Shared ReadOnly Property lblFactorCosto() As String
            Get
                Return ResourceManager.GetString("lblFactorCosto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Factores de Costo de Control.
        '''</summary>
        Friend Shared ReadOnly Property lblFactoresDeCostoControl() As String
            Get
                Return ResourceManager.GetString("lblFactoresDeCostoControl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Factores Elegibles.
        '''</summary>
        Friend Shared ReadOnly Property lblFactoresElegibles() As String
            Get
                Return ResourceManager.GetString("lblFactoresElegibles", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Factores de Nivel de Seguridad.
        '''</summary>
        Friend Shared ReadOnly Property lblFactoresNivelSeg() As String
            Get
                Return ResourceManager.GetString("lblFactoresNivelSeg", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Factores de Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblFactoresRiesgo() As String
            Get
                Return ResourceManager.GetString("lblFactoresRiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Factores Seleccionados.
        '''</summary>
        Friend Shared ReadOnly Property lblFactoresSeleccionados() As String
            Get
                Return ResourceManager.GetString("lblFactoresSeleccionados", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Factores Impactados.
        '''</summary>
        Friend Shared ReadOnly Property lblFactorExpoRiesgo() As String
            Get
                Return ResourceManager.GetString("lblFactorExpoRiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ficha Tecnicas.
        '''</summary>
        Friend Shared ReadOnly Property lblFichaTecnica() As String
            Get
                Return ResourceManager.GetString("lblFichaTecnica", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Frecuencia de Aplicación.
        '''</summary>
        Friend Shared ReadOnly Property lblFrecuenciaAplicacion() As String
            Get
                Return ResourceManager.GetString("lblFrecuenciaAplicacion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Generar Plan de Trabajo.
        '''</summary>
        Friend Shared ReadOnly Property lblGeneraPlan() As String
            Get
                Return ResourceManager.GetString("lblGeneraPlan", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Generar Plan Anual.
        '''</summary>
        Friend Shared ReadOnly Property lblGeneraPlanAnual() As String
            Get
                Return ResourceManager.GetString("lblGeneraPlanAnual", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Generar Cuestionarios.
        '''</summary>
        Friend Shared ReadOnly Property lblGenerarCuestionarios() As String
            Get
                Return ResourceManager.GetString("lblGenerarCuestionarios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Generar Cuestionarios para Entidades Vigiladas.
        '''</summary>
        Friend Shared ReadOnly Property lblGenerarCuestionariosEntidadesVigiladas() As String
            Get
                Return ResourceManager.GetString("lblGenerarCuestionariosEntidadesVigiladas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Generar Guías.
        '''</summary>
        Friend Shared ReadOnly Property lblGenerarGuias() As String
            Get
                Return ResourceManager.GetString("lblGenerarGuias", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Generar Guias BCP.
        '''</summary>
        Friend Shared ReadOnly Property lblGenerarGuiasBcp() As String
            Get
                Return ResourceManager.GetString("lblGenerarGuiasBcp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Generar Guía para Verificación al Cumplimiento de Controles.
        '''</summary>
        Friend Shared ReadOnly Property lblGenerarGuiasCumplControl() As String
            Get
                Return ResourceManager.GetString("lblGenerarGuiasCumplControl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Generar Guía para Verificación al Cumplimiento de Normas.
        '''</summary>
        Friend Shared ReadOnly Property lblGenerarGuiasCumplNormas() As String
            Get
                Return ResourceManager.GetString("lblGenerarGuiasCumplNormas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Gestión de la Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblGestionAuditoria() As String
            Get
                Return ResourceManager.GetString("lblGestionAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Gestión de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblGestionAuditoria1() As String
            Get
                Return ResourceManager.GetString("lblGestionAuditoria1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Guía de Auto-Aseguramiento por Proceso.
        '''</summary>
        Friend Shared ReadOnly Property lblGuiaAutoaseguramiento() As String
            Get
                Return ResourceManager.GetString("lblGuiaAutoaseguramiento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Guía de Cumplimiento de Controles Por Oficina.
        '''</summary>
        Friend Shared ReadOnly Property lblGuiaCumplimientoControlesXOficina() As String
            Get
                Return ResourceManager.GetString("lblGuiaCumplimientoControlesXOficina", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Guía de Cumlimiento de Normas por Oficina.
        '''</summary>
        Friend Shared ReadOnly Property lblGuiaCumplimientoNormasXOficina() As String
            Get
                Return ResourceManager.GetString("lblGuiaCumplimientoNormasXOficina", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Guía de cumplimiento por oficina.
        '''</summary>
        Friend Shared ReadOnly Property lblGuiaCumplReqPorOfic() As String
            Get
                Return ResourceManager.GetString("lblGuiaCumplReqPorOfic", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Guias de Autocontrol.
        '''</summary>
        Friend Shared ReadOnly Property lblGuiasAutocontrol() As String
            Get
                Return ResourceManager.GetString("lblGuiasAutocontrol", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Histórico de Monitoreo.
        '''</summary>
        Friend Shared ReadOnly Property lblHistoricoMonitoreo() As String
            Get
                Return ResourceManager.GetString("lblHistoricoMonitoreo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Histórico de Monitoreo por Oficinas.
        '''</summary>
        Friend Shared ReadOnly Property lblHistoricoMonitoreoOficinas() As String
            Get
                Return ResourceManager.GetString("lblHistoricoMonitoreoOficinas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Impacto del Factor.
        '''</summary>
        Friend Shared ReadOnly Property lblImpactoFactor() As String
            Get
                Return ResourceManager.GetString("lblImpactoFactor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Imprimir Cuestionarios.
        '''</summary>
        Friend Shared ReadOnly Property lblImprimirCuestionarios() As String
            Get
                Return ResourceManager.GetString("lblImprimirCuestionarios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Imprimir Guía Diligenciada.
        '''</summary>
        Friend Shared ReadOnly Property lblImprimirGuiaDiligenciada() As String
            Get
                Return ResourceManager.GetString("lblImprimirGuiaDiligenciada", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Indicadores de Rago de Perdida.
        '''</summary>
        Friend Shared ReadOnly Property lblIndicadoresRangoPerdida() As String
            Get
                Return ResourceManager.GetString("lblIndicadoresRangoPerdida", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Información General del Evento.
        '''</summary>
        Friend Shared ReadOnly Property lblInfoGeneralEvento() As String
            Get
                Return ResourceManager.GetString("lblInfoGeneralEvento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ingresar Trabajos de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblIngresarTrabajos() As String
            Get
                Return ResourceManager.GetString("lblIngresarTrabajos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Líneas-Agente Generador.
        '''</summary>
        Friend Shared ReadOnly Property lblLinea_Area_Categoria() As String
            Get
                Return ResourceManager.GetString("lblLinea_Area_Categoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Amenazas.
        '''</summary>
        Friend Shared ReadOnly Property lblListaAmenazas() As String
            Get
                Return ResourceManager.GetString("lblListaAmenazas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Anos Fiscales.
        '''</summary>
        Friend Shared ReadOnly Property lblListaAnnofiscal() As String
            Get
                Return ResourceManager.GetString("lblListaAnnofiscal", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Cifras Críticas.
        '''</summary>
        Friend Shared ReadOnly Property lblListaCifrasCriticas() As String
            Get
                Return ResourceManager.GetString("lblListaCifrasCriticas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Costo Controles.
        '''</summary>
        Friend Shared ReadOnly Property lblListaCostoControles() As String
            Get
                Return ResourceManager.GetString("lblListaCostoControles", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Activos.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoActivos() As String
            Get
                Return ResourceManager.GetString("lblListadoActivos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Agente Generador.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoAgenteGenerador() As String
            Get
                Return ResourceManager.GetString("lblListadoAgenteGenerador", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Archivo Permanente.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("lblListadoArchivoPermanente", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Areas.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoAreas() As String
            Get
                Return ResourceManager.GetString("lblListadoAreas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Auditor.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoAuditor() As String
            Get
                Return ResourceManager.GetString("lblListadoAuditor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Auditores.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoAuditores() As String
            Get
                Return ResourceManager.GetString("lblListadoAuditores", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Cargos.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoCargos() As String
            Get
                Return ResourceManager.GetString("lblListadoCargos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Categorías de Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoCategoria() As String
            Get
                Return ResourceManager.GetString("lblListadoCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Controles.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoControles() As String
            Get
                Return ResourceManager.GetString("lblListadoControles", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Control a Verificar por Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoControlesEstudio() As String
            Get
                Return ResourceManager.GetString("lblListadoControlesEstudio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Criterios de Información.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoCriterioCobit() As String
            Get
                Return ResourceManager.GetString("lblListadoCriterioCobit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Cuentas PUC.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoCuentasPuc() As String
            Get
                Return ResourceManager.GetString("lblListadoCuentasPuc", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Empresas.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoEmpresas() As String
            Get
                Return ResourceManager.GetString("lblListadoEmpresas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Empresas.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoEmpresas1() As String
            Get
                Return ResourceManager.GetString("lblListadoEmpresas1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Escenarios.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoEscenarios() As String
            Get
                Return ResourceManager.GetString("lblListadoEscenarios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Escenarios Aplicación.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoEscenariosAplicacion() As String
            Get
                Return ResourceManager.GetString("lblListadoEscenariosAplicacion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Escenarios Infraestructura.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoEscenariosIT() As String
            Get
                Return ResourceManager.GetString("lblListadoEscenariosIT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Escenarios Técnologia de Información.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoEscenariosTI() As String
            Get
                Return ResourceManager.GetString("lblListadoEscenariosTI", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Estudios.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoEstudios() As String
            Get
                Return ResourceManager.GetString("lblListadoEstudios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Etapas.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoEtapa() As String
            Get
                Return ResourceManager.GetString("lblListadoEtapa", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Etapas.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoEtapas() As String
            Get
                Return ResourceManager.GetString("lblListadoEtapas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Factores.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoFactores() As String
            Get
                Return ResourceManager.GetString("lblListadoFactores", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista Frecuencia de OCurrencia.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoFrecuenciaOcurrencia() As String
            Get
                Return ResourceManager.GetString("lblListadoFrecuenciaOcurrencia", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Funcionarios.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoFuncionarios() As String
            Get
                Return ResourceManager.GetString("lblListadoFuncionarios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Macroprocesos.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoMacro() As String
            Get
                Return ResourceManager.GetString("lblListadoMacro", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Objetivos.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoObjetivos() As String
            Get
                Return ResourceManager.GetString("lblListadoObjetivos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Objetivos de Control.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoObjetivosControl() As String
            Get
                Return ResourceManager.GetString("lblListadoObjetivosControl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Oficinas.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoOficinas() As String
            Get
                Return ResourceManager.GetString("lblListadoOficinas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Pasos.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoPasos() As String
            Get
                Return ResourceManager.GetString("lblListadoPasos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Preguntas por criterio.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoPreguntasCriterioCobit() As String
            Get
                Return ResourceManager.GetString("lblListadoPreguntasCriterioCobit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Productos.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoProductos() As String
            Get
                Return ResourceManager.GetString("lblListadoProductos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Puntos de Interes.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoPuntoInteres() As String
            Get
                Return ResourceManager.GetString("lblListadoPuntoInteres", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Recursos en Tiempo.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoRecursosTiempos() As String
            Get
                Return ResourceManager.GetString("lblListadoRecursosTiempos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Sector Economico.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoSectorE() As String
            Get
                Return ResourceManager.GetString("lblListadoSectorE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Segmentos.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoSegmento() As String
            Get
                Return ResourceManager.GetString("lblListadoSegmento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lstado de Técnicas de Prueba.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoTecnicaPrueba() As String
            Get
                Return ResourceManager.GetString("lblListadoTecnicaPrueba", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Tipo de Pérdida.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoTipoPerdida() As String
            Get
                Return ResourceManager.GetString("lblListadoTipoPerdida", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Tipos de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoTiposAuditoria() As String
            Get
                Return ResourceManager.GetString("lblListadoTiposAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Tipos de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoTiposAuditoria1() As String
            Get
                Return ResourceManager.GetString("lblListadoTiposAuditoria1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Usuarios.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoUsuarios() As String
            Get
                Return ResourceManager.GetString("lblListadoUsuarios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Area de Aplicación.
        '''</summary>
        Friend Shared ReadOnly Property lblListadoZonas() As String
            Get
                Return ResourceManager.GetString("lblListadoZonas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Eventos.
        '''</summary>
        Friend Shared ReadOnly Property lblListaEventosRERO() As String
            Get
                Return ResourceManager.GetString("lblListaEventosRERO", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Factores.
        '''</summary>
        Friend Shared ReadOnly Property lblListaFactores() As String
            Get
                Return ResourceManager.GetString("lblListaFactores", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Lineas Operativas.
        '''</summary>
        Friend Shared ReadOnly Property lblListaLineasOperativas() As String
            Get
                Return ResourceManager.GetString("lblListaLineasOperativas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Modelos de Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblListaModelosRiesgo() As String
            Get
                Return ResourceManager.GetString("lblListaModelosRiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista por Categoría.
        '''</summary>
        Friend Shared ReadOnly Property lblListaPorCategoria() As String
            Get
                Return ResourceManager.GetString("lblListaPorCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista por empresa.
        '''</summary>
        Friend Shared ReadOnly Property lblListaporEmpresa() As String
            Get
                Return ResourceManager.GetString("lblListaporEmpresa", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista por factor.
        '''</summary>
        Friend Shared ReadOnly Property lblListaporFactor() As String
            Get
                Return ResourceManager.GetString("lblListaporFactor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista por trabajo.
        '''</summary>
        Friend Shared ReadOnly Property lblListaporTrabajo() As String
            Get
                Return ResourceManager.GetString("lblListaporTrabajo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Procesos.
        '''</summary>
        Friend Shared ReadOnly Property lblListaProcesos() As String
            Get
                Return ResourceManager.GetString("lblListaProcesos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Rango de Perdida.
        '''</summary>
        Friend Shared ReadOnly Property lblListaRangoPerdida() As String
            Get
                Return ResourceManager.GetString("lblListaRangoPerdida", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Recomendaciones.
        '''</summary>
        Friend Shared ReadOnly Property lblListaRecomendaciones() As String
            Get
                Return ResourceManager.GetString("lblListaRecomendaciones", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Recursos Tiempo por Auditor.
        '''</summary>
        Friend Shared ReadOnly Property lblListaRecursosTiempoAuditor() As String
            Get
                Return ResourceManager.GetString("lblListaRecursosTiempoAuditor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Recursos en Tiempo.
        '''</summary>
        Friend Shared ReadOnly Property lblListaRecursosTiempoGeneral() As String
            Get
                Return ResourceManager.GetString("lblListaRecursosTiempoGeneral", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Requerimientos - BCP.
        '''</summary>
        Friend Shared ReadOnly Property lblListaRequerimientosBcp() As String
            Get
                Return ResourceManager.GetString("lblListaRequerimientosBcp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listar Hallazgos por Amenaza.
        '''</summary>
        Friend Shared ReadOnly Property lblListarHallagosPorAmenaza() As String
            Get
                Return ResourceManager.GetString("lblListarHallagosPorAmenaza", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listar Hallazgos por Capitulo.
        '''</summary>
        Friend Shared ReadOnly Property lblListarHallagosPorCapitulo() As String
            Get
                Return ResourceManager.GetString("lblListarHallagosPorCapitulo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listar relación Requerimientos - Escenario.
        '''</summary>
        Friend Shared ReadOnly Property lblListarRelacionReqEscenario() As String
            Get
                Return ResourceManager.GetString("lblListarRelacionReqEscenario", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listar verificación y prueba para el archivo permanente.
        '''</summary>
        Friend Shared ReadOnly Property lblListarReqArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("lblListarReqArchivoPermanente", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado Subcategorias.
        '''</summary>
        Friend Shared ReadOnly Property lblListaSubCategoria() As String
            Get
                Return ResourceManager.GetString("lblListaSubCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listado de Tipos de Impacto.
        '''</summary>
        Friend Shared ReadOnly Property lblListaTipoImpacto() As String
            Get
                Return ResourceManager.GetString("lblListaTipoImpacto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Tipos de Area.
        '''</summary>
        Friend Shared ReadOnly Property lblListaTiposArea() As String
            Get
                Return ResourceManager.GetString("lblListaTiposArea", resourceCulture)
            End Get
        End property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Tipo de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblListaTiposAuditoria() As String
            Get
                Return ResourceManager.GetString("lblListaTiposAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Tipos de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblListaTiposAuditoriaExpoRiesgo() As String
            Get
                Return ResourceManager.GetString("lblListaTiposAuditoriaExpoRiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lista de Tipos de Proceso.
        '''</summary>
        Friend Shared ReadOnly Property lblListaTiposProceso() As String
            Get
                Return ResourceManager.GetString("lblListaTiposProceso", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimientos.
        '''</summary>
        Friend Shared ReadOnly Property lblManteniemiento() As String
            Get
                Return ResourceManager.GetString("lblManteniemiento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimiento() As String
            Get
                Return ResourceManager.GetString("lblMantenimiento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Activos.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoActivos() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoActivos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Amenaza.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoAmenaza() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoAmenaza", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Aplicaciones de Computador.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoAplicacionComputador() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoAplicacionComputador", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Areas.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoAreas() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoAreas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Plan de Continidad de Negocios.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoBCP() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoBCP", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de capitulos definidos en la norma.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoCapitulo() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoCapitulo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Cargos.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoCargo() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoCargo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Categorias.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoCategoria() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Cifras Críticas.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoCifrasCriticas() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoCifrasCriticas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento Estados de Controles.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoCostoControles() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoCostoControles", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Criterios de Información.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoCriterioCobit() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoCriterioCobit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Divisa.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoDivisa() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoDivisa", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Maneteniminto de Empresa.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoEmpresa() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoEmpresa", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimientos de Escenarios.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoEscenarios() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoEscenarios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Escenarios Aplicación.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoEscenariosAplicacion() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoEscenariosAplicacion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Escenarios Infraestructura.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoEscenariosIT() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoEscenariosIT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Escenarios Tecnología de Información.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoEscenariosTI() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoEscenariosTI", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Frecuencia de aplicacioón.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoFrecuenciaAplicacion() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoFrecuenciaAplicacion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Incidencias.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoIncidente() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoIncidente", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Líneas de Negocio.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoLinea() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoLinea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento Modelo Riesgos.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoModRiesgo() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoModRiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Motivos de estados del Plan de Mejoramiento.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoMotivoEstadoAM() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoMotivoEstadoAM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Motivos de estados de Auditoría Interna.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoMotivoEstadoAT() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoMotivoEstadoAT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Motivos de Estados de Controles y Normas.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoMotivoIncumplimiento() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoMotivoIncumplimiento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Normas.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoNorma() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoNorma", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Objetivos de Control.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoObjetivos() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoObjetivos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Oficina.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoOficina() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoOficina", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Opciones de Respuestas de Otros Recursos.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoOtrosRecursos() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoOtrosRecursos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Pasos.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoPasos() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoPasos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de preguntas por criterios de informacion.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoPreguntasCriterioCobit() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoPreguntasCriterioCobit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Productos.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoProducto() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoProducto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Puntos de Interes.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoPuntoInteres() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoPuntoInteres", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Registros de Eventos Operativos.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoRERO() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoRERO", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Subcategorias.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoSubcategoria() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoSubcategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Técnicas de Prueba.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoTecnicaPrueba() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoTecnicaPrueba", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Agentes Generadores.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoTipoRiesgo() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoTipoRiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mantenimiento de Zona.
        '''</summary>
        Friend Shared ReadOnly Property lblMantenimientoZona() As String
            Get
                Return ResourceManager.GetString("lblMantenimientoZona", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Elaboración de Referencias / Marcas de Auditoria  .
        '''</summary>
        Friend Shared ReadOnly Property lblMantReferenciaspapeles() As String
            Get
                Return ResourceManager.GetString("lblMantReferenciaspapeles", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Elaboración de programa de auditoria  .
        '''</summary>
        Friend Shared ReadOnly Property lblMantTrabajoCandAud() As String
            Get
                Return ResourceManager.GetString("lblMantTrabajoCandAud", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Trabajos de Auditoria por Proceso.
        '''</summary>
        Friend Shared ReadOnly Property lblMantTrabajoCandAudProcesos() As String
            Get
                Return ResourceManager.GetString("lblMantTrabajoCandAudProcesos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Manual de Riesgos.
        '''</summary>
        Friend Shared ReadOnly Property lblManualRiesgos() As String
            Get
                Return ResourceManager.GetString("lblManualRiesgos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mapa de Riesgos.
        '''</summary>
        Friend Shared ReadOnly Property lblMapaRiesgos() As String
            Get
                Return ResourceManager.GetString("lblMapaRiesgos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Matriz Agentes por Categoria.
        '''</summary>
        Friend Shared ReadOnly Property lblMatrizAmenazasAreasCategorias() As String
            Get
                Return ResourceManager.GetString("lblMatrizAmenazasAreasCategorias", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Matriz de Causa Raíz por Escenario y Área.
        '''</summary>
        Friend Shared ReadOnly Property lblMatrizAmenazasEscenariosAreas() As String
            Get
                Return ResourceManager.GetString("lblMatrizAmenazasEscenariosAreas", resourceCulture)
            End Get
        End property
        
        '''<summary>
        '''  Looks up a localized string similar to Matriz de Causa Raíz por Escenario y Categoria.
        '''</summary>
        Friend Shared ReadOnly Property lblMatrizAmenazasEscenariosCategorias() As String
            Get
                Return ResourceManager.GetString("lblMatrizAmenazasEscenariosCategorias", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Matriz de Amenazas por categoria.
        '''</summary>
        Friend Shared ReadOnly Property lblMatrizCategoriasAgentes() As String
            Get
                Return ResourceManager.GetString("lblMatrizCategoriasAgentes", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Matriz de Relacion Áreas-Categorias.
        '''</summary>
        Friend Shared ReadOnly Property lblMatrizCategoriasAreas() As String
            Get
                Return ResourceManager.GetString("lblMatrizCategoriasAreas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Matriz de Relacion Lineas-Agente generador.
        '''</summary>
        Friend Shared ReadOnly Property lblMatrizCategoriasLineas() As String
            Get
                Return ResourceManager.GetString("lblMatrizCategoriasLineas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Matriz de Exposición al Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblMatrizExpoRiesgos() As String
            Get
                Return ResourceManager.GetString("lblMatrizExpoRiesgos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Matriz de Planeación de la Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblMatrizPlaneacion() As String
            Get
                Return ResourceManager.GetString("lblMatrizPlaneacion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Matriz de Priorización de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblMatrizPlaneacionExterna() As String
            Get
                Return ResourceManager.GetString("lblMatrizPlaneacionExterna", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Matriz de Danño Potencial.
        '''</summary>
        Friend Shared ReadOnly Property lblMatrizseguridad() As String
            Get
                Return ResourceManager.GetString("lblMatrizseguridad", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Medición del Riesgo Inherente.
        '''</summary>
        Friend Shared ReadOnly Property lblMedicionRiesgoInherente() As String
            Get
                Return ResourceManager.GetString("lblMedicionRiesgoInherente", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Se debe obtener la ponderación de pesos en la priorización. Por favor asignar el mismo valor al usar el ASISTENTE. .
        '''</summary>
        Friend Shared ReadOnly Property lblMensajeObligaPonderacion() As String
            Get
                Return ResourceManager.GetString("lblMensajeObligaPonderacion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Empresas Relacionadas.
        '''</summary>
        Friend Shared ReadOnly Property lblMenuEmpresasRelacionadas() As String
            Get
                Return ResourceManager.GetString("lblMenuEmpresasRelacionadas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Modulos del Sistema.
        '''</summary>
        Friend Shared ReadOnly Property lblMenuEtapas() As String
            Get
                Return ResourceManager.GetString("lblMenuEtapas", resourceCulture)
            End Get
        End property
        
        '''<summary>
        '''  Looks up a localized string similar to Ejecutar Planeación  de la Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblMenuEtapaUno() As String
            Get
                Return ResourceManager.GetString("lblMenuEtapaUno", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Estudios de Planeaciones.
        '''</summary>
        Friend Shared ReadOnly Property lblMenuEtapaUnoMemo() As String
            Get
                Return ResourceManager.GetString("lblMenuEtapaUnoMemo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Planeaciones.
        '''</summary>
        Friend Shared ReadOnly Property lblMenuPlaneaciones() As String
            Get
                Return ResourceManager.GetString("lblMenuPlaneaciones", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Menu Principal.
        '''</summary>
        Friend Shared ReadOnly Property lblMenuPrincipal() As String
            Get
                Return ResourceManager.GetString("lblMenuPrincipal", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Método de Churman.
        '''</summary>
        Friend Shared ReadOnly Property lblMetodoChurman() As String
            Get
                Return ResourceManager.GetString("lblMetodoChurman", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Método de Delphy.
        '''</summary>
        Friend Shared ReadOnly Property lblMetodoDelphy() As String
            Get
                Return ResourceManager.GetString("lblMetodoDelphy", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Módulo de Administración de Usuarios-Empresas.
        '''</summary>
        Friend Shared ReadOnly Property lblModuloAdmonUsuarios() As String
            Get
                Return ResourceManager.GetString("lblModuloAdmonUsuarios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Módulo de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblModuloAuditoria() As String
            Get
                Return ResourceManager.GetString("lblModuloAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Módulo Plan de continuidad de Negocio.
        '''</summary>
        Friend Shared ReadOnly Property lblModuloBCP() As String
            Get
                Return ResourceManager.GetString("lblModuloBCP", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Módulo de Configuración.
        '''</summary>
        Friend Shared ReadOnly Property lblModuloConfiguracion() As String
            Get
                Return ResourceManager.GetString("lblModuloConfiguracion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Módulo de Consolidado Perfil de Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblModuloConsolidado() As String
            Get
                Return ResourceManager.GetString("lblModuloConsolidado", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Módulo de Planeación.
        '''</summary>
        Friend Shared ReadOnly Property lblModuloPlaneacion() As String
            Get
                Return ResourceManager.GetString("lblModuloPlaneacion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Módulo de Planeación.
        '''</summary>
        Friend Shared ReadOnly Property lblModuloPlaneacion1() As String
            Get
                Return ResourceManager.GetString("lblModuloPlaneacion1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Módulos de Planeación Auditoria Interna.
        '''</summary>
        Friend Shared ReadOnly Property lblModuloPlaneacionAudI() As String
            Get
                Return ResourceManager.GetString("lblModuloPlaneacionAudI", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Módulo de Planeación Entidades.
        '''</summary>
        Friend Shared ReadOnly Property lblModuloPlaneacionEntidades() As String
            Get
                Return ResourceManager.GetString("lblModuloPlaneacionEntidades", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Módulo de Registro de Eventos Operativos - RERO.
        '''</summary>
        Friend Shared ReadOnly Property lblModuloRERO() As String
            Get
                Return ResourceManager.GetString("lblModuloRERO", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Módulo de Continuidad de Negocio.
        '''</summary>
        Friend Shared ReadOnly Property lblModuloSGR() As String
            Get
                Return ResourceManager.GetString("lblModuloSGR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Módulo de Monitoreo BCP.
        '''</summary>
        Friend Shared ReadOnly Property lblMonitBcp() As String
            Get
                Return ResourceManager.GetString("lblMonitBcp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Módulo de Monitoreo de Riesgos.
        '''</summary>
        Friend Shared ReadOnly Property lblMonitoreoBCP() As String
            Get
                Return ResourceManager.GetString("lblMonitoreoBCP", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Monitoreo de Riegos .
        '''</summary>
        Friend Shared ReadOnly Property lblMonitoreoDeRiesgos() As String
            Get
                Return ResourceManager.GetString("lblMonitoreoDeRiesgos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Monitoreo de Riesgos Operativos.
        '''</summary>
        Friend Shared ReadOnly Property lblMonitoreoRiesgos() As String
            Get
                Return ResourceManager.GetString("lblMonitoreoRiesgos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to N A.
        '''</summary>
        Friend Shared ReadOnly Property lblNoFactoresImpacto() As String
            Get
                Return ResourceManager.GetString("lblNoFactoresImpacto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Nombre de Criterio de Información.
        '''</summary>
        Friend Shared ReadOnly Property lblnombreCriterio() As String
            Get
                Return ResourceManager.GetString("lblnombreCriterio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Normas que se aplican al estudio.
        '''</summary>
        Friend Shared ReadOnly Property lblNormasAud() As String
            Get
                Return ResourceManager.GetString("lblNormasAud", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Notas del Auditor.
        '''</summary>
        Friend Shared ReadOnly Property lblNotasAuditor() As String
            Get
                Return ResourceManager.GetString("lblNotasAuditor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Objetivos de la auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblObjAuditoria() As String
            Get
                Return ResourceManager.GetString("lblObjAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Objetivos de la Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblObjetivosdelaAuditoria() As String
            Get
                Return ResourceManager.GetString("lblObjetivosdelaAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Oficinas Seleccion por Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblOficinasSelAud() As String
            Get
                Return ResourceManager.GetString("lblOficinasSelAud", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Opinión como Disenador .
        '''</summary>
        Friend Shared ReadOnly Property lblOpinionDisenador() As String
            Get
                Return ResourceManager.GetString("lblOpinionDisenador", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Otros Recursos.
        '''</summary>
        Friend Shared ReadOnly Property lblOtrosRecursos() As String
            Get
                Return ResourceManager.GetString("lblOtrosRecursos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Otros Reportes.
        '''</summary>
        Friend Shared ReadOnly Property lblOtrosReportes() As String
            Get
                Return ResourceManager.GetString("lblOtrosReportes", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Página de Inicio BCP.
        '''</summary>
        Friend Shared ReadOnly Property lblPaginaPrincipalBCP() As String
            Get
                Return ResourceManager.GetString("lblPaginaPrincipalBCP", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Página de Incio RERO.
        '''</summary>
        Friend Shared ReadOnly Property lblPaginaPrincipalRERO() As String
            Get
                Return ResourceManager.GetString("lblPaginaPrincipalRERO", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Parámetros.
        '''</summary>
        Friend Shared ReadOnly Property lblParametros() As String
            Get
                Return ResourceManager.GetString("lblParametros", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Parámetros de Archivo Permanente.
        '''</summary>
        Friend Shared ReadOnly Property lblParametrosArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("lblParametrosArchivoPermanente", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Parámetros SGR.
        '''</summary>
        Friend Shared ReadOnly Property lblParametrosSGR() As String
            Get
                Return ResourceManager.GetString("lblParametrosSGR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Pasos del Analisis de Rero.
        '''</summary>
        Friend Shared ReadOnly Property lblPasosAnalisisRero() As String
            Get
                Return ResourceManager.GetString("lblPasosAnalisisRero", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Pasos de la Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblPasosAuditoria() As String
            Get
                Return ResourceManager.GetString("lblPasosAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Exposición al Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilPEyRR() As String
            Get
                Return ResourceManager.GetString("lblPerfilPEyRR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Exposición al Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilPEyRRBcp() As String
            Get
                Return ResourceManager.GetString("lblPerfilPEyRRBcp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Inherente por Categoría de Riesgos-Agente Generador.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRIAgente() As String
            Get
                Return ResourceManager.GetString("lblPerfilRIAgente", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Inherente por Áreas.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRIArea() As String
            Get
                Return ResourceManager.GetString("lblPerfilRIArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Inherente por Categorías-Area.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRICategoria() As String
            Get
                Return ResourceManager.GetString("lblPerfilRICategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Inherente por escenario y área.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRIEscenario() As String
            Get
                Return ResourceManager.GetString("lblPerfilRIEscenario", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo inherente por categorías de riesgo y escenario.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRiesgoCategoriaEtapa7() As String
            Get
                Return ResourceManager.GetString("lblPerfilRiesgoCategoriaEtapa7", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Inherente por estudio.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRIEstudio() As String
            Get
                Return ResourceManager.GetString("lblPerfilRIEstudio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Niveles de Riesgo Consolidado por Areas.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRINivelesArea() As String
            Get
                Return ResourceManager.GetString("lblPerfilRINivelesArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Niveles de Riesgo Consolidado por Categorías.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRINivelesCategoria() As String
            Get
                Return ResourceManager.GetString("lblPerfilRINivelesCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Niveles de Riesgo Consolidado por Proceso.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRINivelesProceso() As String
            Get
                Return ResourceManager.GetString("lblPerfilRINivelesProceso", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Inherente por rango de perdida.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRIRango() As String
            Get
                Return ResourceManager.GetString("lblPerfilRIRango", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Inherente por Segmento.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRISegmento() As String
            Get
                Return ResourceManager.GetString("lblPerfilRISegmento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Residual por Área.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRRArea() As String
            Get
                Return ResourceManager.GetString("lblPerfilRRArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Residual por Área y por Rango de Perdida.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRRAreaRango() As String
            Get
                Return ResourceManager.GetString("lblPerfilRRAreaRango", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Residual por Categorías.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRRCategoria() As String
            Get
                Return ResourceManager.GetString("lblPerfilRRCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Residual por Categorias y por Rango de Perdida.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRRCategoriaRango() As String
            Get
                Return ResourceManager.GetString("lblPerfilRRCategoriaRango", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Residual por Proceso.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRRProceso() As String
            Get
                Return ResourceManager.GetString("lblPerfilRRProceso", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Perfil de Riesgo Residual por Proceso y por Rango de Perdida.
        '''</summary>
        Friend Shared ReadOnly Property lblPerfilRRProcesoRango() As String
            Get
                Return ResourceManager.GetString("lblPerfilRRProcesoRango", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Peso Respuesta.
        '''</summary>
        Friend Shared ReadOnly Property lblPesoRespuesta() As String
            Get
                Return ResourceManager.GetString("lblPesoRespuesta", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Pistas de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblPistasAuditorias() As String
            Get
                Return ResourceManager.GetString("lblPistasAuditorias", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Pistas de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblPistasBCP() As String
            Get
                Return ResourceManager.GetString("lblPistasBCP", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Pistas de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblPistasEmpresa() As String
            Get
                Return ResourceManager.GetString("lblPistasEmpresa", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Pistas de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblPistasEstudio() As String
            Get
                Return ResourceManager.GetString("lblPistasEstudio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Pistas de Auditoria. - Auditor 1.
        '''</summary>
        Friend Shared ReadOnly Property lblPistasRERO() As String
            Get
                Return ResourceManager.GetString("lblPistasRERO", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Plan Anual Interno.
        '''</summary>
        Friend Shared ReadOnly Property lblPlanAnualInterno() As String
            Get
                Return ResourceManager.GetString("lblPlanAnualInterno", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Planeación de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblPlaneacionAuditoria() As String
            Get
                Return ResourceManager.GetString("lblPlaneacionAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Planeación de Auditoria Internas.
        '''</summary>
        Friend Shared ReadOnly Property lblPlaneacionInternas() As String
            Get
                Return ResourceManager.GetString("lblPlaneacionInternas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Planeación de Mejoramiento.
        '''</summary>
        Friend Shared ReadOnly Property lblPlaneacionMejoramiento() As String
            Get
                Return ResourceManager.GetString("lblPlaneacionMejoramiento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Planeación de Seguimiento.
        '''</summary>
        Friend Shared ReadOnly Property lblPlaneaciónSeguimiento() As String
            Get
                Return ResourceManager.GetString("lblPlaneaciónSeguimiento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Planear seguimiento. 
        '''</summary>
        Friend Shared ReadOnly Property lblPlanearSeguimiento() As String
            Get
                Return ResourceManager.GetString("lblPlanearSeguimiento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Planes de Manejo del Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblPlanManejoRiesgo() As String
            Get
                Return ResourceManager.GetString("lblPlanManejoRiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Planes de mejoramiento y mitigación del riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblPlanMejoramientoRiesgo() As String
            Get
                Return ResourceManager.GetString("lblPlanMejoramientoRiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Plan de Mejoramiento del Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblPlanMejRiesgo() As String
            Get
                Return ResourceManager.GetString("lblPlanMejRiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Plan de Mitigación.
        '''</summary>
        Friend Shared ReadOnly Property lblPlanMitigacion() As String
            Get
                Return ResourceManager.GetString("lblPlanMitigacion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ponderación de Impacto-Categoria.
        '''</summary>
        Friend Shared ReadOnly Property lblPonderacionCategoria() As String
            Get
                Return ResourceManager.GetString("lblPonderacionCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ponderación de Impacto Categoria.
        '''</summary>
        Friend Shared ReadOnly Property lblPonderacionCategoriaInterna() As String
            Get
                Return ResourceManager.GetString("lblPonderacionCategoriaInterna", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ponderacion de Impacto-Categoria-Proceso.
        '''</summary>
        Friend Shared ReadOnly Property lblPonderacionCategoriaProceso() As String
            Get
                Return ResourceManager.GetString("lblPonderacionCategoriaProceso", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Preguntas.
        '''</summary>
        Friend Shared ReadOnly Property lblPreguntas() As String
            Get
                Return ResourceManager.GetString("lblPreguntas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Preguntas.
        '''</summary>
        Friend Shared ReadOnly Property lblPreguntas1() As String
            Get
                Return ResourceManager.GetString("lblPreguntas1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Priorización de Entidades.
        '''</summary>
        Friend Shared ReadOnly Property lblPriorizacionEntidades() As String
            Get
                Return ResourceManager.GetString("lblPriorizacionEntidades", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Priorización de Exposición al Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblPriorizacionExpoRiesgo() As String
            Get
                Return ResourceManager.GetString("lblPriorizacionExpoRiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Priorización de Nivel de Seguridad.
        '''</summary>
        Friend Shared ReadOnly Property lblPriorizacionNivelSeg() As String
            Get
                Return ResourceManager.GetString("lblPriorizacionNivelSeg", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Priorización para Empresas a Auditar.
        '''</summary>
        Friend Shared ReadOnly Property lblPriorizacionParaPlanExternas() As String
            Get
                Return ResourceManager.GetString("lblPriorizacionParaPlanExternas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Priorización para el Plan Anual.
        '''</summary>
        Friend Shared ReadOnly Property lblPriorizaPlanAnual() As String
            Get
                Return ResourceManager.GetString("lblPriorizaPlanAnual", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Priorizar Categorias.
        '''</summary>
        Friend Shared ReadOnly Property lblPriorizarCategorias() As String
            Get
                Return ResourceManager.GetString("lblPriorizarCategorias", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Priorización para el Plan.
        '''</summary>
        Friend Shared ReadOnly Property lblPriorizarPlanAud() As String
            Get
                Return ResourceManager.GetString("lblPriorizarPlanAud", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Procesar Cuestionarios.
        '''</summary>
        Friend Shared ReadOnly Property lblProcesacuestionarios() As String
            Get
                Return ResourceManager.GetString("lblProcesacuestionarios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Procesamiento de Cuestionarios.
        '''</summary>
        Friend Shared ReadOnly Property lblProcesamientoCuestionarios() As String
            Get
                Return ResourceManager.GetString("lblProcesamientoCuestionarios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Programa de auditorias .
        '''</summary>
        Friend Shared ReadOnly Property lblProgramaAuditorias() As String
            Get
                Return ResourceManager.GetString("lblProgramaAuditorias", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Programación Trabajos de Auditoria Interna de Cumplimiento.
        '''</summary>
        Friend Shared ReadOnly Property lblProgramacionAuditoriaporproceso() As String
            Get
                Return ResourceManager.GetString("lblProgramacionAuditoriaporproceso", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Programación General.
        '''</summary>
        Friend Shared ReadOnly Property lblProgramacionGeneral() As String
            Get
                Return ResourceManager.GetString("lblProgramacionGeneral", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Programación General de Visita a Entidades.
        '''</summary>
        Friend Shared ReadOnly Property lblProgramacionGeneralVisitasEntidad() As String
            Get
                Return ResourceManager.GetString("lblProgramacionGeneralVisitasEntidad", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Programación de Visitas.
        '''</summary>
        Friend Shared ReadOnly Property lblProgramacionVisitas() As String
            Get
                Return ResourceManager.GetString("lblProgramacionVisitas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Programar Visita a Entidades.
        '''</summary>
        Friend Shared ReadOnly Property lblProgramacionVistasEntidad() As String
            Get
                Return ResourceManager.GetString("lblProgramacionVistasEntidad", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Promedio P*E por Área.
        '''</summary>
        Friend Shared ReadOnly Property lblPromedioPeArea() As String
            Get
                Return ResourceManager.GetString("lblPromedioPeArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Punto de Interes.
        '''</summary>
        Friend Shared ReadOnly Property lblPuntoInteres() As String
            Get
                Return ResourceManager.GetString("lblPuntoInteres", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Rastros en los Cambios.
        '''</summary>
        Friend Shared ReadOnly Property lblRastrosCambios() As String
            Get
                Return ResourceManager.GetString("lblRastrosCambios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Recomendaciones.
        '''</summary>
        Friend Shared ReadOnly Property lblRecomendacionesRERO() As String
            Get
                Return ResourceManager.GetString("lblRecomendacionesRERO", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Referencia para Archivo Permanente.
        '''</summary>
        Friend Shared ReadOnly Property lblReferenciaArchivoPermanente() As String
            Get
                Return ResourceManager.GetString("lblReferenciaArchivoPermanente", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relación Activo-Evento.
        '''</summary>
        Friend Shared ReadOnly Property lblRelacionActivoEvento() As String
            Get
                Return ResourceManager.GetString("lblRelacionActivoEvento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relación Agente-Evento.
        '''</summary>
        Friend Shared ReadOnly Property lblRelacionAgenteEvento() As String
            Get
                Return ResourceManager.GetString("lblRelacionAgenteEvento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relación Amenaza-Evento.
        '''</summary>
        Friend Shared ReadOnly Property lblRelacionAmenazaEvento() As String
            Get
                Return ResourceManager.GetString("lblRelacionAmenazaEvento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relación de Amenazas con Riesgos.
        '''</summary>
        Friend Shared ReadOnly Property lblRelacionAmenazasRiesgos() As String
            Get
                Return ResourceManager.GetString("lblRelacionAmenazasRiesgos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relación de Control-Evento.
        '''</summary>
        Friend Shared ReadOnly Property lblRelacionControlEvento() As String
            Get
                Return ResourceManager.GetString("lblRelacionControlEvento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relación de Objetivos de Control.
        '''</summary>
        Friend Shared ReadOnly Property lblRelaciondeObjetivos() As String
            Get
                Return ResourceManager.GetString("lblRelaciondeObjetivos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relación Actividad-Area.
        '''</summary>
        Friend Shared ReadOnly Property lblRelacionesActividadArea() As String
            Get
                Return ResourceManager.GetString("lblRelacionesActividadArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relaciones Amenazas - Controles.
        '''</summary>
        Friend Shared ReadOnly Property lblRelacionesAmenazaControl() As String
            Get
                Return ResourceManager.GetString("lblRelacionesAmenazaControl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relaciones Categoria de Riesgo - Amenazas.
        '''</summary>
        Friend Shared ReadOnly Property lblRelacionesCatRiesgoAmenaza() As String
            Get
                Return ResourceManager.GetString("lblRelacionesCatRiesgoAmenaza", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relaciones de Modelo-Categoria.
        '''</summary>
        Friend Shared ReadOnly Property lblRelacionesModeloCategoria() As String
            Get
                Return ResourceManager.GetString("lblRelacionesModeloCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relación Tipo de Area-Area.
        '''</summary>
        Friend Shared ReadOnly Property lblRelacionesTipoAreaArea() As String
            Get
                Return ResourceManager.GetString("lblRelacionesTipoAreaArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relación de Factores con Tipo de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblRelacionFactorTipoAuditoria() As String
            Get
                Return ResourceManager.GetString("lblRelacionFactorTipoAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relación Vulnerabilidad-Evento.
        '''</summary>
        Friend Shared ReadOnly Property lblRelacionVulnerabilidadEvento() As String
            Get
                Return ResourceManager.GetString("lblRelacionVulnerabilidadEvento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relación Escenarios Tecnología de Información y Objetivos de Control.
        '''</summary>
        Friend Shared ReadOnly Property lblRelEscAplicacionObjCtrl() As String
            Get
                Return ResourceManager.GetString("lblRelEscAplicacionObjCtrl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relación Escenarios Tecnología de Información y Objetivos de Control.
        '''</summary>
        Friend Shared ReadOnly Property lblRelEscITObjCtrl() As String
            Get
                Return ResourceManager.GetString("lblRelEscITObjCtrl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relación Escenarios y Objetivos de Control.
        '''</summary>
        Friend Shared ReadOnly Property lblRelEscObjCtrl() As String
            Get
                Return ResourceManager.GetString("lblRelEscObjCtrl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Relación Escenarios Tecnología de Información y Objetivos de Control.
        '''</summary>
        Friend Shared ReadOnly Property lblRelEscTIObjCtrl() As String
            Get
                Return ResourceManager.GetString("lblRelEscTIObjCtrl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Reporte de Empresas por Auditar.
        '''</summary>
        Friend Shared ReadOnly Property lblReporteEmpresasporAuditar() As String
            Get
                Return ResourceManager.GetString("lblReporteEmpresasporAuditar", resourceCulture)
            End Get
        End property
        
        '''<summary>
        '''  Looks up a localized string similar to Reporte de Empresas por Auditar Seleccionadas.
        '''</summary>
        Friend Shared ReadOnly Property lblReporteEmpresasporAuditarSeleccionadas() As String
            Get
                Return ResourceManager.GetString("lblReporteEmpresasporAuditarSeleccionadas", resourceCulture)
            End Get
        End property
        
        '''<summary>
        '''  Looks up a localized string similar to Reporte de Factores de Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblReporteFactoresRiesgo() As String
            Get
                Return ResourceManager.GetString("lblReporteFactoresRiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Reporte de Respuesta a los Factores de Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblReporteRespuestasFactoresRiesgo() As String
            Get
                Return ResourceManager.GetString("lblReporteRespuestasFactoresRiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Reporte de Riesgos por Área.
        '''</summary>
        Friend Shared ReadOnly Property lblReporteRIAreas() As String
            Get
                Return ResourceManager.GetString("lblReporteRIAreas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Reporte de Riesgos por Categoría. .
        '''</summary>
        Friend Shared ReadOnly Property lblReporteRICategoria() As String
            Get
                Return ResourceManager.GetString("lblReporteRICategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Reporte de Riesgos por Escenario.
        '''</summary>
        Friend Shared ReadOnly Property lblReporteRIEscenarios() As String
            Get
                Return ResourceManager.GetString("lblReporteRIEscenarios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Reporte de Riesgo y Controles por Categorias.
        '''</summary>
        Friend Shared ReadOnly Property lblReporteRiesgoDControlesPorCategorias() As String
            Get
                Return ResourceManager.GetString("lblReporteRiesgoDControlesPorCategorias", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Reportes de RERO.
        '''</summary>
        Friend Shared ReadOnly Property lblReportesRERO() As String
            Get
                Return ResourceManager.GetString("lblReportesRERO", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Reportes Seguimiento.
        '''</summary>
        Friend Shared ReadOnly Property lblReportesSeguimiento() As String
            Get
                Return ResourceManager.GetString("lblReportesSeguimiento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Reportes de Trabajo de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblReporteTrabajosAuditoria() As String
            Get
                Return ResourceManager.GetString("lblReporteTrabajosAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Responder cuestionario - Factores Complementarios.
        '''</summary>
        Friend Shared ReadOnly Property lblResponderCuestionarioFactores() As String
            Get
                Return ResourceManager.GetString("lblResponderCuestionarioFactores", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Responder cuestionario - Factores Complementarios.
        '''</summary>
        Friend Shared ReadOnly Property lblResponderCuestionarioFactoresInterna() As String
            Get
                Return ResourceManager.GetString("lblResponderCuestionarioFactoresInterna", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Responder Cuestionarios.
        '''</summary>
        Friend Shared ReadOnly Property lblResponderCuestionarios() As String
            Get
                Return ResourceManager.GetString("lblResponderCuestionarios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Responder cuestionarios por sector Económico.
        '''</summary>
        Friend Shared ReadOnly Property lblresponderCuestionariosSector() As String
            Get
                Return ResourceManager.GetString("lblresponderCuestionariosSector", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Respuesta al Factor.
        '''</summary>
        Friend Shared ReadOnly Property lblRespuestaFactor() As String
            Get
                Return ResourceManager.GetString("lblRespuestaFactor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Respuestas.
        '''</summary>
        Friend Shared ReadOnly Property lblRespuestas() As String
            Get
                Return ResourceManager.GetString("lblRespuestas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Resultados de la Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblResultadosAuditoria() As String
            Get
                Return ResourceManager.GetString("lblResultadosAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Resultados de la Priorización.
        '''</summary>
        Friend Shared ReadOnly Property lblResultadosPrioriza() As String
            Get
                Return ResourceManager.GetString("lblResultadosPrioriza", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Resultados de la Priorización.
        '''</summary>
        Friend Shared ReadOnly Property lblResultadosPriorizacion() As String
            Get
                Return ResourceManager.GetString("lblResultadosPriorizacion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Resultados de la Priorización Externa.
        '''</summary>
        Friend Shared ReadOnly Property lblResultadosPriorizacionExterna() As String
            Get
                Return ResourceManager.GetString("lblResultadosPriorizacionExterna", resourceCulture)
            End Get
        End property
        
        '''<summary>
        '''  Looks up a localized string similar to Resultados de la Priorización Interna.
        '''</summary>
        Friend Shared ReadOnly Property lblResultadosPriorizacionInte() As String
            Get
                Return ResourceManager.GetString("lblResultadosPriorizacionInte", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Resultados de la Priorización Interna.
        '''</summary>
        Friend Shared ReadOnly Property lblResultadosPriorizacionInterna() As String
            Get
                Return ResourceManager.GetString("lblResultadosPriorizacionInterna", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Resultados de la Priorización Total.
        '''</summary>
        Friend Shared ReadOnly Property lblResultadosPriorizaciontotal() As String
            Get
                Return ResourceManager.GetString("lblResultadosPriorizaciontotal", resourceCulture)
            End Get
        End property
        
        '''<summary>
        '''  Looks up a localized string similar to Resultado y Estimación Nivel de Seguridad.
        '''</summary>
        Friend Shared ReadOnly Property lblResultaEstimaSeguridad() As String
            Get
                Return ResourceManager.GetString("lblResultaEstimaSeguridad", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Resumen Análisis de Incumplimientos.
        '''</summary>
        Friend Shared ReadOnly Property lblResumenAnalisisIncumplimientos() As String
            Get
                Return ResourceManager.GetString("lblResumenAnalisisIncumplimientos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Resumen de Seguimientos.
        '''</summary>
        Friend Shared ReadOnly Property lblResumenSeguimiento() As String
            Get
                Return ResourceManager.GetString("lblResumenSeguimiento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Riesgos Aplicables.
        '''</summary>
        Friend Shared ReadOnly Property lblRiesgosAplicables() As String
            Get
                Return ResourceManager.GetString("lblRiesgosAplicables", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Riesgos Criticos.
        '''</summary>
        Friend Shared ReadOnly Property lblRiesgosCriticos() As String
            Get
                Return ResourceManager.GetString("lblRiesgosCriticos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Riesgos por Factor.
        '''</summary>
        Friend Shared ReadOnly Property lblRiesgosporFactor() As String
            Get
                Return ResourceManager.GetString("lblRiesgosporFactor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Recursos en Tiempo.
        '''</summary>
        Friend Shared ReadOnly Property lblrRecusosTiempo() As String
            Get
                Return ResourceManager.GetString("lblrRecusosTiempo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Acciones de mejoramiento por estado.
        '''</summary>
        Friend Shared ReadOnly Property lblSegAccionesPorEstado() As String
            Get
                Return ResourceManager.GetString("lblSegAccionesPorEstado", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seguimiento al Plan de Continuidad de Negocios.
        '''</summary>
        Friend Shared ReadOnly Property lblSeguimiento() As String
            Get
                Return ResourceManager.GetString("lblSeguimiento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seguimiento a Auditorias.
        '''</summary>
        Friend Shared ReadOnly Property lblSeguimientoAuditorias() As String
            Get
                Return ResourceManager.GetString("lblSeguimientoAuditorias", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seguimiento a Auditorías.
        '''</summary>
        Friend Shared ReadOnly Property lblSeguimientoAuditorias1() As String
            Get
                Return ResourceManager.GetString("lblSeguimientoAuditorias1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seguimiento a Auditorías Internas.
        '''</summary>
        Friend Shared ReadOnly Property lblSeguimientoAuditoriasInternas() As String
            Get
                Return ResourceManager.GetString("lblSeguimientoAuditoriasInternas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seguimiento a Auditorías de Procesos.
        '''</summary>
        Friend Shared ReadOnly Property lblSeguimientoAuditoriasProcesos() As String
            Get
                Return ResourceManager.GetString("lblSeguimientoAuditoriasProcesos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seguimiento Plan de Mejoramiento  Externas.
        '''</summary>
        Friend Shared ReadOnly Property lblSeguimientoExterna() As String
            Get
                Return ResourceManager.GetString("lblSeguimientoExterna", resourceCulture)
            End Get
        End property
        
        '''<summary>
        '''  Looks up a localized string similar to Seguimiento Plan de Mejoramiento  Internas.
        '''</summary>
        Friend Shared ReadOnly Property lblSeguimientoInterna() As String
            Get
                Return ResourceManager.GetString("lblSeguimientoInterna", resourceCulture)
            End Get
        End property
        
        '''<summary>
        '''  Looks up a localized string similar to Seguimiento Plan de Mitigación.
        '''</summary>
        Friend Shared ReadOnly Property lblSeguimientoPlanMitigacion() As String
            Get
                Return ResourceManager.GetString("lblSeguimientoPlanMitigacion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seguimiento Visitas.
        '''</summary>
        Friend Shared ReadOnly Property lblSeguimientoVisitas() As String
            Get
                Return ResourceManager.GetString("lblSeguimientoVisitas", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seguridad.
        '''</summary>
        Friend Shared ReadOnly Property lblSeguridad() As String
            Get
                Return ResourceManager.GetString("lblSeguridad", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seguridad.
        '''</summary>
        Friend Shared ReadOnly Property lblSeguridad1() As String
            Get
                Return ResourceManager.GetString("lblSeguridad1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Selección Áreas-Categorias.
        '''</summary>
        Friend Shared ReadOnly Property lblSelCatBcp() As String
            Get
                Return ResourceManager.GetString("lblSelCatBcp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccionar estado y acciones BCP.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccEstAccBcp() As String
            Get
                Return ResourceManager.GetString("lblSeleccEstAccBcp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccionar una Alternativa de Tratamiento.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionAlternativaT() As String
            Get
                Return ResourceManager.GetString("lblSeleccionAlternativaT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Selección del alcance  Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionAlternativaTAmenaza() As String
            Get
                Return ResourceManager.GetString("lblSeleccionAlternativaTAmenaza", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccione los correos disponibles.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionarCorreo() As String
            Get
                Return ResourceManager.GetString("lblSeleccionarCorreo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccionar estado.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionarEstadoAM() As String
            Get
                Return ResourceManager.GetString("lblSeleccionarEstadoAM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccionar estado.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionarEstadoAT() As String
            Get
                Return ResourceManager.GetString("lblSeleccionarEstadoAT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccionar Motivo.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionarMotivo() As String
            Get
                Return ResourceManager.GetString("lblSeleccionarMotivo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccionar Motivo.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionarMotivoEstado() As String
            Get
                Return ResourceManager.GetString("lblSeleccionarMotivoEstado", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccionar Objetivos de la Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionarObjetivosAuditoria() As String
            Get
                Return ResourceManager.GetString("lblSeleccionarObjetivosAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccionar Requerimientos para el Archivo Permanente.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionarReqArchPermanente() As String
            Get
                Return ResourceManager.GetString("lblSeleccionarReqArchPermanente", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccionar Controles Incluidos en el Alcance.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionControlesNecesarios() As String
            Get
                Return ResourceManager.GetString("lblSeleccionControlesNecesarios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccionar, Elemento a Reportar.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionElementoReporte() As String
            Get
                Return ResourceManager.GetString("lblSeleccionElementoReporte", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Selección Empresas para el Programa .
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionEmpresasPrograma() As String
            Get
                Return ResourceManager.GetString("lblSeleccionEmpresasPrograma", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Selección de impacto.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionImpacto() As String
            Get
                Return ResourceManager.GetString("lblSeleccionImpacto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Selección del Modelo.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionModelo() As String
            Get
                Return ResourceManager.GetString("lblSeleccionModelo", resourceCulture)
            End Get
        End property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccionar Modelo de Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionModeloRiesgo() As String
            Get
                Return ResourceManager.GetString("lblSeleccionModeloRiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Selección de trabajos para el seguimiento.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionTrabajos() As String
            Get
                Return ResourceManager.GetString("lblSeleccionTrabajos", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccionar Trabajos de Auditoría Interna.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionTrabajosAuditoria() As String
            Get
                Return ResourceManager.GetString("lblSeleccionTrabajosAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Selección tipo de Vista del consolidado.
        '''</summary>
        Friend Shared ReadOnly Property lblSeleccionVistaConsolidado() As String
            Get
                Return ResourceManager.GetString("lblSeleccionVistaConsolidado", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccionar Empresa.
        '''</summary>
        Friend Shared ReadOnly Property lblSelEmpresa() As String
            Get
                Return ResourceManager.GetString("lblSelEmpresa", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccionar Modelo de Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblSelModRiesgo() As String
            Get
                Return ResourceManager.GetString("lblSelModRiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Sistema de Gestión de Riesgos.
        '''</summary>
        Friend Shared ReadOnly Property lblSGR() As String
            Get
                Return ResourceManager.GetString("lblSGR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Trabajos de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property lblTrabajosAuditoria() As String
            Get
                Return ResourceManager.GetString("lblTrabajosAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Trabajos por Entidad.
        '''</summary>
        Friend Shared ReadOnly Property lblTrabajosporEntidad() As String
            Get
                Return ResourceManager.GetString("lblTrabajosporEntidad", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Usuario.
        '''</summary>
        Friend Shared ReadOnly Property lblUsuarios() As String
            Get
                Return ResourceManager.GetString("lblUsuarios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Validación de Hallazgos con los Controles y Cumplimiento de Normas.
        '''</summary>
        Friend Shared ReadOnly Property lblValidacionHallazgoCumplControl() As String
            Get
                Return ResourceManager.GetString("lblValidacionHallazgoCumplControl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración de Riesgos Potenciales.
        '''</summary>
        Friend Shared ReadOnly Property lblValorarRiesgosPotenciales() As String
            Get
                Return ResourceManager.GetString("lblValorarRiesgosPotenciales", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración de servicios/Procesos por Área.
        '''</summary>
        Friend Shared ReadOnly Property lblValorarSAArea() As String
            Get
                Return ResourceManager.GetString("lblValorarSAArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración Activos por Escenario.
        '''</summary>
        Friend Shared ReadOnly Property lblValorarSAEscenario() As String
            Get
                Return ResourceManager.GetString("lblValorarSAEscenario", resourceCulture)
            End Get
        End property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración de servicios/Procesos por Oficina.
        '''</summary>
        Friend Shared ReadOnly Property lblValorarSAOficina() As String
            Get
                Return ResourceManager.GetString("lblValorarSAOficina", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración del Activo por Tipo Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblValorarSARiesgo() As String
            Get
                Return ResourceManager.GetString("lblValorarSARiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ver Controles Auditados.
        '''</summary>
        Friend Shared ReadOnly Property lblVerControlesAud() As String
            Get
                Return ResourceManager.GetString("lblVerControlesAud", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ver Cuestionario.
        '''</summary>
        Friend Shared ReadOnly Property lblVerCuestionario() As String
            Get
                Return ResourceManager.GetString("lblVerCuestionario", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ver Cuestionarios.
        '''</summary>
        Friend Shared ReadOnly Property lblVerCuestionarios() As String
            Get
                Return ResourceManager.GetString("lblVerCuestionarios", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ver Estadisticas por Estado.
        '''</summary>
        Friend Shared ReadOnly Property lblVerEstadisticasAM() As String
            Get
                Return ResourceManager.GetString("lblVerEstadisticasAM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ver Estadisticas por Estado.
        '''</summary>
        Friend Shared ReadOnly Property lblVerEstadisticasAT() As String
            Get
                Return ResourceManager.GetString("lblVerEstadisticasAT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ver Foto del Riesgo.
        '''</summary>
        Friend Shared ReadOnly Property lblVerExpoRiesgo() As String
            Get
                Return ResourceManager.GetString("lblVerExpoRiesgo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ver Normas por Motivo.
        '''</summary>
        Friend Shared ReadOnly Property lblVerNormasPorMotivoAud() As String
            Get
                Return ResourceManager.GetString("lblVerNormasPorMotivoAud", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ver resultado Guia de Autoevaluación.
        '''</summary>
        Friend Shared ReadOnly Property lblVerResultadosBcp() As String
            Get
                Return ResourceManager.GetString("lblVerResultadosBcp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración del Activo por Tipo de Actividad.
        '''</summary>
        Friend Shared ReadOnly Property lblVerSAActividadBcp() As String
            Get
                Return ResourceManager.GetString("lblVerSAActividadBcp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración del Activo por Actividad y Área.
        '''</summary>
        Friend Shared ReadOnly Property lblVerSAActividadBcpArea() As String
            Get
                Return ResourceManager.GetString("lblVerSAActividadBcpArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración del Activo por Actividad y Categoria.
        '''</summary>
        Friend Shared ReadOnly Property lblVerSAActividadBcpCategoria() As String
            Get
                Return ResourceManager.GetString("lblVerSAActividadBcpCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración del Activo por Área.
        '''</summary>
        Friend Shared ReadOnly Property lblVerSAAreaBcp() As String
            Get
                Return ResourceManager.GetString("lblVerSAAreaBcp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración del Activo por Área y Actividad.
        '''</summary>
        Friend Shared ReadOnly Property lblVerSAAreaBcpActividad() As String
            Get
                Return ResourceManager.GetString("lblVerSAAreaBcpActividad", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración del Activo por Área y Categoria.
        '''</summary>
        Friend Shared ReadOnly Property lblVerSAAreaBcpCategoria() As String
            Get
                Return ResourceManager.GetString("lblVerSAAreaBcpCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración del Activo por Categoría.
        '''</summary>
        Friend Shared ReadOnly Property lblVerSACategoriaBcp() As String
            Get
                Return ResourceManager.GetString("lblVerSACategoriaBcp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración del Activo por Categoría y Actividad.
        '''</summary>
        Friend Shared ReadOnly Property lblVerSACategoriaBcpActividad() As String
            Get
                Return ResourceManager.GetString("lblVerSACategoriaBcpActividad", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración del Activo por Categoría y Área.
        '''</summary>
        Friend Shared ReadOnly Property lblVerSACategoriaBcpArea() As String
            Get
                Return ResourceManager.GetString("lblVerSACategoriaBcpArea", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración del Activo por Oficina.
        '''</summary>
        Friend Shared ReadOnly Property lblVerSAOficinaBcp() As String
            Get
                Return ResourceManager.GetString("lblVerSAOficinaBcp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración del Activo por Oficina y Actividad.
        '''</summary>
        Friend Shared ReadOnly Property lblVerSAOficinaBcpActividad() As String
            Get
                Return ResourceManager.GetString("lblVerSAOficinaBcpActividad", resourceCulture)
            End Get
        End property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración del Activo por Oficina y Categoria.
        '''</summary>
        Friend Shared ReadOnly Property lblVerSAOficinaBcpCategoria() As String
            Get
                Return ResourceManager.GetString("lblVerSAOficinaBcpCategoria", resourceCulture)
            End Get
        End property
        
        '''<summary>
        '''  Looks up a localized string similar to Ver valoración componentes dependencia.
        '''</summary>
        Friend Shared ReadOnly Property lblVerSAPE() As String
            Get
                Return ResourceManager.GetString("lblVerSAPE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración del Activo por Tipo de Area.
        '''</summary>
        Friend Shared ReadOnly Property lblVerSATipoAreaBcp() As String
            Get
                Return ResourceManager.GetString("lblVerSATipoAreaBcp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración del Activo por Tipo de Area y Actividad.
        '''</summary>
        Friend Shared ReadOnly Property lblVerSATipoAreaBcpActividad() As String
            Get
                Return ResourceManager.GetString("lblVerSATipoAreaBcpActividad", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Valoración del Activo por Tipo de Area y Categoria.
        '''</summary>
        Friend Shared ReadOnly Property lblVerSATipoAreaBcpCategoria() As String
            Get
                Return ResourceManager.GetString("lblVerSATipoAreaBcpCategoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Vulnerabilidades.
        '''</summary>
        Friend Shared ReadOnly Property lblVulnerabilidades() As String
            Get
                Return ResourceManager.GetString("lblVulnerabilidades", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Esta seguro de eliminar el criterio de información.
        '''</summary>
        Friend Shared ReadOnly Property msgEliminaCriterioCobit() As String
            Get
                Return ResourceManager.GetString("msgEliminaCriterioCobit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Esta seguro de eliminar la pregunta.
        '''</summary>
        Friend Shared ReadOnly Property msgEliminaPregunta() As String
            Get
                Return ResourceManager.GetString("msgEliminaPregunta", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listar Empresas para el cumplimiento de Controles y Normas.
        '''</summary>
        Friend Shared ReadOnly Property ProgramacionCumpleListarEmpresasCumplimiento() As String
            Get
                Return ResourceManager.GetString("ProgramacionCumpleListarEmpresasCumplimiento", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Listar Empresas para Supervisar.
        '''</summary>
        Friend Shared ReadOnly Property ProgramacionListarEmpresasSupervisar() As String
            Get
                Return ResourceManager.GetString("ProgramacionListarEmpresasSupervisar", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccionar Amenazas y Controles.
        '''</summary>
        Friend Shared ReadOnly Property RepAmenazasSelPC() As String
            Get
                Return ResourceManager.GetString("RepAmenazasSelPC", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Verificar Controles Visitados por Entidad.
        '''</summary>
        Friend Shared ReadOnly Property RepControlesVerificaPC() As String
            Get
                Return ResourceManager.GetString("RepControlesVerificaPC", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ver Resultados de Pruebas de Cumplimiento por Área Consolidado.
        '''</summary>
        Friend Shared ReadOnly Property ResultadosPCporAreaConsolidado() As String
            Get
                Return ResourceManager.GetString("ResultadosPCporAreaConsolidado", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ver Resultados de Pruebas de Cumplimiento por Área y por Entidad.
        '''</summary>
        Friend Shared ReadOnly Property ResultadosPCporAreaySitio() As String
            Get
                Return ResourceManager.GetString("ResultadosPCporAreaySitio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Ver Resultados de Pruebas de Cumplimiento por Entidad y Causa Raíz.
        '''</summary>
        Friend Shared ReadOnly Property ResultadosPCporSitioyAmenaza() As String
            Get
                Return ResourceManager.GetString("ResultadosPCporSitioyAmenaza", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cambio en la base de datos.
        '''</summary>
        Friend Shared ReadOnly Property TitCambioBD() As String
            Get
                Return ResourceManager.GetString("TitCambioBD", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Selección del Impacto.
        '''</summary>
        Friend Shared ReadOnly Property TitSeleccionImpacto() As String
            Get
                Return ResourceManager.GetString("TitSeleccionImpacto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seleccionar Técnica de Auditoria.
        '''</summary>
        Friend Shared ReadOnly Property TitTecnicaAuditoria() As String
            Get
                Return ResourceManager.GetString("TitTecnicaAuditoria", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Usuario - Empresa.
        '''</summary>
        Friend Shared ReadOnly Property TitUsuarioEmpresa() As String
            Get
                Return ResourceManager.GetString("TitUsuarioEmpresa", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
