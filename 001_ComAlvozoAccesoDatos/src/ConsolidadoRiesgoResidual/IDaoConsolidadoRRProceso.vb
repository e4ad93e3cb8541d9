Imports Com.Alvozo.LogicaNegocio

Namespace ConsolidadoRiesgoResidual
    ''' <summary>
    ''' The first three queries go from idEmpresa to idEstudio to idCategoriaRiesgo. Each takes the
    ''' Integer ids of the levels above it, with idEmpresa always first.
    ''' ConsultarDatosDeAmenazaPorRangoDePerdida takes and returns DsRangoPeridaPerfil.
    ''' </summary>
    Public Interface IDaoConsolidadoRRProceso

#Region "Consolidado Riesgo Residual"
        ''' <summary>
        ''' Consulta las estudios que se han realizado a los procesos
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de <c>Empresa</c></param>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoRiesgoResidualGeneralPorProceso(ByVal idEmpresa As Integer) As DsEstudio

        ''' <summary>
        ''' Consulta las categorias de riesgo estudiadas asociadas a los procesos pasados por parámetro
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de <c>Empresa</c></param>
        ''' <param name="idEstudio">Identificador del <c>Estudio</c></param>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoRiesgoResidualGeneralPorProcesoAndCategoria(ByVal idEmpresa As Integer _
                                                                                      , ByVal idEstudio As Integer) As DsRiesgoAmenazaEstudio

        ''' <summary>
        ''' Consulta de las amenazas asociadas a un proceso estudiado
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de <c>Empresa</c></param>
        ''' <param name="idEstudio">Identificador del <c>Estudio</c></param>
        ''' <param name="idCategoriaRiesgo">Identificador de <c>Categoria</c></param>
        ''' <returns>Tabla con la información de la amenaza y su peor resultado</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoRiesgoResidualGeneralPorProcesoAndCategoriaAndAmenaza(ByVal idEmpresa As Integer _
                                                                                           , ByVal idEstudio As Integer _
                                                                                           , ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio

        ''' <summary>
        ''' Funcion para obtener el total de amenazas clasificadas por nivel de riesgo
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <returns>Total de amenazas que tiene un riesgo residual agrupadas por nivel de riesgo</returns>
        ''' <remarks></remarks>
        Function ConsultarTotalDeAmenazasDeUnEStudioPorIdEmpresa(idEmpresa As Integer) As DsRangoPeridaPerfil

        ''' <summary>
        ''' Adds idEstudio to the company-wide total above. Both arguments are Integers, with
        ''' idEmpresa first.
        ''' </summary>
        Function ConsultarTotalAmenazasPorNivelDeUnEstudio(idEmpresa As Integer, idEstudio As Integer) As DsRangoPeridaPerfil
        ''' <summary>
        ''' Consulta los datos para formar la descripcion de la amenaza en el consolidado de RR
        ''' </summary>
        ''' <param name="datosConsulta">Objeto que contiene en su estructura los datos para realizar la consulta</param>
        ''' <returns>Tabla desde donde se obtienen los datos para conformar la descripción</returns>
        ''' <remarks></remarks>
        Function ConsultarDatosDeAmenazaPorRangoDePerdida(ByVal datosConsulta As DsRangoPeridaPerfil) As DsRangoPeridaPerfil
        ''' <summary>
        ''' Takes idNivel as a third Integer after idEmpresa and idEstudio. The tipo-proceso
        ''' counterpart receives these values in a DsRangoPerdidaEstudio instead.
        ''' </summary>
        Function ConsultarTotalAmenazasPorRangoPerdidaDeUnEstudio(idEmpresa As Integer, idEstudio As Integer, idNivel As Integer) As DsRangoPeridaPerfil

#End Region

    End Interface
End Namespace
