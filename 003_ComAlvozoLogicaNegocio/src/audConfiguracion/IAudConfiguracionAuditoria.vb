' Sets out the audit configuration contract. COBIT questions and criteria are read by String ids
' together with a company id, saved as whole Ds objects, and deleted by Integer id. Audit types
' follow the same save, read, delete and load pattern keyed by Integer.
Imports Com.Alvozo.Modelo
Imports Com.Alvozo.Modelo.DsConfiguracion
Namespace audConfiguracion
#Region "Administrar pregunta CobiT (Criterio, Extensión)"
    Public Interface IaudConfiguracionAuditoria
        ''' <summary>
        ''' Returns a plain DataSet rather than a specific Ds class, and takes the question and
        ''' criterion ids as String.
        ''' </summary>
        Function ConsultarPreguntaPorid(ByVal idPregunta As String, ByVal idCriterio As String, ByVal idEmpresa As Integer) As DataSet
        Sub GuardarPreguntaCobit(ByVal PreguntaCobit As DsPreguntaCobit)
        Sub EliminarPreguntaCobit(ByVal IdPregunta As Integer)
        Sub GuardarCriterioCobit(ByVal CriterioCobit As DsCriterioCobit)
        Function ConsultarCriterioCobitPorId(ByVal idEmpreas As Integer, ByVal IdCriterioCobit As String) As DsCriterioCobit
        Function ConsultarCriterioCobitPorIdEmpresa(ByVal idEmpresa As Integer, ByVal IdCriterioCobit As String) As DsCriterioCobit
        Sub EliminarCriterioCobit(ByVal IdCriterioCobit As Integer)
        Function CargarCriterioCobit(ByVal idEmpresa As Integer, ByVal idCriterioCobit As String) As DsCriterioCobit
#End Region
#Region "ADMINISTRAR TIPO AUDITORia"
        Sub GuardarTipoAuditorias(ByVal TipoAuditoria As DsTiposAuditoria)
        Function ConsultarTipoauditoriaPorId(ByVal IdTipoAuditoria As Integer) As DsTiposAuditoria
        Sub EliminarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Function CargarTipoAuditoria(ByVal IdTipoAuditoria As Integer) As DsTiposAuditoria
#End Region
    End Interface
End Namespace
