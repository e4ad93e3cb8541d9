' Declares one read that returns the DsAuditoria set for a company id.
Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionEmpresa
Public Interface IaudDaoAuditoria
    Function ConsultarAuditoriasPorEntidadAuditada(ByVal idEmpresa As Integer) As DsAuditoria
End Interface
End Namespace
