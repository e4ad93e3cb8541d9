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
        Function ConsultarConsolidadoRiesgoResidualGeneralPorProceso(ByVal idEmpresa As Integer) As Data.DsEstudio
        ''' <summary>
        ''' Second level of the by-process drill-down. The study id matches the DsEstudio rows the
        ''' company-level query returns.
        ''' </summary>
        Function ConsultarConsolidadoRiesgoResidualGeneralPorProcesoAndCategoria(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As Data.DsRiesgoAmenazaEstudio
        ''' <summary>
        ''' Study comes before category, following the name. In the by-category branch the same two
        ''' ids come in the opposite order.
        ''' </summary>
        Function ConsultarConsolidadoRiesgoResidualGeneralPorProcesoAndCategoriaAndAmenaza(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As Data.DsRiesgoAmenazaEstudio


        'Consolidado estratificado
        Function ConsultarAmenazasPorNivelRRProceso(ByVal idEmpresa As Integer) As Data.DsRangoPeridaPerfil
        ''' <summary>
        ''' The level id selects one residual-risk level. The study id restricts the result to one
        ''' process.
        ''' </summary>
        Function ConsultarRangosDePerdidaPorNivelRRProceso(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idNivel As Integer) As Data.DsRangoPerdidaEstudio
        ''' <summary>
        ''' Filters are passed as a DsRangoPeridaPerfil, the same type it returns.
        ''' </summary>
        Function ConsultarAmenazasRangosDePerdidaPorNivelRRProceso(ByVal datosConsulta As Data.DsRangoPeridaPerfil) As Data.DsRangoPeridaPerfil
#End Region


#Region "Consolidados Generales Consulta por Categoria"

        'Consolidado general
        Function ConsultarConsolidadoRiesgoResidualGeneralPorCategoria(ByVal idEmpresa As Integer) As Data.DsCategoriaRiesgo
        Function ConsultarConsolidadoRiesgoResidualGeneralPorCategoriaAndProceso(ByVal idEmpresa As Integer, ByVal idCategoriaRiesgo As Integer) As Data.DsRiesgoAmenazaEstudio
        ''' <summary>
        ''' Category comes before study, the reverse of the by-process branch. Both are Integer, so
        ''' a swap compiles.
        ''' </summary>
        Function ConsultarConsolidadoRiesgoResidualGeneralPorCategoriaAndProcesoAndAmenaza(ByVal idEmpresa As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idEstudio As Integer) As Data.DsRiesgoAmenazaEstudio

        'Consolidado estratificado
        Function ConsultarAmenazasPorNivelRRCategoria(ByVal idEmpresa As Integer) As Data.DsRangoPeridaPerfil
        Function ConsultarRangosDePerdidaPorNivelRRCategoria(ByVal idEmpresa As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idNivel As Integer) As Data.DsRangoPerdidaEstudio
        Function ConsultarAmenazasRangosDePerdidaPorNivelRRCategoria(ByVal datosConsulta As Data.DsRangoPeridaPerfil) As Data.DsRangoPeridaPerfil

#End Region

#Region "Consolidados Generales Consulta por Area"

        'Consolidado general
        Function ConsultarConsolidadoRiesgoResidualGeneralPorArea(ByVal idEmpresa As Integer) As Data.DsAreaOrganizacional
        Function ConsultarConsolidadoRiesgoResidualGeneralPorAreaAndCategoria(ByVal idEmpresa As Integer, ByVal idArea As Integer) As Data.DsRiesgoAmenazaEstudio
        ''' <summary>
        ''' Area comes before category, following the name.
        ''' </summary>
        Function ConsultarConsolidadoRiesgoResidualGeneralPorAreaAndCategoriaAndAmenaza(ByVal idEmpresa As Integer, ByVal idArea As Integer, ByVal idCategoriaRiesgo As Integer) As Data.DsRiesgoAmenazaEstudio

        'Consolidado estratificado
        Function ConsultarAmenazasPorNivelRRArea(ByVal idEmpresa As Integer) As Data.DsRangoPeridaPerfil
        ''' <summary>
        ''' The level id selects one residual-risk level within the given area.
        ''' </summary>
        Function ConsultarRangosDePerdidaPorNivelRRArea(ByVal idEmpresa As Integer, ByVal idArea As Integer, ByVal idNivel As Integer) As Data.DsRangoPerdidaEstudio
        Function ConsultarAmenazasRangosDePerdidaPorNivelRRArea(ByVal datosConsulta As Data.DsRangoPeridaPerfil) As Data.DsRangoPeridaPerfil

#End Region

#End Region

#Region "Consolidado por Tipo de Proceso"

#Region "Consolidado por Proceso"

        'Consolidado general
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorProceso(ByVal idEmpresa As Integer, ByVal idTipoMacroproceso As Integer) As Data.DsEstudio
        ''' <summary>
        ''' Under a process type, the lower levels take their filters in a DsRiesgoAmenazaEstudio
        ''' instead of separate Integer ids. Every needed filter must be set in that dataset.
        ''' </summary>
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorProcesoAndCategoria(ByVal datosConsulta As Data.DsRiesgoAmenazaEstudio) As Data.DsRiesgoAmenazaEstudio
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorProcesoAndCategoriaAndAmenaza(ByVal datosConsulta As Data.DsRiesgoAmenazaEstudio) As Data.DsRiesgoAmenazaEstudio

        'Consolidado estratificado
        Function ConsultarAmenazasPorNivelRRPorTipoProcesoProceso(ByVal idEmpresa As Integer, ByVal idTipoMacroproceso As Integer) As Data.DsRangoPeridaPerfil
        ''' <summary>
        ''' Filters arrive in a DsRangoPerdidaEstudio rather than as separate ids.
        ''' </summary>
        Function ConsultarRangosDePerdidaPorNivelRRPorTipoProcesoProceso(ByVal datosConsulta As Data.DsRangoPerdidaEstudio) As Data.DsRangoPerdidaEstudio
        Function ConsultarAmenazasRangosDePerdidaPorNivelRRTipoProcesoProceso(ByVal datosConsulta As Data.DsRangoPeridaPerfil) As Data.DsRangoPeridaPerfil

#End Region

#Region "Consolidados por Categoria"

        'Consolidado general
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorCategoria(ByVal idEmpresa As Integer, ByVal idTipoMacroproceso As Integer) As Data.DsCategoriaRiesgo
        ''' <summary>
        ''' Filters arrive in a DsRiesgoAmenazaEstudio, as in the by-process branch.
        ''' </summary>
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorCategoriaAndProceso(ByVal datosConsulta As Data.DsRiesgoAmenazaEstudio) As Data.DsRiesgoAmenazaEstudio
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorCategoriaAndProcesoAndAmenaza(ByVal datosConsulta As Data.DsRiesgoAmenazaEstudio) As Data.DsRiesgoAmenazaEstudio

        'Consolidado estratificado
        Function ConsultarAmenazasPorNivelRRCategoriaPorTipoProceso(ByVal idEmpresa As Integer, ByVal idTipoMacroproceso As Integer) As Data.DsRangoPeridaPerfil
        Function ConsultarRangosDePerdidaPorNivelRRCategoriaPorTipoProceso(ByVal datosConsulta As Data.DsRangoPerdidaEstudio) As Data.DsRangoPerdidaEstudio
        Function ConsultarAmenazasRangosDePerdidaPorNivelRRCategoriaPorTipoProceso(ByVal datosConsulta As Data.DsRangoPeridaPerfil) As Data.DsRangoPeridaPerfil

#End Region

#Region "Consolidado por Área"

        'Consolidado general
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorArea(ByVal idEmpresa As Integer, ByVal idTipoMacroproceso As Integer) As Data.DsAreaOrganizacional
        ''' <summary>
        ''' Filters arrive in a DsRiesgoAmenazaEstudio rather than as separate area and category
        ''' ids.
        ''' </summary>
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorAreaAndCategoria(ByVal datosConsulta As Data.DsRiesgoAmenazaEstudio) As Data.DsRiesgoAmenazaEstudio
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorAreaAndCategoriaAndAmenaza(ByVal datosConsulta As Data.DsRiesgoAmenazaEstudio) As Data.DsRiesgoAmenazaEstudio

        'Consolidado estratificado
        Function ConsultarAmenazasPorNivelRRPorTipoProcesoArea(ByVal idEmpresa As Integer, ByVal idTipoMacroproceso As Integer) As Data.DsRangoPeridaPerfil
        Function ConsultarRangosDePerdidaPorNivelRRAreaPorTipoProceso(ByVal datosConsulta As Data.DsRangoPerdidaEstudio) As Data.DsRangoPerdidaEstudio
        Function ConsultarAmenazasRangosDePerdidaPorNivelRRAreaPorTipoProceso(ByVal datosConsulta As Data.DsRangoPeridaPerfil) As Data.DsRangoPeridaPerfil

#End Region

#End Region

    End Interface
End Namespace
