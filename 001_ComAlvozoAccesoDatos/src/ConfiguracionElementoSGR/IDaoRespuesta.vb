Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for response records as DsRespuesta: a read per company id, a read by
    ''' idRespuestaEmpresa, and a save on the caller's IDataBase.
    ''' </summary>
    Public Interface IDaoRespuesta

        Function ConsultarRespuesta(ByVal idEmpresa As Integer) As DsRespuesta
        Function ConsultarRespuestaPoridRespuestaEmpresa(ByVal idRespuestaEmpresa As Integer) As DsRespuesta
        Sub GuardarRespuesta(ByVal respuesta As DsRespuesta, ByVal db As IDataBase)

    End Interface
End Namespace
