' Declares data access for audit work. It lists work by audit type, company and fiscal year for
' estimation, matrix and plan views. It also records which work is selected for the plan and
' produces reports. Most results are DsTrabajosAuditoria, while the reports and the current-audit
' lookup return untyped DataSets. None of the members takes an IDataBase.
Imports Com.Alvozo.LogicaNegocio


Namespace audPlaneacionAuditoria

    Public Interface IaudDaoTrabajoAuditoria

        ''' <summary>
        ''' Takes six Int32 ids, including a module id, and returns the historical plan dataset for
        ''' one work item.
        ''' </summary>
        Function ConsultarPriorizacionInternaporTrabajo(ByVal idCategoriariesgo As Int32, ByVal idTipoAuditoria As Int32, ByVal idEmpresa As Int32, ByVal annoFiscal As Int32, ByVal idTrabajoAuditoria As Int32, ByVal moduloplaneacion As Int32) As DsHistoricoPlan
        Function ConsultarEmpresasSeleccionadas() As DsEmpresaAuditoria
        Function ConsultarEmpresasSeleccionadasporId(ByVal idEmpresa As Int32) As DsEmpresaAuditoria
        Function ConsultarTrabajosparaestimacion(ByVal idTipoAuditoria As Int32, ByVal idEmpresa As Int32, ByVal annofiscal As Int32) As DsTrabajosAuditoria
        ''' <summary>
        ''' Here the company comes before the fiscal year, while
        ''' ConsultarTrabajosAuditoriaporIdTipoAuditoriaEstimaSeguridad reverses them. Both are
        ''' plain integers, so swapped arguments compile without any error.
        ''' </summary>
        Function ConsultarTrabajosAuditoriaPoridTipoAuditoria(ByVal TipoAuditoria As Int32, ByVal idEmpresa As Int32, ByVal AnnoFiscal As Int32) As DsTrabajosAuditoria
        Function CargarTrabajo(ByVal Trabajo As Int32) As DsTrabajosAuditoria
        Function ConsultartrabajosporIdTrabajo(ByVal idTrabajoAuditoria As Int32) As DsTrabajosAuditoria
        Function ConsultarTrabajosAuditoriaporIdTipoAuditoriaEstimaSeguridad(ByVal TipoAuditoria As Int32, ByVal annoFiscal As Int32, ByVal idEmpresa As Int32) As DsTrabajosAuditoria
        Function ReporteTabajoAuditoria(ByVal idEmpresa As Integer, ByVal AnnoFiscal As Int32) As DataSet


        Function ConsultarTrabajosAuditoriaseleccionadosparaplan(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal AnnoFiscal As Integer) As DsTrabajosAuditoria
        ''' <summary>
        ''' Takes the company, fiscal year, audit type and work id in that order and returns an
        ''' Integer.
        ''' </summary>
        Function EliminarTrabajosSeleccionados(ByVal IdEmpresa As Integer, ByVal annofiscal As Integer, ByVal idTipoAuditoria As Integer, ByVal idTrabajoAuditoria As Integer) As Integer
        ''' <summary>
        ''' The row comes with the fiscal year and the auditing-company id passed as separate
        ''' arguments.
        ''' </summary>
        Function GuardartrabajosSeleccionados(ByVal fila As DsTrabajosAuditoria.TblTrabajosAuditoriaRow, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As Integer
        Function ConsultarTrabajosparamatriz(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal AnnoFiscal As Integer) As DsTrabajosAuditoria
        Function ConsultartrabajosSeleccionados(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsTrabajosAuditoria
        Function ConsultaAuditoriaVigente(ByVal idEmpresa As Integer) As DataSet
        Function ReporteTrabajoSeleccionado(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DataSet
    End Interface

End Namespace
