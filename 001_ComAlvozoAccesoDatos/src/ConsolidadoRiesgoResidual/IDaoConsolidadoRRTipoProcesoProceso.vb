Imports Com.Alvozo.LogicaNegocio

Namespace ConsolidadoRiesgoResidual
    ''' <summary>
    ''' idTipoMacroproceso is the last Integer argument in every member that takes it. In
    ''' ConsultarTotalAmenazasPorNivelDeUnEstudioPorTipoProceso it follows idEmpresa and idEstudio,
    ''' so a swap with idEstudio compiles. The category, amenaza, description and range-total
    ''' queries take typed DataSets instead of ids.
    ''' ConsultarTotalAmenazasPorRangoPerdidaDeUnEstudioPorTipoProceso takes and returns
    ''' DsRangoPerdidaEstudio, while the general proceso version returns DsRangoPeridaPerfil from
    ''' three Integers.
    ''' </summary>
    Public Interface IDaoConsolidadoRRTipoProcesoProceso

#Region "Consolidado Riesgo Residual por Proceso por Tipo Proceso"

        ''' <summary>
        ''' Consulta las estudios que se han realizado a los procesos
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de <c>Empresa</c></param>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorProceso(ByVal idEmpresa As Integer, idTipoMacroproceso As Integer) As DsEstudio

        ''' <summary>
        ''' Consulta las categorias de riesgo estudiadas asociadas a los procesos pasados por parámetro
        ''' </summary>
        ''' <param name="datosConsulta">Parámetro de consulta</param>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorProcesoAndCategoria(ByVal datosConsulta As DsRiesgoAmenazaEstudio) As DsRiesgoAmenazaEstudio

        ''' <summary>
        ''' Consulta de las amenazas asociadas a un proceso estudiado
        ''' </summary>
        ''' <param name="datosConsulta">Parámetros de consulta para obtener las amenzas asociadas</param>
        ''' <returns>Tabla con la información de la amenaza y su peor resultado</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoRiesgoResidualPorTipoProcesoPorProcesoAndCategoriaAndAmenaza(ByVal datosConsulta As DsRiesgoAmenazaEstudio) As DsRiesgoAmenazaEstudio

        ''' <summary>
        ''' Funcion para obtener el total de amenazas clasificadas por nivel de riesgo
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <param name="idTipoMacroproceso">Identificador del tipo macroonde</param>
        ''' <returns>Total de amenazas que tiene un riesgo residual agrupadas por nivel de riesgo</returns>
        ''' <remarks></remarks>
        Function ConsultarTotalDeAmenazasDeEstudiosPorTipoProcesoAndIdEmpresa(idEmpresa As Integer, idTipoMacroproceso As Integer) As DsRangoPeridaPerfil

        ''' <summary>
        ''' Consulta el número de amenazas de cada estudio por nivel por tipo proceso
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <param name="idEstudio">Identificador del estudio a obtener datos</param>
        ''' <param name="idTipoMacroproceso">Identifiador del tipo de macroonde</param>
        ''' <returns>Tabla de datos sobre la cantidad de amenazas agrupadas por nivel</returns>
        ''' <remarks></remarks>
        Function ConsultarTotalAmenazasPorNivelDeUnEstudioPorTipoProceso(idEmpresa As Integer, idEstudio As Integer _
                                                           , idTipoMacroproceso As Integer) As DsRangoPeridaPerfil

        ''' <summary>
        ''' Consulta los datos para formar la descripcion de la amenaza en el consolidado de RR
        ''' </summary>
        ''' <param name="datosConsulta">Objeto que contiene en su estructura los datos para realizar la consulta</param>
        ''' <returns>Tabla desde donde se obtienen los datos para conformar la descripción</returns>
        ''' <remarks></remarks>
        Function ConsultarDatosDeAmenazaPorRangoDePerdidaPorTipoProceso(ByVal datosConsulta As DsRangoPeridaPerfil) As DsRangoPeridaPerfil

        ''' <summary>
        ''' Consulta el total de amenazas de un estudio por rango por nivel
        ''' </summary>
        ''' <param name="datosConsulta">Objeto que contiene en su estructura los datos para realizar la consulta</param>
        ''' <returns>Tabla desde donde se obtiene la cantidad de datosp</returns>
        ''' <remarks></remarks>
        Function ConsultarTotalAmenazasPorRangoPerdidaDeUnEstudioPorTipoProceso(ByVal datosConsulta As DsRangoPerdidaEstudio) As DsRangoPerdidaEstudio

#End Region

    End Interface
End Namespace
