Imports Com.Alvozo.LogicaNegocio

Namespace ConsolidadoRiesgoInherente
    ''' <summary>
    ''' Interface con el nombre y estructura de las funciones sobre el consolidado de riesgo inherente
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IDaoConsolidadoRITipoProcesoArea


        ''' <summary>
        ''' Función para llamar a las áreas en consolidado frente a riesgo inherente por tipo proceso
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <param name="idTipoProceso">Identificador del tipo proceso</param>
        ''' <returns>Dataset DsAreaOrganizacional</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoTipoProcesoDeRiesgoInherentePorArea(ByVal idTipoProceso As Integer, ByVal idEmpresa As Integer) As DsAreaOrganizacional

        ''' <summary>
        ''' Función para llamar a las categorias relacionadas con un área
        ''' </summary>
        ''' <param name="idArea">Identificador del area</param>
        ''' <param name="idTipoProceso">Identificador del tipo proceso</param>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <returns>Dataset DsCategoriaRiesgo</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoTipoProcesoDeRiesgoInherentePorAreaYCategoria(ByVal idArea As Integer,ByVal idTipoProceso As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo

        ''' <summary>
        ''' Función para llamar al consolidado frente a riesgo inherente por cada amenaza asociada al área
        ''' </summary>
        ''' <param name="idCategoria">Identificador de la categoria</param>
        ''' <param name="idArea">Identificador del area</param>
        ''' <param name="idTipoProceso">Identificador del tipo proceso</param>
        ''' <returns>Dataset DsEstudioAmenaza</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoTipoProcesoDeRiesgoInherentePorAreaYCategoriaYAmenazas(ByVal idCategoria As Integer, ByVal idArea As Integer, ByVal idTipoProceso As Integer) As DsEstudioAmenaza

        ''' <summary>
        ''' Funcion para consultar las amenazas asociadas a un área por tipo proceso
        ''' </summary>
        ''' <param name="idArea">Identificador del area</param>
        ''' <param name="idTipoProceso">Identificador del tipo proceso</param>
        ''' <returns>Dataset DsEstudioAmenaza</returns>
        ''' <remarks></remarks>
        Function ConsultarAmenazasAsociadasAunAreaPorIdAreaYPorIdTipoProceso(ByVal idArea As Integer, ByVal idTipoProceso As Integer) As DsEstudioAmenaza
    End Interface
End Namespace
