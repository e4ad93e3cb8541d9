Imports Com.Alvozo.LogicaNegocio

Namespace AuditoriaSGR
    ''' <summary>
    ''' Contract for reminder records and the officials alerted by each, all exchanged as
    ''' DsRecordatorioAuditoria. Members that write take an IDataBase, so a caller can group a
    ''' reminder and its alerted officials in one transaction. Reads take only ids or text.
    ''' </summary>
    Public Interface IDaoRecordatorioAuditoria

        Function ConsultarRecordatoriosAsociadosAccionMejoramientoCumplNormas(ByVal idAccionMejoramientoAuditoria As Integer) As LogicaNegocio.DsRecordatorioAuditoria
        ''' <summary>
        ''' GuardarRecordatorioParaAudCumplNormas, InsertarRecordatorio and ActualizarRecordatorio
        ''' share one signature: a dataset and an IDataBase in, an Integer out. Only the name tells
        ''' them apart.
        ''' </summary>
        Function GuardarRecordatorioParaAudCumplNormas(ByVal recordatorio As DsRecordatorioAuditoria, ByVal db As IDataBase) As Integer
        Function InsertarRecordatorio(ByVal recordatorio As DsRecordatorioAuditoria, ByVal db As IDataBase) As Integer
        Function ActualizarRecordatorio(ByVal recordatorio As DsRecordatorioAuditoria, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Links one reminder id to one official id on the caller's IDataBase. Between BeginTran
        ''' and CommitTran the link commits or rolls back with the reminder written on the same
        ''' IDataBase.
        ''' </summary>
        Sub GuardarFuncionarioAlertado(ByVal idRecordatorioAuditoria As Integer, ByVal idFuncionario As Integer, ByVal db As IDataBase)
        Function ConsultarFuncionariosAlertadosPorRecordatorioAuditoria(ByVal idRecordatorioAuditoria As Integer) As LogicaNegocio.DsRecordatorioAuditoria
        Sub EliminarFuncionarioAlertadadoEnAccionMejoramiento(ByVal idRecordatorioAuditoria As Integer, ByVal idFuncionario As Integer, ByVal db As IDataBase)
        Sub EliminarRecordatorioAudCumplNormas(ByVal idRecordatorioAuditoria As Integer, ByVal db As IDataBase)
        Function ConsultarRecordatorioAuditoriaCumplNormasPorId(ByVal idRecordatorioAuditoria As Integer) As LogicaNegocio.DsRecordatorioAuditoria
        ''' <summary>
        ''' The only lookup here keyed by content rather than by ids alone. It matches the action id
        ''' together with the alert subject and message strings.
        ''' </summary>
        Function ConsultarRecordatorioPorAccionAndAsuntoAndMensaje(ByVal idAccionMejoramientoAuditoria As Integer, ByVal asuntoAlerta As String, ByVal mensajeAlerta As String) As LogicaNegocio.DsRecordatorioAuditoria
        ''' <summary>
        ''' Returns a dataset, not a Boolean, so the caller decides whether the reminder and
        ''' official are linked from the rows it holds.
        ''' </summary>
        Function ConsultarExistenciaRelacionRecordatorioFuncionarioParaCumplNormas(ByVal idRecordatorioAuditoria As Integer, ByVal idFuncionario As Integer) As DsRecordatorioAuditoria

    End Interface
End Namespace
