Imports Com.Alvozo.LogicaNegocio

Namespace PlanAuditoria
    ''' <summary>
    ''' CambiarAuditoriaActual and AbrirNuevaAuditoria both take an IDataBase, so a caller can pass
    ''' the same one to both and write the change and the new plan through one connection.
    ''' CargarAuditoriaActual takes none. tipoAuditoria is a plain Integer with no enum to bound it.
    ''' </summary>
    Public Interface IDaoAuditoria

#Region "Manejo de Auditoria"

        ''' <summary>
        ''' Función que obtiene la Auditoria Actual
        ''' </summary>
        ''' <param name="idEmpresa">Identificador de la empresa</param>
        ''' <param name="tipoAuditoria">Tipo de Auditoria que se desea cargar</param>
        ''' <returns>Dataset de PlanAuditoria</returns>
        ''' <remarks></remarks>
        Function CargarAuditoriaActual(ByVal idEmpresa As Integer, ByVal tipoAuditoria As Integer) As DsPlanAuditoria

        ''' <summary>
        ''' Procedimiento para cambiar la auditoria actual por una nueva
        ''' </summary>
        ''' <param name="idPlanAuditoria">Es el identificador del plan de auditoria activo</param>
        ''' <param name="db">Es el objeto de conexión que será usado para la transacción</param>
        ''' <remarks></remarks>
        Sub CambiarAuditoriaActual(ByVal idPlanAuditoria As Integer, ByVal db As IDataBase)

        ''' <summary>
        ''' Función que abre una nueva auditoria
        ''' </summary>
        ''' <param name="auditoriaActual">Dataset del plan de auditoria que será abierto</param>
        ''' <param name="db">Es el objeto de conexión que será usado para la transacción</param>
        ''' <returns>Identificador de la nueva auditoria</returns>
        ''' <remarks></remarks>
        Function AbrirNuevaAuditoria(ByVal auditoriaActual As DsPlanAuditoria, ByVal db As IDataBase) As Integer

#End Region

    End Interface
End Namespace
