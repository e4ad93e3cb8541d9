' Declares data access for the annual audit-plan period and the lookup tables it needs: audit
' types, process positions and responsibilities. The period writes and the work write take a
' caller-supplied IDataBase, so they can run on the same database object.
Imports Com.Alvozo.LogicaNegocio

Namespace audPlaneacionAuditoria
    Public Interface IaudDaoPlanAnualAuditoria
        Function ConsultarFechaInicioAuditoria(ByVal idEmpresa As Integer) As DsPlanAnualAuditoria

        ''' <summary>
        ''' Takes only a company id and the caller's IDataBase and returns nothing. Passing it the
        ''' same IDataBase as GuardarPeriodoActualPlanAcualAuditoria keeps both writes on one
        ''' database object.
        ''' </summary>
        Sub ActualizarPeriodosAnterioresAuditoria(ByVal idEmpresa As Integer, ByVal db As IDataBase)
        Function GuardarPeriodoActualPlanAcualAuditoria(ByVal fechaAuditoria As DsPlanAnualAuditoria, ByVal db As IDataBase) As Int32
        ''' <summary>
        ''' Returns the DataTable itself rather than its dataset, as do the next two lookups.
        ''' </summary>
        Function ConsultarTipoAuditoria() As LogicaNegocio.DsTiposAuditoria.TipoAuditoriaDataTable
        Function ConsultarCargoProceso() As LogicaNegocio.DsCargoProceso.TblCargoProcesoDataTable
        Function ConsultarResponsabilidades() As LogicaNegocio.DsResponsabilidad.TblResponsabilidadDataTable
        Function ConsultarTipoAuditorias(ByVal idTipoAuditoria As Integer) As DsTiposAuditoria
        Function GuardarTrabajoAuditoria(ByVal trabajoAuditoria As DsTrabajosAuditoria, ByVal db As IDataBase) As Object
        Function ConsultarAnnoFiscal(ByVal annofiscal As Integer) As DataSet
        Function ConsultarResponsabilidadesAsignadasEnAuditorias() As DsResponsabilidad.TblResponsabilidadDataTable
    End Interface
End Namespace
