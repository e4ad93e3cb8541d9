Imports Com.Alvozo.LogicaNegocio

Namespace ConsolidadoRiesgoInherente
    ''' <summary>
    ''' Interface con el nombre y estructura de las funciones sobre el consolidado de riesgo inherente
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IDaoConsolidadoRIGeneralCategoria


        ''' <summary>
        ''' Función para llamar a las categorias en consolidado frente a riesgo inherente
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <returns>Dataset DsCategoriaRiesgo</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoGeneralDeRiesgoInherentePorCategoria(ByVal idEmpresa As Integer) As DsCategoriaRiesgo
        ''' <summary>
        ''' Función para llamar a los procesos relacionados con una categoria
        ''' </summary>
        ''' <param name="idCategoriaRiesgo">Identificador de la categoria</param>
        ''' <returns>Dataset DsEstudio</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoGeneralDeRiesgoInherentePorCategoriaYProceso(ByVal idCategoriaRiesgo As Integer) As DsEstudio

        ''' <summary>
        ''' Función para llamar al consolidado frente a riesgo inherente por cada amenaza asociada al proceso
        ''' </summary>
        ''' <param name="idEstudio">Identificador del estudio</param>
        ''' <param name="idCategoriaRiesgo">Identificador de la categoria</param>
        ''' <returns>Dataset DsEstudioAmenaza</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoGeneralDeRiesgoInherentePorCategoriaYProcesoYAmenazas(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As DsEstudioAmenaza

        ''' <summary>
        ''' Funcion para consultar las amenazas asociadas a un area
        ''' </summary>
        ''' <param name="idCategoriaRiesgo">Identificador de la categoria</param>
        ''' <returns>Dataset DsEstudioAmenaza</returns>
        ''' <remarks></remarks>
        Function ConsultarAmenazasAsociadasAunaCategoriaPorIdCategoria(ByVal idCategoriaRiesgo As Integer) As DsEstudioAmenaza

    End Interface
End Namespace
