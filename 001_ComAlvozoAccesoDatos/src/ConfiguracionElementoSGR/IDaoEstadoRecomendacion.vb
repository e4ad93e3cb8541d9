Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for recommendation states as DsEstadoRecomendacion. It reads by company, by
    ''' idEstadoAccion or by company and value, and the save returns nothing.
    ''' </summary>
    Public Interface IDaoEstadoRecomendacion

        Function ConsultarEstadoRecomendacionPoridEmpresa(ByVal idEmpresa As Integer) As DsEstadoRecomendacion
        Function ConsultarEstadoRecomendacionPoridEstadoAccion(ByVal idEstadoAccion As Integer) As DsEstadoRecomendacion
        ''' <summary>
        ''' valorRecomendacion is an Integer, so the lookup matches a whole-number value within one
        ''' company.
        ''' </summary>
        Function ConsultarEstadoRecomendacionPoridEmpresaAndvalorRecomendacion(ByVal idEmpresa As Integer, ByVal valorRecomendacion As Integer) As DsEstadoRecomendacion
        Sub GuardarEstadoRecomendacion(ByVal estadoRecomendacion As DsEstadoRecomendacion, ByVal db As IDataBase)

    End Interface
End Namespace
