Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Interface de la sub funcionalidad Etapa Cuatro
    ''' Evaluacion de la proteccion ofrecida por los controles
    ''' </summary>
    Public Interface ISistemaGestionRiesgosEtapaCuatro

#Region "FRECUENCIA DE APLICACION DE CONTROLES"

        ''' <summary>
        ''' ConsultarFrecuenciaAplicacionControlPorEmpresa, CargarFrecuenciaAplicacion and
        ''' GuardarFrecuenciaAplicacion all share the DsFrecuenciaAplicacionControl type. A dataset
        ''' returned by either query has the same type that GuardarFrecuenciaAplicacion takes back.
        ''' </summary>
        Function ConsultarFrecuenciaAplicacionControlPorEmpresa(ByVal idEmpresa As Integer) As DsFrecuenciaAplicacionControl
        Function CargarFrecuenciaAplicacion(ByVal idFrecuenciaAplicacion As Integer) As DsFrecuenciaAplicacionControl
        Sub GuardarFrecuenciaAplicacion(ByVal frecuenciaAplicacion As DsFrecuenciaAplicacionControl)
        Sub EliminarFrecuenciaAplicacion(ByVal idFrecuenciaAplicacion As Integer)

#End Region

#Region "IDENTIFICAR CONTROLES NECESARIOS"

        ''' <summary>
        ''' The threat id is passed on its own, next to the DsEstudioAmenazaControl dataset, rather
        ''' than inside it.
        ''' </summary>
        Sub GuardarNoHayControl(ByVal idEstudioAmenaza As Integer, ByVal estudioAmenazaControl As DsEstudioAmenazaControl)

#End Region

#Region "EVALUAR PROTECCION OFRECIDA"

        Function ConsultarEscenariosDeEstudioParaEvaluacionProteccionOfrecida(ByVal idEstudio As Integer) As DsEstudioEscenario
        Function ConsultarAmenazasPorEscenarioConSeleccion(ByVal idEstudioEscenario As Integer) As DsEstudioAmenazaEscenario
        ''' <summary>
        ''' Keyed by both the threat and the scenario id. ConsultarAmenazasPorEscenarioConSeleccion,
        ''' by contrast, takes only the scenario.
        ''' </summary>
        Function ConsultarEvaluacionAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer) As DsEstudioAmenazaEscenario

        ''' <summary>
        ''' Cost and benefit each return a single typed table of DsEficiencia.
        ''' ConsultarRelacionBeneficioCosto takes one id from each and returns the whole
        ''' DsEficiencia dataset.
        ''' </summary>
        Function ConsultarCostoControles() As DsEficiencia.TblCostoDataTable
        Function ConsultarBeneficioControles() As DsEficiencia.TblBeneficioDataTable
        Function ConsultarRelacionBeneficioCosto(ByVal idBeneficio As Integer, ByVal idCosto As Integer) As DsEficiencia

        ''' <summary>
        ''' Unlike the three queries below it, which take only the threat id, this one also needs
        ''' the scenario id.
        ''' </summary>
        Function ConsultarControlesEscenarioPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer) As DsEstudioEscenarioAmenazaControl
        Function ConsultarSiAmenazaTieneControl(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenaza
        Function ConsultarControlesPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl
        Function ConsultarExistenciaAmenazaEnEstudioAmenazaControl(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl

        ''' <summary>
        ''' Receives a DsEvaluacionProteccionOfrecida, a dataset type that no query in this
        ''' interface returns.
        ''' </summary>
        Sub GuardarProteccionOfrecidaAmenaza(ByVal evaluacionProteccionOfrecida As DsEvaluacionProteccionOfrecida)

#End Region

#Region "RELACION CONTROLES - OBJETIVOS DE CONTROL"

        ''' <summary>
        ''' The only query here that takes a company id and a Boolean flag besides the study id.
        ''' </summary>
        Function ConsultarEscenariosPorIdEstudioParaRelacionControlObjetivo(ByVal idEstudio As Integer, ByVal idEmpresa As Integer, ByVal actualizarEstado As Boolean) As DsEstudioEscenario
        Function ConsultarPEyRRDeObjetivosPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer) As DsEscenarioObjetivoEstudio
        Function ConsultarControlesRelacionadosConObjetivos(ByVal idEscenarioObjetivoEstudio As Integer) As DsControl

#End Region

#Region "SAPE"

        Function ConsultarCategoriasCriticasPorEstudioConAmenazasSeleccionadas(ByVal idEstudio As Integer) As DsEstudioCategoria
        ''' <summary>
        ''' The two integers pick one cell of the SAPE grid, one inherent-risk value and one
        ''' protection value, inside the category given by idEstudioCategoria.
        ''' </summary>
        Function ConsultarAmenazasDeCategoriaPorCeldaSemaforoSAPE(ByVal idEstudioCategoria As Integer, ByVal valorRiesgoInherente As Integer, ByVal valorProteccion As Integer) As DsEstudioAmenaza

#End Region

#Region "EJECUTAR SEGUIMIENTO"

        Function ConsultarAccionTratamientoEnEjecutarSeguimientoPorIdAccionTratamiento(ByVal idAccionTratamiento As Integer) As DsAccionTratamiento
        ''' <summary>
        ''' Takes the same id and returns the same dataset type as
        ''' ConsultarDatosPlanMejoramientoAmenaza.
        ''' </summary>
        Function ConsultarAmenazaEnEjecutarSeguimiento(ByVal idPlanMejoramientoAmenaza As Integer) As DsPlanMejoramientoAmenaza
        Function ConsultarDatosPlanMejoramientoAmenaza(ByVal idPlanMejoramientoAmenaza As Integer) As DsPlanMejoramientoAmenaza

#End Region

    End Interface

End Namespace
