Imports Com.Alvozo.LogicaNegocio

Namespace ConsolidadoRiesgoInherente
    ''' <summary>
    ''' Interface con el nombre y estructura de las funciones sobre el consolidado de riesgo inherente
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IDaoConsolidadoRITipoProcesoProceso

        ''' <summary>
        ''' Función para llamar a los procesos en consolidado frente a riesgo inherente por tipo proceso
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <param name="idTipoProceso">Identificador del tipo proceso</param>
        ''' <returns>Dataset DsEstudio</returns>
        ''' <remarks></remarks>
        Function ConsultarConsolidadoTipoProcesoDeRiesgoInherentePorProceso(ByVal idTipoProceso As Integer, ByVal idEmpresa As Integer) As DsEstudio
    End Interface
End Namespace
