Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for segments as DsSegmento, read by segment id, by agent id, or by agent and name.
    ''' GuardarSegmento returns an Integer, and the save and EliminarSegmento take an IDataBase.
    ''' </summary>
    Public Interface IDaoSegmento

        Function GuardarSegmento(ByVal segmento As DsSegmento, ByVal db As IDataBase) As Integer
        Function ConsultarSegmentoPoridSegmento(ByVal idSegmento As Integer) As DsSegmento
        Function ConsultarSegmentoPoridAgente(ByVal idAgente As Integer) As DsSegmento
        Function ConsultarSegmentoPoridAgenteAndnombreSegmento(ByVal idAgente As Integer, ByVal nombreSegmento As String) As DsSegmento
        Sub EliminarSegmento(ByVal id As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
