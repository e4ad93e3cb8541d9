Imports Com.Alvozo.LogicaNegocio

Namespace ConsolidadoRiesgoInherente
    ''' <summary>
    ''' Interface con el nombre y estructura de las funciones sobre el consolidado de riesgo inherente
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IDaoConsolidadoRIGeneralProceso

        ''' <summary>
        ''' Función para llamar a los procesos en consolidado frente a riesgo inherente
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <returns>Dataset DsEstudio</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoGeneralDeRiesgoInherentePorProceso(ByVal idEmpresa As Integer) As DsEstudio

        ''' <summary>
        ''' Función para llamar a las categorias relacionadas con un proceso
        ''' </summary>
        ''' <param name="idEstudio">Identificador del estudio</param>
        ''' <returns>Dataset DsCategoriaRiesgo</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoGeneralDeRiesgoInherentePorProcesoYCategoria(ByVal idEstudio As Integer) As DsCategoriaRiesgo

        ''' <summary>
        ''' Función para llamar al consolidado frente a riesgo inherente por cada amenaza asociada al proceso
        ''' </summary>
        ''' <param name="idEstudioCategoria">Identificador del estudio de la categoria</param>
        ''' <returns>Dataset DsEstudioAmenaza</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoGeneralDeRiesgoInherentePorProcesoYCategoriaYAmenazas(ByVal idEstudioCategoria As Integer) As DsEstudioAmenaza

        ''' <summary>
        ''' Funcion para consultar las amenazas asociadas a un área por medio de un rango de pérdida y un nivel
        ''' </summary>
        ''' <param name="idRango">Identificador del rango</param>
        ''' <param name="idNivel">Identificador del nivel</param>
        ''' <param name="idEstudio">Identificador del estudio</param>
        ''' <returns>Dataset DsEstudioAmenaza</returns>
        ''' <remarks></remarks>
        Function ConsultarAmenazasAsociadasARangoPerdidaYNivelYProceso(ByVal idRango As Integer, ByVal idNivel As Integer, ByVal idEstudio As Integer) As DsEstudioAmenaza

    End Interface

End Namespace
