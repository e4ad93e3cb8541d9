Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for loss ranges as DsRangoPerdida, read by range id or by company and impact type.
    ''' Save and delete take the caller's IDataBase.
    ''' </summary>
    Public Interface IDaoRangoPerdida

        Function ConsultarRangoPerdidasPoridRango(ByVal idRango As Integer) As DsRangoPerdida
        Function ConsultarRangoPerdidasPoridEmpresaAndidTipoImpacto(ByVal idEmpresa As Integer, ByVal idTipoImpacto As Integer) As DsRangoPerdida
        Function GuardarRangoPerdida(ByVal rango As DsRangoPerdida, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Integer result for one range id, read without an IDataBase.
        ''' </summary>
        Function ContarRangoPerdidaEnEstudioAmenaza(ByVal id As Integer) As Integer
        Sub EliminarRangoPerdida(ByVal id As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
