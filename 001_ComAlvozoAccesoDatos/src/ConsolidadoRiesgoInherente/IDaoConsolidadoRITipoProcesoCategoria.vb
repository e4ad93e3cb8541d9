Imports Com.Alvozo.LogicaNegocio

Namespace ConsolidadoRiesgoInherente
    ''' <summary>
    ''' Interface con el nombre y estructura de las funciones sobre el consolidado de riesgo inherente
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IDaoConsolidadoRITipoProcesoCategoria

        ''' <summary>
        ''' Función para llamar a las categorias en consolidado frente a riesgo inherente por tipo proceso
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <param name="idTipoProceso">Identificador del tipo proceso</param>
        ''' <returns>Dataset DsCategoriaRiesgo</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoTipoProcesoDeRiesgoInherentePorCategoria(ByVal idTipoProceso As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo

        ''' <summary>
        ''' Función para llamar a los procesos relacionados con una categoria por tipo proceso
        ''' </summary>
        ''' <param name="idCategoriaRiesgo">Identificador de la categoria</param>
        ''' <param name="idTipoProceso">Identificador del tipo proceso</param>
        ''' <returns>Dataset DsEstudio</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoTipoProcesoDeRiesgoInherentePorCategoriaYProceso(ByVal idCategoriaRiesgo As Integer, ByVal idTipoProceso As Integer) As DsEstudio

        ''' <summary>
        ''' Función para llamar al consolidado frente a riesgo inherente por cada amenaza asociada al proceso por tipo proceso
        ''' </summary>
        ''' <param name="idCategoriaRiesgo">Identificador de la categoria</param>
        ''' <param name="idtipoproceso">Identificador del tipo proceso</param>
        ''' <returns>Dataset DsEstudioAmenaza</returns>
        ''' <remarks></remarks>
        Function ConsultarAmenazasAsociadasAunaCategoriaPorIdCategoria(ByVal idCategoriaRiesgo As Integer, ByVal idtipoproceso As Integer)
    End Interface
End Namespace
