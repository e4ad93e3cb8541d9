' Declares the residual-risk consolidation queries along three axes, process, category and area,
' each given once for the whole company and once filtered by macroprocess type. Every axis has a
' three-level general drill-down: the first level lists the axis for a company, and each deeper
' level takes the id picked at the level above. Each axis also has a stratified view that lists
' threats by level, then loss ranges, then threats per loss range. In the macroprocess-type
' section the deeper levels take a filled criteria dataset instead of scalar ids.
Namespace ConsolidadoRiesgo
    ''' <summary>
    ''' Contiene los métodos de negocio referentes al módulo de Consolidados de Riesgo
    ''' </summary>
    ''' <remarks>
    ''' Opción de Consolidados de Riesgo del módulo de Riesgo Residual
    ''' </remarks>
    Public Interface IConsolidadoRiesgoResidual

#Region "Consolidado General"

#Region "Consolidado General Consulta por Proceso"


        'Consolidado general
        Function ConsultarConsolidadoRiesgoResidualGeneralPorProceso(ByVal idEmpresa As Integer) As DsEstudio
        ''' <summary>
        ''' Drill-down by process: idEmpresa gives a DsEstudio list, adding an idEstudio from it
        ''' gives DsRiesgoAmenazaEstudio rows, and adding an idCategoriaRiesgo narrows the same type
        ''' to one category.
        ''' </summary>
        Function ConsultarConsolidadoRiesgoResidualGeneralPorProcesoAndCategoria(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DsRiesgoAmenazaEstudio
        Function ConsultarConsolidadoRiesgoResidualGeneralPorProcesoAndCategoriaAndAmenaza(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio


        'Consolidado estratificado
        Function ConsultarAmenazasPorNivelRRProceso(ByVal idEmpresa As Integer) As DsRangoPeridaPerfil
        ''' <summary>
        ''' Takes company, study and an idNivel; the third stratified query takes and returns
        ''' DsRangoPeridaPerfil, so a dataset of the first query's type can be passed in as its
        ''' criteria.
        ''' </summary>
        Function ConsultarRangosDePerdidaPorNivelRRProceso(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idNivel As Integer) As DsRangoPerdidaEstudio
        Function ConsultarAmenazasRangosDePerdidaPorNivelRRProceso(ByVal datosConsulta As DsRangoPeridaPerfil) As DsRangoPeridaPerfil
#End Region


#Region "Consolidados Generales Consulta por Categoria"

        'Consolidado general
        Function ConsultarConsolidadoRiesgoResidualGeneralPorCategoria(ByVal idEmpresa As Integer) As DsCategoriaRiesgo
        ''' <summary>
        ''' The category axis reverses the process axis: the third level takes idCategoriaRiesgo
        ''' before idEstudio.
        ''' </summary>
        Function ConsultarConsolidadoRiesgoResidualGeneralPorCategoriaAndProceso(ByVal idEmpresa As Integer, ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio
        Function ConsultarConsolidadoRiesgoResidualGeneralPorCategoriaAndProcesoAndAmenaza(ByVal idEmpresa As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idEstudio As Integer) As DsRiesgoAmenazaEstudio

        'Consolidado estratificado
        Function ConsultarAmenazasPorNivelRRCategoria(ByVal idEmpresa As Integer) As DsRangoPeridaPerfil
        Function ConsultarRangosDePerdidaPorNivelRRCategoria(ByVal idEmpresa As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idNivel As Integer) As DsRangoPerdidaEstudio
        Function ConsultarAmenazasRangosDePerdidaPorNivelRRCategoria(ByVal datosConsulta As DsRangoPeridaPerfil) As DsRangoPeridaPerfil

#End Region

#Region "Consolidados Generales Consulta por Area"

        'Consolidado general
        Function ConsultarConsolidadoRiesgoResidualGeneralPorArea(ByVal idEmpresa As Integer) As DsAreaOrganizacional
        ''' <summary>
        ''' The area axis drills from area to category, taking idArea and then idCategoriaRiesgo.
        ''' </summary>
        Function ConsultarConsolidadoRiesgoResidualGeneralPorAreaAndCategoria(ByVal idEmpresa As Integer, ByVal idArea As Integer) As DsRiesgoAmenazaEstudio
        Function ConsultarConsolidadoRiesgoResidualGeneralPorAreaAndCategoriaAndAmenaza(ByVal idEmpresa As Integer, ByVal idArea As Integer, ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio

        'Consolidado estratificado
        Function ConsultarAmenazasPorNivelRRArea(ByVal idEmpresa As Integer) As DsRangoPeridaPerfil
        Function ConsultarRangosDePerdidaPorNivelRRArea(ByVal idEmpresa As Integer, ByVal idArea As Integer, ByVal idNivel As Integer) As DsRangoPerdidaEstudio
        Function ConsultarAmenazasRangosDePerdidaPorNivelRRArea(ByVal datosConsulta As DsRangoPeridaPerfil) As DsRangoPeridaPerfil

#End Region

#End Region

#Region "Consolidado por Tipo de Proceso"

#Region "Consolidado por Proceso"

        'Consolidado general
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorProceso(ByVal idEmpresa As Integer, ByVal idTipoMacroproceso As Integer) As DsEstudio
        ''' <summary>
        ''' In this section the second and third levels take a DsRiesgoAmenazaEstudio as criteria
        ''' and return the same type, so the caller fills the selection into a dataset rather than
        ''' passing ids as arguments.
        ''' </summary>
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorProcesoAndCategoria(ByVal datosConsulta As DsRiesgoAmenazaEstudio) As DsRiesgoAmenazaEstudio
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorProcesoAndCategoriaAndAmenaza(ByVal datosConsulta As DsRiesgoAmenazaEstudio) As DsRiesgoAmenazaEstudio

        'Consolidado estratificado
        Function ConsultarAmenazasPorNivelRRPorTipoProcesoProceso(ByVal idEmpresa As Integer, ByVal idTipoMacroproceso As Integer) As DsRangoPeridaPerfil
        ''' <summary>
        ''' Also takes its criteria as a DsRangoPerdidaEstudio and returns the same type, instead of
        ''' the scalar company, id and level arguments of the general section.
        ''' </summary>
        Function ConsultarRangosDePerdidaPorNivelRRPorTipoProcesoProceso(ByVal datosConsulta As DsRangoPerdidaEstudio) As DsRangoPerdidaEstudio
        Function ConsultarAmenazasRangosDePerdidaPorNivelRRTipoProcesoProceso(ByVal datosConsulta As DsRangoPeridaPerfil) As DsRangoPeridaPerfil

#End Region

#Region "Consolidados por Categoria"

        'Consolidado general
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorCategoria(ByVal idEmpresa As Integer, ByVal idTipoMacroproceso As Integer) As DsCategoriaRiesgo
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorCategoriaAndProceso(ByVal datosConsulta As DsRiesgoAmenazaEstudio) As DsRiesgoAmenazaEstudio
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorCategoriaAndProcesoAndAmenaza(ByVal datosConsulta As DsRiesgoAmenazaEstudio) As DsRiesgoAmenazaEstudio

        'Consolidado estratificado
        Function ConsultarAmenazasPorNivelRRCategoriaPorTipoProceso(ByVal idEmpresa As Integer, ByVal idTipoMacroproceso As Integer) As DsRangoPeridaPerfil
        Function ConsultarRangosDePerdidaPorNivelRRCategoriaPorTipoProceso(ByVal datosConsulta As DsRangoPerdidaEstudio) As DsRangoPerdidaEstudio
        Function ConsultarAmenazasRangosDePerdidaPorNivelRRCategoriaPorTipoProceso(ByVal datosConsulta As DsRangoPeridaPerfil) As DsRangoPeridaPerfil

#End Region

#Region "Consolidado por Área"

        'Consolidado general
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorArea(ByVal idEmpresa As Integer, ByVal idTipoMacroproceso As Integer) As DsAreaOrganizacional
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorAreaAndCategoria(ByVal datosConsulta As DsRiesgoAmenazaEstudio) As DsRiesgoAmenazaEstudio
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorAreaAndCategoriaAndAmenaza(ByVal datosConsulta As DsRiesgoAmenazaEstudio) As DsRiesgoAmenazaEstudio

        'Consolidado estratificado
        Function ConsultarAmenazasPorNivelRRPorTipoProcesoArea(ByVal idEmpresa As Integer, ByVal idTipoMacroproceso As Integer) As DsRangoPeridaPerfil
        Function ConsultarRangosDePerdidaPorNivelRRAreaPorTipoProceso(ByVal datosConsulta As DsRangoPerdidaEstudio) As DsRangoPerdidaEstudio
        Function ConsultarAmenazasRangosDePerdidaPorNivelRRAreaPorTipoProceso(ByVal datosConsulta As DsRangoPeridaPerfil) As DsRangoPeridaPerfil

#End Region

#End Region

    End Interface
End Namespace
