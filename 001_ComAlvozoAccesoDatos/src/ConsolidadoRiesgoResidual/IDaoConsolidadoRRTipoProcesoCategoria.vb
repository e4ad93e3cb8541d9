Imports Com.Alvozo.LogicaNegocio

Namespace ConsolidadoRiesgoResidual
    ''' <summary>
    ''' The proceso, amenaza, loss-range and description queries take their parameters in typed
    ''' DataSets, so the compiler does not check which values are filled in.
    ''' ConsultarAmenazasAsociadasACategoriaPorTipoProceso takes no idEmpresa, unlike the general
    ''' category version. ConsultarNivelRiesgoPorAmenazaAndTipoProceso takes neither
    ''' idCategoriaRiesgo nor idEmpresa, while ConsultarNivelRiesgoPorAmenaza takes both. Wherever
    ''' idEmpresa appears here it comes before idTipoMacroproceso. Result types differ by level:
    ''' DsRiesgoAmenazaEstudio for procesos and amenazas, DsRangoPerdidaEstudio for loss ranges, and
    ''' DsRangoPeridaPerfil for level totals and descriptions.
    ''' </summary>
    Public Interface IDaoConsolidadoRRTipoProcesoCategoria

#Region "Consolidado Riesgo Residual por Categoria por Tipo Proceso"

        ''' <summary>
        ''' Consulta las categorias de riesgo que se han estudiado en un estudio
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de <c>Empresa</c></param>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorCategoria(ByVal idEmpresa As Integer, idTipoMacroproceso As Integer) As DsCategoriaRiesgo

        ''' <summary>
        ''' Consulta los procesos a los que se le ha realizado estudio de riesgo residual relacionados a una categoria de riesgo
        ''' </summary>
        ''' <param name="datosConsulta">Parámetros de consulta para obtener las amenazas asociadas a las categorías</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorCategoriaAndProceso(ByVal datosConsulta As DsRiesgoAmenazaEstudio) As DsRiesgoAmenazaEstudio

        ''' <summary>
        ''' Consulta de las amenazas asociadas a las categorías de riesgo establecidas en el estudio especificado
        ''' </summary>
        ''' <param name="datosConsulta">Parámetros de consulta para obtener las amenazas asociadas a las categorías</param>
        ''' <returns>Tabla con la información de la amenaza y su peor resultado</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorCategoriaAndProcesoAndAmenaza(ByVal datosConsulta As DsRiesgoAmenazaEstudio) As DsRiesgoAmenazaEstudio

        ''' <summary>
        ''' Functión para obtener el total de amenazas clasificadas por nivel de riesgo
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <returns>Total de amenazas que tiene un riesgo residual agrupadas por nivel de riesgo</returns>
        ''' <remarks></remarks>
        Function ConsultarTotalDeAmenazasDeUnEstudioPorIdEmpresaPerfilPorCategoriaAndTipoProceso(idEmpresa As Integer, idTipoMacroproceso As Integer) As DsRangoPeridaPerfil

        ''' <summary>
        ''' Consultar las amenazas no asociadas a una estudio pero si a una categoria
        ''' </summary>
        ''' <param name="idCategoriaRiesgo">Identificador de la categoria de riesgo</param>
        ''' <param name="idTipoMacroproceso">Identificador del tipo proceso</param>
        ''' <returns>Dataset las amenazas sin estudio asociado</returns>
        ''' <remarks></remarks>
        Function ConsultarAmenazasAsociadasACategoriaPorTipoProceso(ByVal idCategoriaRiesgo As Integer, ByVal idTipoMacroproceso As Integer) As DsRiesgoAmenaza


        ''' <summary>
        ''' Consulta los niveles de riesgo que alcanzó una amenaza para una categoría por tipo proceso
        ''' </summary>
        ''' <param name="idAmenaza">Identificador de la amenaza</param>
        ''' <returns>Niveles que alcanzó una amenaza</returns>
        ''' <remarks></remarks>
        Function ConsultarNivelRiesgoPorAmenazaAndTipoProceso(ByVal idAmenaza As Integer, ByVal idTipoMacroproceso As Integer) As DsRangoPeridaPerfil

        ''' <summary>
        ''' Función para obtener los rangos de pérdida definidos en el estudio  por tipo proceso
        ''' </summary>
        ''' <param name="datosConsulta">Objeto con los parámetros para la consulta de los datos</param>
        ''' <returns>Tabla con los rangos de pérdida</returns>
        ''' <remarks></remarks>
        Function ConsultarRangosDePerdidaPorCategoriaAndNivelPorTipoProceso(ByVal datosConsulta As DsRangoPerdidaEstudio) As DsRangoPerdidaEstudio

        ''' <summary>
        ''' Consulta los datos para formar la descripcion de la amenaza en el consolidado de RR
        ''' </summary>
        ''' <param name="datosConsulta">Parámetros de consulta</param>
        ''' <returns>Tabla desde donde se obtienen los datos para conformar la descripción</returns>
        ''' <remarks></remarks>
        Function ConsultarDatosDeAmenazaPorCategoriaNivelAndRangoPorTipoProceso(ByVal datosConsulta As DsRangoPeridaPerfil) As DsRangoPeridaPerfil

#End Region

    End Interface
End Namespace
