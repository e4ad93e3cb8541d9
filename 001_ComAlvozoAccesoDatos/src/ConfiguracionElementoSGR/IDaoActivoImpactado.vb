Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for impacted-asset records as DsActivoImpactado. Reads take only ids or a
    ''' description. GuardarActivoImpactado and EliminarActivoImpactado run on the IDataBase the
    ''' caller passes.
    ''' </summary>
    Public Interface IDaoActivoImpactado

        Function GuardarActivoImpactado(ByVal activoImpactado As DsActivoImpactado, ByVal db As IDataBase) As Integer
        Function ConsultarActivoImpactadoPoridActivo(ByVal idActivo As Integer) As DsActivoImpactado
        Function ConsultarActivoImpactadoPoridEmpresa(ByVal idEmpresa As Integer) As DsActivoImpactado
        Function ConsultarActivoImpactadoPoridEmpresaAnddescripcionActivo(ByVal idEmpresa As Integer, ByVal descripcionActivo As String) As DsActivoImpactado
        Function ConsultarActivoImpactadoPoridActivoAndidEmpresa(ByVal idActivo As Integer, ByVal idEmpresa As Integer) As DsActivoImpactado
        Sub EliminarActivoImpactado(ByVal id As Integer, ByVal db As IDataBase)
        ''' <summary>
        ''' Returns an Integer for one asset id and takes no IDataBase. It cannot be handed the
        ''' transaction a caller opens for EliminarActivoImpactado.
        ''' </summary>
        Function ContarActivoImpactadoEnEstudioAmenazaActivo(ByVal id As Integer) As Integer

    End Interface
End Namespace
