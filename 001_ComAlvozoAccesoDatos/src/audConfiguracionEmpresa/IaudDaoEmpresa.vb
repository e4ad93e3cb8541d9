Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionEmpresa
Public Interface IaudDaoEmpresa
    Function CargarEmpresa(ByVal idEmpresa As Integer) As DsEmpresa
    ''' <summary>
    ''' Returns DsTrabajosAuditoria for a process id.
    ''' </summary>
    Function CargarProceso(ByVal idProceso As Integer) As DsTrabajosAuditoria
    Function ObtenerMetodo() As DsMetodoEvaluacion
    ''' <summary>
    ''' Filters by company and fiscal year, both Integer.
    ''' </summary>
    Function ReporteEmpresasAuditadasPorEntidad(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresaXAuditar
End Interface
End Namespace
