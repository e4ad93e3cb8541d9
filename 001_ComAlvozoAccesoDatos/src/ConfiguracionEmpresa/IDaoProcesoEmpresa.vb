' Declares data access for company processes, returning DsProcesoEmpresa datasets by company,
' process id or description. It also declares two Integer counts keyed on the process id.
' EliminarProceso and GuardarProceso take the caller's IDataBase.
Imports Com.Alvozo.LogicaNegocio
Namespace ConfiguracionEmpresa
    Public Interface IDaoProcesoEmpresa
        Function ConsultarProcesosPorIdEmpresa(ByVal idEmpresa As Integer) As DsProcesoEmpresa
        Function ContarProcesoEnEstudio(ByVal idProcesoEmpresa As Integer) As Integer
        Function ContarProcesoEnEventoOperativo(ByVal idProcesoEmpresa As Integer) As Integer
        Sub EliminarProceso(ByVal idProcesoEmpresa As Integer, ByVal db As IDataBase)
        Function ConsultarProcesoPorIdProcesoEmpresa(ByVal idProcesoEmpresa As Integer) As DsProcesoEmpresa
        Function ConsultarProcesoPorIdProcesoEmpresaParaBusqueda(ByVal idProcesoEmpresa As Integer, ByVal idEmpresa As Integer) As DsProcesoEmpresa
        Function ConsultarProcesoPorDescripcionAndIdEmpresa(ByVal descripcionProceso As String, _
                                                            ByVal idEmpresa As Integer) As DsProcesoEmpresa
        ''' <summary>
        ''' Takes the same two inputs as ConsultarProcesoPorDescripcionAndIdEmpresa but in reverse
        ''' order, so the argument order must match the member being called.
        ''' </summary>
        Function ConsultarProcesoPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcionProceso As String) As DsProcesoEmpresa

        Function GuardarProceso(ByVal proceso As DsProcesoEmpresa, ByVal db As IDataBase)
    End Interface
End Namespace
