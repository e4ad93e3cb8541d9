' Lists the storage and lookup operations for DsIncidenteSeguridad sets, found by incident id, by
' study-threat id, or by description within a study-threat; only saving and deleting take the
' caller's IDataBase.
Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos

    Public Interface IDaoIncidenteSeguridad

        Function GuardarIncidenteSeguridad(ByVal incidenteSeguridad As DsIncidenteSeguridad, ByVal db As IDataBase) As Int32

        Function ConsultarIncidenteSeguridadPoridIncidenteSeguridad(ByVal idIncidenteSeguridad As Integer) As DsIncidenteSeguridad

        Function ConsultarIncidenteSeguridadPoridEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As DsIncidenteSeguridad

        Function ConsultarIncidenteSeguridadPordescripcionIncidenteAndidEstudioAmenaza(ByVal descripcionIncidente As String, _
                                                                                       ByVal idEstudioAmenaza As Integer) As DsIncidenteSeguridad

        Sub EliminarIncidenteSeguridad(ByVal id As Integer, ByVal db As IDataBase)

        ''' <summary>
        ''' Takes the same description and study-threat id parameters, and returns the same type, as
        ''' ConsultarIncidenteSeguridadPordescripcionIncidenteAndidEstudioAmenaza, so either can be
        ''' called with the same arguments.
        ''' </summary>
        Function ConsultarIncidenteSeguridadPorDescripcion(ByVal descripcionIncidente As String, ByVal idEstudioAmenaza As Integer) As Com.Alvozo.LogicaNegocio.DsIncidenteSeguridad
    End Interface

End Namespace
