' Declares data access for follow-ups on audit work, in two families. The internal family uses
' DsSeguimiento. The external family uses DsSeguimientoExternas and adds an auditing-company id.
' Reports return either a dataset or an Integer count, and saves return an Integer. None of the
' members takes an IDataBase.
Imports Com.Alvozo.LogicaNegocio


Namespace audPlaneacionAuditoria


    Public Interface IaudDaoSeguimiento


        Function ConsultarSeguimientosExternas(ByVal idempresa As Integer, ByVal idEmpresaAuditora As Integer, ByVal annoFiscal As Integer) As DsSeguimientoExternas
        ''' <summary>
        ''' Here the auditing-company id is a String, while every other member types it as an
        ''' Integer.
        ''' </summary>
        Function ConsultarSeguimientosExternasporidTrabajo(ByVal idempresa As Integer, ByVal idTrabajo As Integer, ByVal idEmpresaAuditora As String, ByVal annoFiscal As Integer) As DsSeguimientoExternas
        Function reportecantidadTrabajoAuditoria(ByVal idempresa As Integer, ByVal annoFiscal As Integer) As DsSeguimiento
        Function reportecantidadTrabajoAuditoriaExternas(ByVal idEmpresaAuditada As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As DsSeguimientoExternas
        ''' <summary>
        ''' The work id is an optional String that defaults to an empty string, so callers may omit
        ''' it. The external variant below takes no audited-company id.
        ''' </summary>
        Function ReporteEstadoSeguimientos(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, Optional ByVal idTrabajo As String = "") As DsSeguimiento
        Function ReporteEstadoSeguimientosExternas(ByVal annofiscal As Integer, ByVal idEmpresaAuditora As Integer, Optional ByVal idTrabajo As String = "") As DsSeguimientoExternas
        Function GuardarSeguimiento(ByVal seguimiento As DsSeguimiento, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Integer
        Function GuardarSeguimientoExternas(ByVal seguimiento As DsSeguimientoExternas, ByVal idEmpresaAuditora As Integer, ByVal annoFiscal As Integer) As Integer
        ''' <summary>
        ''' The external total takes the audited company last, while
        ''' reportecantidadTrabajoAuditoriaExternas takes it first.
        ''' </summary>
        Function reporteTotalcantidadTrabajoAuditoriaexternas(ByVal idempresa As Integer, ByVal annoFiscal As Integer, ByVal idempresaauditada As Integer) As Integer
        Function reporteTotalcantidadTrabajoAuditoriainternas(ByVal idempresa As Integer, ByVal annoFiscal As Integer) As Integer
        Function ConsultarSeguimientos(ByVal idTrabajo As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As LogicaNegocio.DsSeguimiento
    End Interface


End Namespace
