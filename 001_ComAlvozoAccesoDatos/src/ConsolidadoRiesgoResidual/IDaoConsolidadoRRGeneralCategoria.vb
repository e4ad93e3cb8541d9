Imports Com.Alvozo.LogicaNegocio

Namespace ConsolidadoRiesgoResidual
    ''' <summary>
    ''' Every id here is an Integer, so a swapped argument compiles and queries other rows.
    ''' ConsultarAmenazasAsociadasACategoria and ConsultarNivelRiesgoPorAmenaza take idEmpresa last.
    ''' ConsultarConsolidadoRiesgoResidualGeneralPorCategoriaAndProceso, its AndAmenaza variant and
    ''' ConsultarRangosDePerdidaPorCategoriaAndNivel take it first. Each deeper query repeats the
    ''' ids above it: idCategoriaRiesgo for procesos, then idCategoriaRiesgo and idEstudio for
    ''' amenazas. ConsultarAmenazasAsociadasACategoria returns DsRiesgoAmenaza, not the
    ''' DsRiesgoAmenazaEstudio returned by the other amenaza queries.
    ''' ConsultarDatosDeAmenazaPorCategoriaNivelAndRango takes and returns the same
    ''' DsRangoPeridaPerfil type.
    ''' </summary>
    Public Interface IDaoConsolidadoRRGeneralCategoria

#Region "Consolidado Riesgo Residual por Categoria"

        ''' <summary>
        ''' Consulta las categorias de riesgo que se han estudiado en un estudio
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de <c>Empresa</c></param>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoRiesgoResidualGeneralPorCategoria(ByVal idEmpresa As Integer) As DsCategoriaRiesgo

        ''' <summary>
        ''' Consulta los procesos a los que se le ha realizado estudio de riesgo residual relacionados a una categoria de riesgo
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de <c>Empresa</c></param>
        ''' <param name="idCategoriaRiesgo">Identificador de <c>CategoriaRiesgo</c></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoRiesgoResidualGeneralPorCategoriaAndProceso(ByVal idEmpresa As Integer _
                                                                                      , ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio

        ''' <summary>
        ''' Consulta de las amenazas asociadas a las categorías de riesgo establecidas en el estudio especificado
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de <c>Empresa</c></param>
        ''' <param name="idCategoriaRiesgo">Identificador de <c>CategoriaRiesgo</c></param>
        ''' <param name="idEstudio">Identificador de <c>Estudio</c></param>
        ''' <returns>Tabla con la información de la amenaza y su peor resultado</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoRiesgoResidualGeneralPorCategoriaAndProcesoAndAmenaza(ByVal idEmpresa As Integer _
                                                                                           , ByVal idCategoriaRiesgo As Integer _
                                                                                           , ByVal idEstudio As Integer) As DsRiesgoAmenazaEstudio

        ''' <summary>
        ''' Functión para obtener el total de amenazas clasificadas por nivel de riesgo
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <returns>Total de amenazas que tiene un riesgo residual agrupadas por nivel de riesgo</returns>
        ''' <remarks></remarks>
        Function ConsultarTotalDeAmenazasDeUnEstudioPorIdEmpresaPerfilPorCategoria(ByVal idEmpresa As Integer) As DsRangoPeridaPerfil

        ''' <summary>
        ''' Consultar las amenazas no asociadas a una estudio pero si a una categoria
        ''' </summary>
        ''' <param name="idCategoriaRiesgo">Identificador de la categoria de riesgo</param>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <returns>Dataset las amenazas sin estudio asociado</returns>
        ''' <remarks></remarks>
        Function ConsultarAmenazasAsociadasACategoria(ByVal idCategoriaRiesgo As Integer _
                                                      , idEmpresa As Integer) As DsRiesgoAmenaza


        ''' <summary>
        ''' Función que consulta los niveles de riesgo que alcanzo una amenaza para una categoria
        ''' </summary>
        ''' <param name="idAmenaza">Identificador de la amenaza</param>
        ''' <param name="idCategoriaRiesgo">Identificador de la categoria de riesgo</param>
        ''' <returns>Niveles que alcanzo una amenaza</returns>
        ''' <remarks></remarks>
        Function ConsultarNivelRiesgoPorAmenaza(ByVal idAmenaza As Integer _
                                                , ByVal idCategoriaRiesgo As Integer _
                                                , ByVal idEmpresa As Integer) As DsRangoPeridaPerfil

        ''' <summary>
        ''' Función para obtener los rangos de pérdida definidos en el estudio
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <param name="idCategoriaRiesgo">Identificador de la categoria</param>
        ''' <param name="idNivel">Identificador del nivel</param>
        ''' <returns>Tabla con los rangos de pérdida</returns>
        ''' <remarks></remarks>
        Function ConsultarRangosDePerdidaPorCategoriaAndNivel(ByVal idEmpresa As Integer _
                                                              , ByVal idCategoriaRiesgo As Integer _
                                                              , ByVal idNivel As Integer) As DsRangoPerdidaEstudio

        ''' <summary>
        ''' Consulta los datos para formar la descripcion de la amenaza en el consolidado de RR
        ''' </summary>
        ''' <param name="datosConsulta">Objeto que contiene en su estructura los datos para realizar la consulta</param>
        ''' <returns>Tabla desde donde se obtienen los datos para conformar la descripción</returns>
        ''' <remarks></remarks>
        Function ConsultarDatosDeAmenazaPorCategoriaNivelAndRango(ByVal datosConsulta As DsRangoPeridaPerfil) As DsRangoPeridaPerfil

#End Region

    End Interface
End Namespace
