Imports Com.Alvozo.LogicaNegocio

Namespace ConsolidadoRiesgoResidual
    ''' <summary>
    ''' Every id here is an Integer, so argument order is not type-checked, and a swapped call
    ''' compiles and queries other rows. The orders vary. ConsultarAmenazasAsociadasAArea takes
    ''' idArea before idEmpresa. ConsultarNivelRiesgoPorAmenazaAndArea takes idAmenaza before
    ''' idArea. ConsultarPeorCasoProteccionExistentePorAmenaza takes idEmpresa before idAmenaza.
    ''' Each deeper query repeats the ids of the level above it: categories take idEmpresa and
    ''' idArea, and amenazas add idCategoriaRiesgo. ConsultarDatosDeAmenazaPorAreaNivelAndRango both
    ''' takes and returns DsRangoPeridaPerfil, so its inputs travel in the same dataset type as its
    ''' result. ConsultarRangosDePerdidaPorAreaAndNivel returns DsRangoPerdidaEstudio, a different
    ''' type from the DsRangoPeridaPerfil returned by the level counts.
    ''' </summary>
    Public Interface IDaoConsolidadoRRGeneralArea

#Region "Consolidado Riesgo Residual Area"
        ''' <summary>
        ''' Consulta las area organizacionales que se han estudiado en un riesgo residual
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de <c>Empresa</c></param>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoRiesgoResidualGeneralPorArea(ByVal idEmpresa As Integer) As DsAreaOrganizacional

        ''' <summary>
        ''' Consulta las categorias de riesgo estudiadas asociadas a las áreas pasadas por parámetro
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de <c>Empresa</c></param>
        ''' <param name="idArea">Identificador de <c>AreaOrganizacional</c></param>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoRiesgoResidualGeneralPorAreaAndCategoria(ByVal idEmpresa As Integer _
                                                                                      , ByVal idArea As Integer) As DsRiesgoAmenazaEstudio

        ''' <summary>
        ''' Consulta de las amenazas asociadas a las categorías de riesgo asociada a una area organizacional
        ''' </summary>
        ''' <param name="idArea">Identificador de <c>AreaOrganizacional</c></param>
        ''' <returns>Tabla con la información de la amenaza y su peor resultado</returns>
        ''' <remarks></remarks>
        Function ConsultarAmenazasDeConsolidadoRRPorAreaAndCategoria(ByVal idEmpresa As Integer _
                                                                     , ByVal idArea As Integer _
                                                                     , ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio

        ''' <summary>
        ''' Consulta de la protección existente asociada a una amenaza y que tenga más alto nivel de riesgo
        ''' </summary>
        ''' <param name="idAmenaza">Identificador de <c>Amenaza</c></param>
        ''' <returns>Tabla con el peor control existente por un peor resultado que implique más alto nivel de riesgo</returns>
        ''' <remarks></remarks>
        Function ConsultarPeorCasoProteccionExistentePorAmenaza(idEmpresa As Integer, idAmenaza As Integer) As DsRiesgoAmenazaEstudio

        ''' <summary>
        ''' Functión para obtener el total de amenazas clasificadas por nivel de riesgo
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <returns>Total de amenazas que tiene un riesgo residual agrupadas por nivel de riesgo</returns>
        ''' <remarks></remarks>
        Function ConsultarTotalDeAmenazasDeUnEstudioPorIdEmpresaPerfilPorArea(ByVal idEmpresa As Integer) As DsRangoPeridaPerfil

        ''' <summary>
        ''' Consulta las amenazas asociadas a una area organizacional de un estudio especifico
        ''' </summary>
        ''' <param name="idArea">Identificador de la area organizacional</param>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <returns>DataSet de amenazas asociadas a una area</returns>
        ''' <remarks></remarks>
        Function ConsultarAmenazasAsociadasAArea(idArea As Integer, ByVal idEmpresa As Integer) As DsEstudioAmenazaArea

        ''' <summary>
        ''' Consulta los niveles de riesgo que alcanzo una amenaza asociada a una area
        ''' </summary>
        ''' <param name="idAmenaza">Identificador de la amenaza</param>
        ''' <param name="idArea">Identificador de la area organizacional</param>
        ''' <returns>DataSet de niveles de riesgo</returns>
        ''' <remarks></remarks>
        Function ConsultarNivelRiesgoPorAmenazaAndArea(ByVal idAmenaza As Integer, ByVal idArea As Integer) As DsRangoPeridaPerfil

        ''' <summary>
        ''' Función para obtener los rangos de pérdida definidos en el estudio
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <param name="idArea">Identificador del área</param>
        ''' <param name="idNivel">Identificador del nivel</param>
        ''' <returns>Tabla con los rangos de pérdida</returns>
        ''' <remarks></remarks>
        Function ConsultarRangosDePerdidaPorAreaAndNivel(ByVal idEmpresa As Integer _
                                                         , ByVal idArea As Integer _
                                                         , ByVal idNivel As Integer) As DsRangoPerdidaEstudio

        ''' <summary>
        ''' Consulta los datos para formar la descripcion de la amenaza en el consolidado de RR
        ''' </summary>
        ''' <param name="datosConsulta">Objeto que contiene en su estructura los datos para realizar la consulta</param>
        ''' <returns>Tabla desde donde se obtienen los datos para conformar la descripción</returns>
        ''' <remarks></remarks>
        Function ConsultarDatosDeAmenazaPorAreaNivelAndRango(ByVal datosConsulta As DsRangoPeridaPerfil) As DsRangoPeridaPerfil

#End Region

    End Interface
End Namespace
