Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionElementoSGR
    ''' <summary>
    ''' Contract for threat-to-control links as DsAmenazaControl, read by threat id or by a threat
    ''' and control pair.
    ''' </summary>
    Public Interface IDaoAmenazaControl

        Function ConsultarAmenazaControlPoridAmenaza(ByVal idAmenaza As Integer) As DsAmenazaControl
        ''' <summary>
        ''' Unlike the threat-only read above, this one runs on the caller's IDataBase. Inside an
        ''' open transaction it reads on that connection, so it sees links the same transaction has
        ''' written but not yet committed.
        ''' </summary>
        Function ConsultarAmenazaControlPoridAmenazaAndidControlConDb(ByVal idAmenaza As Integer, ByVal idControl As Integer, ByVal db As IDataBase) As DsAmenazaControl
        Function GuardarAmenazaControl(ByVal amenazaControl As DsAmenazaControl, ByVal db As IDataBase) As Integer
        Sub EliminarAmenazaControl(ByVal id As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
