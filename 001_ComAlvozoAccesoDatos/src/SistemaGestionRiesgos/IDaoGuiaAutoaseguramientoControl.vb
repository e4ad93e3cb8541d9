' Declares the data contract for DsGuiaAutoaseguramientoControl rows, keyed by study-office id,
' monitoring id, study-threat id, guide id or study id, along with two lookups that return other
' typed sets, DsEstudioAmenazaOficina and DsEstudioAreaControl; both save members take one typed
' row plus the caller's IDataBase and return an Integer.
Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoGuiaAutoaseguramientoControl
        Function GuardarFilaGuiaAutoaseguramiento(ByVal fila As DsGuiaAutoaseguramientoControl.TblGuiaAutoaseguramientoControlRow, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Needs both the study-office id and a monitoring id, so the same office can produce
        ''' different results for different monitoring ids.
        ''' </summary>
        Function ConsultarGuiaPorIdOficina(ByVal idEstudioOficina As Integer, ByVal idMonitoreoActual As Integer) As DsGuiaAutoaseguramientoControl
        Function ConsultarAmenazasDeGuiaPorIdEstudioOficina(ByVal idEstudioOficina As Integer) As DsEstudioAmenazaOficina
        Function ConsultarControlesDeGuiaPorIdEstudioOficinaAndIdEstudioAmenaza(ByVal idEstudioOficina As Integer, ByVal idEstudioAmenaza As Integer) As DsGuiaAutoaseguramientoControl
        Function GuardarEvaluacionMonitoreoCumplimientoPorAmenaza(ByVal filaGuiaAutoaseguramiento As DsGuiaAutoaseguramientoControl.TblGuiaAutoaseguramientoControlRow, ByVal db As IDataBase) As Integer
        Function ConsultarFilaGuiaPoridGuia(ByVal idGuia As Integer) As DsGuiaAutoaseguramientoControl
        ''' <summary>
        ''' Has the same signature and return type as GenerarGuiasAutoaseguramientoDiligenciada, so
        ''' a caller tells the two apart only by which member it calls.
        ''' </summary>
        Function GenerarGuiasAutoaseguramientoSinResponder(ByVal idEstudio As Integer) As DsGuiaAutoaseguramientoControl
        Function ConsultarCargoSupervisorYEjecutorPorIdEstudioAreaAndIdEstudioControl(ByVal idEstudioArea As Integer, ByVal idEstudioControl As Integer) As DsEstudioAreaControl
        Function GenerarGuiasAutoaseguramientoDiligenciada(ByVal idEstudio As Integer) As DsGuiaAutoaseguramientoControl
    End Interface
End Namespace
