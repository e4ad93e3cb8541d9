Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Agents linked to a study threat and, beneath them, segments. Both levels follow the same
    ''' pattern of count, insert, delete and lookup as the asset links.
    ''' </summary>
    Public Interface IDaoEstudioAmenazaAgente

        Function ContarIdEstudioAmenazaEnEstudioAmenazaAgente(ByVal idEstudioAmenaza As Integer) As Integer
        ''' <summary>
        ''' Insert takes one typed row and returns an Integer. Delete takes the link id. Both run on
        ''' the caller's IDataBase.
        ''' </summary>
        Function InsertarEstudioAmenazaAgente(ByVal fila As DsEstudioAmenazaAgente.TblEstudioAmenazaAgenteRow, ByVal db As IDataBase) As Integer
        Sub EliminarEstudioAmenazaAgente(ByVal idEstudioAmenazaAgente As Integer, ByVal db As IDataBase)
        Function ConsultarAgentesAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer) As DsEstudioAmenazaAgente
        ''' <summary>
        ''' Search variants add an agent id or a description String to the threat and company pair.
        ''' </summary>
        Function ConsultarAgentesAmenazaParaBusquedaPorIdAgente(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idAgente As Integer) As DsEstudioAmenazaAgente
        Function ConsultarAgentesAmenazaParaBusquedaPorDescripcion(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal descripcionAgente As String) As DsEstudioAmenazaAgente
        ''' <summary>
        ''' Segments are read per threat and agent, so a segment lookup always needs an agent id.
        ''' The segment insert and delete below mirror the agent ones with their own row type.
        ''' </summary>
        Function ConsultarSegmentosAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idAgente As Integer) As DsEstudioAmenazaSegmento
        Function InsertarEstudioAmenazaSegmento(ByVal fila As DsEstudioAmenazaSegmento.TblEstudioAmenazaSegmentoRow, ByVal db As IDataBase) As Integer
        Sub EliminarEstudioAmenazaSegmento(ByVal idEstudioAmenazaSegmento As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
