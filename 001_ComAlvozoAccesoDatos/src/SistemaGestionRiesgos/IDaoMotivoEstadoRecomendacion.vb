' Defines persistence for DsMotivoEstadoRecomendacion data, which is read by record id or by a
' text value paired with an action id, with the set save and the delete both running on the
' caller's IDataBase.
Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoMotivoEstadoRecomendacion
        ''' <summary>
        ''' Saves a single typed row and takes no IDataBase, unlike
        ''' GuardarMotivoEstadoRecomendacion, which takes the whole set and the caller's database
        ''' object and returns an Int32.
        ''' </summary>
        Sub GuardarSeleccionMotivoEstadoRecomendacion(ByVal fila As DsMotivoEstadoRecomendacion.TbMotivoEstadoRecomendacionRow)
        Function GuardarMotivoEstadoRecomendacion(ByVal motivoEstadoRecomendacion As DsMotivoEstadoRecomendacion, ByVal db As IDataBase) As Int32
        Function ConsultarMotivoEstadoRecomendacionPoridMotivoEstadoRecomendacion(ByVal idMotivoEstadoRecomendacion As Integer) As DsMotivoEstadoRecomendacion
        Function ConsultarMotivoEstadoRecomendacionPormotivoAndidAccionTratamiento(ByVal motivo As String, ByVal idAccionTratamiento As Integer) As DsMotivoEstadoRecomendacion
        Sub EliminarMotivoEstadoRecomendacion(ByVal id As Integer, ByVal db As IDataBase)


    End Interface
End Namespace
