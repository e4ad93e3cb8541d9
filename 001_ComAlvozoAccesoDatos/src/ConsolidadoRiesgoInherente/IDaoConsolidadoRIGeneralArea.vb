Imports Com.Alvozo.LogicaNegocio

Namespace ConsolidadoRiesgoInherente
    ''' <summary>
    ''' Interface con el nombre y estructura de las funciones sobre el consolidado de riesgo inherente
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IDaoConsolidadoRIGeneralArea

        ''' <summary>
        ''' Función para llamar a las areas en consolidado frente a riesgo inherente
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <returns>Dataset DsAreaOrganizacional</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoGeneralDeRiesgoInherentePorArea(ByVal idEmpresa As Integer) As DsAreaOrganizacional

        ''' <summary>
        ''' Función para llamar a las categorias relacionadas con un area
        ''' </summary>
        ''' <param name="idArea">Identificador del area</param>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <returns>Dataset DsCategoriaRiesgo</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoGeneralDeRiesgoInherentePorAreaYCategoria(ByVal idArea As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo

        ''' <summary>
        ''' Función para llamar al consolidado frente a riesgo inherente por cada amenaza asociada al area
        ''' </summary>
        ''' <param name="idCategoria">Identificador de la categoria</param>
        ''' <param name="idArea">Identificador del area</param>
        ''' <returns>Dataset DsEstudioAmenaza</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoGeneralDeRiesgoInherentePorAreaYCategoriaYAmenazas(ByVal idCategoria As Integer, ByVal idArea As Integer) As DsEstudioAmenaza

        ''' <summary>
        ''' Funcion para consultar las amenazas asociadas a un area
        ''' </summary>
        ''' <param name="idArea">Identificador del area</param>
        ''' <returns>Dataset DsEstudioAmenaza</returns>
        ''' <remarks></remarks>
        Function ConsultarAmenazasAsociadasAunAreaPorIdArea(ByVal idArea As Integer) As DsEstudioAmenaza

    End Interface

End Namespace
