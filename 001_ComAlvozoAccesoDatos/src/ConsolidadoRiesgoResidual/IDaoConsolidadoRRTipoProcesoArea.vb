Imports Com.Alvozo.LogicaNegocio

Namespace ConsolidadoRiesgoResidual
    ''' <summary>
    ''' Unlike the general area interface, the category, amenaza, loss-range and description queries
    ''' here take their parameters packed in typed DataSets, so the compiler does not check which
    ''' values are filled in. The other members take idTipoMacroproceso as an Integer in varying
    ''' positions. It is second in ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorArea and
    ''' ConsultarPeorCasoProteccionExistentePorAmenaza, where idAmenaza comes after it. It is last
    ''' in ConsultarAmenazasAsociadasAAreaPorTipoProceso and
    ''' ConsultarNivelRiesgoPorAmenazaAndAreaAndTipoProceso.
    ''' ConsultarAmenazasAsociadasAAreaPorTipoProceso takes no idEmpresa, unlike
    ''' ConsultarAmenazasAsociadasAArea in the general area interface.
    ''' </summary>
    Public Interface IDaoConsolidadoRRTipoProcesoArea

#Region "Consolidado Riesgo Residual por Tipo Proceso"

        ''' <summary>
        ''' Consulta las area organizacionales que se han estudiado en un estudio
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de <c>Empresa</c></param>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorArea(ByVal idEmpresa As Integer, idTipoMacroproceso As Integer) As DsAreaOrganizacional

        ''' <summary>
        ''' Consulta las categorias de riesgo estudiadas asociadas a las áreas pasadas por parámetro
        ''' </summary>
        ''' <param name="datosConsulta">Identificador de <c>Empresa</c></param>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorAreaAndCategoria(ByVal datosConsulta As DsRiesgoAmenazaEstudio) As DsRiesgoAmenazaEstudio

        ''' <summary>
        ''' Consulta de las amenazas asociadas a las categorías de riesgo asociada a una area organizacional
        ''' </summary>
        ''' <param name="datosConsulta">Objeto que contiene la serie de parámetros para consultar las amenazas</param>
        ''' <returns>Tabla con la información de la amenaza y su peor resultado</returns>
        ''' <remarks></remarks>
        Function ConsultarAmenazasDeConsolidadoRRPorAreaAndCategoriaPorTipoProceso(ByVal datosConsulta As DsRiesgoAmenazaEstudio) As DsRiesgoAmenazaEstudio

        ''' <summary>
        ''' Consulta de la protección existente asociada a una amenaza y que tenga más alto nivel de riesgo
        ''' </summary>
        ''' <param name="idAmenaza">Identificador de <c>Amenaza</c></param>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <param name="idTipoMacroproceso">Identificador del tipo de macroproceso</param>
        ''' <returns>Tabla con el peor control existente por un peor resultado que implique más alto nivel de riesgo</returns>
        ''' <remarks></remarks>
        Function ConsultarPeorCasoProteccionExistentePorAmenaza(ByVal idEmpresa As Integer, ByVal idTipoMacroproceso As Integer, ByVal idAmenaza As Integer) As DsRiesgoAmenazaEstudio

        ''' <summary>
        ''' Functión para obtener el total de amenazas clasificadas por nivel de riesgo
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <param name="idTipoMacroproceso">Identificador del tipo de macroproceso</param>
        ''' <returns>Total de amenazas que tiene un riesgo residual agrupadas por nivel de riesgo</returns>
        ''' <remarks></remarks>
        Function ConsultarTotalDeAmenazasDeUnEstudioPorIdEmpresaPerfilPorTipoProcesoArea(idEmpresa As Integer, ByVal idTipoMacroproceso As Integer) As DsRangoPeridaPerfil

        ''' <summary>
        ''' Consulta las amenazas asociadas a una area organizacional de un estudio especifico por tipo proceso
        ''' </summary>
        ''' <param name="idArea">Identificador de la area organizacional</param>
        ''' <returns>DataSet de amenazas asociadas a una area</returns>
        ''' <remarks></remarks>
        Function ConsultarAmenazasAsociadasAAreaPorTipoProceso(ByVal idArea As Integer, idTipoMacroproceso As Integer) As DsEstudioAmenazaArea

        ''' <summary>
        ''' Consulta los niveles de riesgo que alcanzo una amenaza asociada a una area por tipo proceso
        ''' </summary>
        ''' <param name="idAmenaza">Identificador de la amenaza</param>
        ''' <param name="idArea">Identificador de la area organizacional</param>
        ''' <param name="idTipoMacroproceso">Identificador del tipo proceso</param>
        ''' <returns>DataSet de niveles de riesgo</returns>
        ''' <remarks></remarks>
        Function ConsultarNivelRiesgoPorAmenazaAndAreaAndTipoProceso(ByVal idAmenaza As Integer, ByVal idArea As Integer, idTipoMacroproceso As Integer) As DsRangoPeridaPerfil

        ''' <summary>
        ''' Función para obtener los rangos de pérdida definidos en el estudio por tipo proceso por area
        ''' </summary>
        ''' <param name="datosConsulta">Objeto que contiene los datos de consulta</param>
        ''' <returns>Tabla con los rangos de pérdida</returns>
        ''' <remarks></remarks>
        Function ConsultarRangosDePerdidaPorAreaAndNivelPorTipoProceso(ByVal datosConsulta As DsRangoPerdidaEstudio) As DsRangoPerdidaEstudio

        ''' <summary>
        ''' Consulta los datos para formar la descripcion de la amenaza en el consolidado de RR por tipo proceso por area
        ''' </summary>
        ''' <param name="datosConsulta">Objeto que contiene en su estructura los datos para realizar la consulta</param>
        ''' <returns>Tabla desde donde se obtienen los datos para conformar la descripción</returns>
        ''' <remarks></remarks>
        Function ConsultarDatosDeAmenazaPorAreaNivelAndRangoPorTipoProceso(ByVal datosConsulta As DsRangoPeridaPerfil) As DsRangoPeridaPerfil

#End Region

    End Interface
End Namespace
