' Declares access to DsMonitoreo sets by study, monitoring id or company, plus an insert returning
' an Integer, a state update and a per-study delete; of these, only AbrirNuevoMonitoreo takes the
' caller's IDataBase.
Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoMonitoreoRiesgos
        Function CargarMonitoreoActual(ByVal idEstudio As Integer) As DsMonitoreo
        Function AbrirNuevoMonitoreo(ByVal monitoreoActual As DsMonitoreo, ByVal db As IDataBase) As Integer
        Function ConsultarMonitoreoPorIdMonitoreo(ByVal idMonitoreo As Integer) As DsMonitoreo
        Sub ActualizarEstadoMonitoreoPorIdMonitoreo(ByVal idMonitoreo As Integer, ByVal estadoMonitoreo As Integer)
        Function ConsultarFechasUltimosMonitoreosDeRiesgoPorEmpresa(ByVal IdEmpresa As Integer) As DsMonitoreo
        Sub EliminarValoresPEParaNuevoMonitoreo(ByVal idEstudio As Integer)
    End Interface
End Namespace
