' Declares access to DsMotivoIncumplimiento data and to a separate relation keyed by an
' office-motive id, which has its own insert and delete. Reads are scoped by a monitoring id
' combined with a guide id, a text value or a study-threat id. Two counting members return
' Integers, and every write takes the caller's IDataBase.
Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoMotivoIncumplimiento

        Function ConsultarMotivosPorIdGuiaAndIdMonitoreo(ByVal idGuia As Integer, ByVal idMonitoreo As Integer) As DsMotivoIncumplimiento

        ''' <summary>
        ''' Takes the same id that EliminarMotivoIncumplimiento takes and returns an Integer count
        ''' instead of rows.
        ''' </summary>
        Function ContarMotivoIncumplimientoEnOficinaMotivoIncumplimiento(ByVal id As Integer) As Integer

        Sub EliminarMotivoIncumplimiento(ByVal id As Integer, ByVal db As IDataBase)

        ''' <summary>
        ''' Has no As clause, so its return type is Object and callers must convert whatever it
        ''' returns.
        ''' </summary>
        Function InsertarRelacionOficinaMotivoIncumplimiento(ByVal fila As DsMotivoIncumplimiento.TblMotivoIncumplimientoRow, ByVal db As IDataBase)

        Sub EliminarRelacionOficinaMotivoIncumplimiento(ByVal idOficinaMotivoIncumplimiento As Integer, ByVal db As IDataBase)

        Function ConsultarMotivoIncumplimientoPoridMotivoIncumplimiento(ByVal idMotivoIncumplimiento As Integer) As DsMotivoIncumplimiento

        Function ConsultarMotivoIncumplimientoPorMotivoAndIdMonitoreo(ByVal motivo As String, ByVal idMonitoreoActual As Integer) As DsMotivoIncumplimiento

        Function GuardarMotivoIncumplimiento(ByVal motivo As DsMotivoIncumplimiento, ByVal db As IDataBase) As Integer

        Function ConsultarIncumplimientosPorAmenazaAndMonitoreo(ByVal idEstudioAmenaza As Integer, ByVal idMonitoreoActual As Integer) As DsMotivoIncumplimiento

        ''' <summary>
        ''' Also declared without a return type, so it yields Object rather than a typed
        ''' DsMotivoIncumplimiento like the other reads.
        ''' </summary>
        Function ConsultarMotivosIncumplimientoPorIDMonitoreo(ByVal idMonitoreoActual As Integer)

        ''' <summary>
        ''' Counts by a study-office id and a record id together, returning an Integer rather than
        ''' the matching rows.
        ''' </summary>
        Function ConsultarNumeroVecesPresecenciaMotivoIncEnOficina(ByVal idEstudioOficina As Integer, ByVal idMotivoIncumplimiento As Integer) As Integer

    End Interface
End Namespace
