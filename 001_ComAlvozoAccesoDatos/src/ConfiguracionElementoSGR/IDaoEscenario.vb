Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for scenarios as DsEscenario. Most reads combine a scenario-type id with company,
    ''' study, description or scenario id. Two Contar members return an Integer for one scenario id
    ''' without an IDataBase, while GuardarEscenario and EliminarEscenario take one.
    ''' </summary>
    Public Interface IDaoEscenario

        Function ConsultarEscenarioPoridEscenario(ByVal idEscenario As Integer) As DsEscenario
        Function ConsultarEscenarioPoridTipoEscenarioAndidEmpresa(ByVal idTipoEscenario As Integer, ByVal idEmpresa As Integer) As DsEscenario
        ''' <summary>
        ''' Same filter as the member above, plus a study id.
        ''' </summary>
        Function ConsultarEscenarioPoridTipoEscenarioAndidEmpresaAndidEstudio(ByVal idTipoEscenario As Integer, ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DsEscenario
        Function ConsultarEscenarioPoridEscenarioAndidEmpresaAndidTipoEscenario(ByVal idEscenario As Integer, ByVal idEmpresa As Integer, ByVal idTipoEscenario As Integer) As DsEscenario
        ''' <summary>
        ''' Description lookup scoped by both company and scenario type.
        ''' </summary>
        Function ConsultarEscenarioPoridEmpresaAnddescripcionEscenarioAndidTipoEscenario(ByVal idEmpresa As Integer, ByVal descripcionEscenario As String, ByVal idTipoEscenario As Integer) As DsEscenario
        ''' <summary>
        ''' The code lookup takes no scenario-type id, unlike the description lookup above.
        ''' </summary>
        Function ConsultarEscenarioPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsEscenario
        Function GuardarEscenario(ByVal escenario As DsEscenario, ByVal db As IDataBase) As Integer
        Function ContarEscenarioEnEstudioEscenario(ByVal id As Integer) As Integer
        Function ContarEscenarioEnEscenarioObjetivo(ByVal id As Integer) As Integer
        Sub EliminarEscenario(ByVal id As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
