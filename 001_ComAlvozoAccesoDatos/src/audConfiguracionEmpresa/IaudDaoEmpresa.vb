Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionEmpresa
Public Interface IaudDaoEmpresa
    Function CargarEmpresa(ByVal idEmpresa As Integer) As DsEmpresa
    ''' <summary>
    ''' Returns DsTrabajosAuditoria for a process id.
    ''' </summary>
    Function CargarProceso(ByVal idProceso As Integer) As DsTrabajosAuditoria
    ''' <summary>
    ''' Takes no arguments and returns a DsMetodoEvaluacion.
    ''' </summary>
    Function ObtenerMetodo() As DsMetodoEvaluacion
    ''' <summary>
    ''' Filters by company and fiscal year, both Integer.
    ''' </summary>
    Function ReporteEmpresasAuditadasPorEntidad(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresaXAuditar
    ''' <summary>
    ''' Takes both a name and an id, where ConsultarNombreEmpresa takes the name alone; both return
    ''' DsEmpresa.
    ''' </summary>
    Function ConsultarNombreEmpresaporNombreyId(ByVal nombreEmpresa As String, ByVal idEmpresa As Integer) As DsEmpresa
    Function ConsultarNombreEmpresa(ByVal nombreEmpresa As String) As DsEmpresa
    ''' <summary>
    ''' Takes no IDataBase and returns an Integer.
    ''' </summary>
    Function GuardarEmpresa(ByVal empresa As DsEmpresa) As Integer
    ''' <summary>
    ''' Takes the same company and fiscal-year pair as the report members but returns DsEmpresa, not
    ''' DsEmpresaXAuditar.
    ''' </summary>
    Function ConsultarEmpresasporAuditar(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresa
    ''' <summary>
    ''' Takes the owning company, the fiscal year and the selected company's id, all Integer.
    ''' </summary>
    Function EliminarEmpresasSeleccionadas(ByVal IdEmpresa As Integer, ByVal annofiscal As Integer, ByVal IdEmpresaSeleccionada As Integer) As Integer
    ''' <summary>
    ''' Takes a single TblEmpresaRow, not a whole DsEmpresa, plus the fiscal year.
    ''' </summary>
    Function GuardarEmpresasSeleccionadas(ByVal fila As DsEmpresa.TblEmpresaRow, ByVal annoFiscal As Integer) As Integer
    ''' <summary>
    ''' Same arguments and return type as ReporteEmpresasAuditadasPorEntidad.
    ''' </summary>
    Function ReporteEmpresasAuditadasPorEntidadSeleccionadas(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresaXAuditar
End Interface
End Namespace
