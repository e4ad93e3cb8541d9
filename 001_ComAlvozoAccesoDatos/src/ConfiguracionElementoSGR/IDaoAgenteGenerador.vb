Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for generating-agent records as DsAgenteGenerador, read by agent id, company, name,
    ''' code or segment id. Only GuardarAgenteGenerador and EliminarAgenteGenerador take an
    ''' IDataBase.
    ''' </summary>
    Public Interface IDaoAgenteGenerador

        Function ConsultarAgenteGeneradorPoridAgente(ByVal idAgente As Integer) As DsAgenteGenerador
        Function ConsultarAgenteGeneradorPoridEmpresa(ByVal idEmpresa As Integer) As DsAgenteGenerador
        Function ConsultarAgenteGeneradorPoridAgenteAndidEmpresa(ByVal idAgente As Integer, ByVal idEmpresa As Integer) As DsAgenteGenerador
        ''' <summary>
        ''' This name lookup and the code lookup below both pair the string with a company id, so
        ''' the string is always scoped to one company.
        ''' </summary>
        Function ConsultarAgenteGeneradorPoridEmpresaAndnombreAgente(ByVal idEmpresa As Integer, ByVal nombreAgente As String) As DsAgenteGenerador
        Function ConsultarAgenteGeneradorPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsAgenteGenerador
        Function ConsultarAgenteGeneradorPoridSegmento(ByVal idSegmento As Integer) As DsAgenteGenerador
        Function GuardarAgenteGenerador(ByVal agente As DsAgenteGenerador, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Integer result for one agent id, read without an IDataBase. EliminarAgenteGenerador, by
        ''' contrast, runs on the caller's IDataBase.
        ''' </summary>
        Function ContarAgenteGeneradorEnEstudioAmenazaAgente(ByVal id As Integer) As Integer
        Sub EliminarAgenteGenerador(ByVal id As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
