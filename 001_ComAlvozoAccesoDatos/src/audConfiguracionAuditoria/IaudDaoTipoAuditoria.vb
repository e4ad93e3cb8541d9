Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionAuditoria
Public Interface IaudDaoTipoAuditoria
    Function ConsultarTipoAuditoriaPorid(ByVal idTipoAuditoria As Integer) As DsTiposAuditoria
    ''' <summary>
    ''' Save and delete take the caller's IDataBase; the lookup does not.
    ''' </summary>
    Function GuardarTipoAuditorias(ByVal TipoAuditoria As DsTiposAuditoria, ByVal db As IDataBase) As Int32
    Sub EliminarTipoAuditoria(ByVal IdTipoAuditoria As Integer, ByVal db As IDataBase)

    ''' <summary>
    ''' Filters by an Integer company and fiscal year, and returns the same DsTiposAuditoria type as
    ''' ConsultarTipoAuditoriaPorid.
    ''' </summary>
    Function ConsultarTipoAuditoriaPlaneacionInternas(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Com.Alvozo.LogicaNegocio.DsTiposAuditoria
    Function ConsultarTipoAuditoriadelIdTipoEstudio(ByVal idTipoEstudio As Integer) As Com.Alvozo.LogicaNegocio.DsTiposAuditoria
    ''' <summary>
    ''' The audit-type id is a String here, while ConsultarTipoAuditoriaPorid takes an Integer; the
    ''' result is an untyped DataSet.
    ''' </summary>
    Function ListarTipoAuditoriaSinSeguimiento(ByVal idTipoAuditoria As String) As DataSet
    ''' <summary>
    ''' Takes an Integer company and study and returns an untyped DataSet.
    ''' </summary>
    Function NombreAuditoriaPorEstudio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet
End Interface
End Namespace
