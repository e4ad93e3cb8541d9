' Declares data access for risk-factor answers and weights at two levels. Audited entities use
' DsFactorRiesgoEntidadAuditada. Audit work on processes uses DsFactorRiesgoProcesoAuditado and
' DsFactorRiesgoCategoriaProceso. Queries are scoped by fiscal year and a company id, though the
' parameter names and their order shift between members. Answer saves and deletes take a row plus
' a caller-supplied IDataBase, so several of them can run against one database object. Aggregate
' results come back as an Int32 or a Decimal.
Imports Com.Alvozo.LogicaNegocio


Namespace audPlaneacionAuditoria

    Public Interface IaudDaoFactorRiesgoEntidadAuditada

        ''' <summary>
        ''' Returns the category-process dataset rather than the process-audited one used by the
        ''' neighbouring queries.
        ''' </summary>
        Function ConsultarFactoresRiesgoProcesoPesoUnidad(ByVal idTipoAuditoria As Int32, ByVal idProceso As Int32, ByVal idFactor As Int32, ByVal annoFiscal As Integer, ByVal empresa As Integer) As DsFactorRiesgoCategoriaProceso
        Function ConsultarFactoresRiesgoProcesoPeso(ByVal idTipoAuditoria As Int32, ByVal idTrabajo As Int32, ByVal annoFiscal As Integer, ByVal idempresa As Int32) As DsFactorRiesgoProcesoAuditado
        Function ConsultarFactoresRiesgoporTipoAuditoriaInterna(ByVal idTipoAuditoria As Int32, ByVal idEmpresa As Int32, ByVal annoFiscal As Int32) As DsFactorRiesgoProcesoAuditado
        ''' <summary>
        ''' Has the same signature as ConsultarFactoresRiesgoporTipoAuditoriaInterna, so callers can
        ''' only tell the two apart by name.
        ''' </summary>
        Function ConsultarFactoresRiesgoporTipoAuditoriaInternasinX(ByVal idTipoAuditoria As Int32, ByVal idEmpresa As Int32, ByVal annoFiscal As Int32) As DsFactorRiesgoProcesoAuditado
        ''' <summary>
        ''' Unlike the matching save, it takes the work id as its own argument, separate from the
        ''' row.
        ''' </summary>
        Sub EliminarRespuestaSeleccionadaPorFactorProceso(ByVal dsGuiaRespuesta As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow, ByVal idTrabajoAuditoria As Int32, ByVal db As IDataBase, ByVal idEmpresa As Integer, ByVal annoFiscal As Int32)
        ''' <summary>
        ''' Takes an Integer answer weight alongside the row, and puts the company before the fiscal
        ''' year.
        ''' </summary>
        Sub GuardarRespuestaSeleccionadaPorFactorInternas(ByVal dsGuiaRespuesta As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow, ByVal db As IDataBase, ByVal idEmpresa As Integer, ByVal annofiscal As Integer, ByVal pesoRespuestas As Integer)
        ''' <summary>
        ''' Takes the fiscal year before the company, the opposite order from the save and the
        ''' delete above.
        ''' </summary>
        Function ConsultarRespuestasSeleccionadasPorFactorInternas(ByVal idFactorRiesgoProceso As Int32, ByVal idTrabajoAuditoria As Int32, ByVal db As IDataBase, ByVal annofiscal As Int32, ByVal idempresa As Int32) As DsFactorRiesgoProcesoAuditado
        Function ConsultarRespuestaFactorRiesgoProceso(ByVal idFactorRiesgo As Int32, ByVal idTipoAuditoria As Int32, ByVal idEmpresa As Int32, ByVal idProceso As Int32, ByVal annoFiscal As Int32) As DsFactorRiesgoProcesoAuditado
        ''' <summary>
        ''' This existence check and the save below both return an Int32 and take the same four ids,
        ''' with the audited company first.
        ''' </summary>
        Function ConsultarExistenciaRelacionFactorEmpresaAuditada(ByVal idEmpresaAuditada As Integer, ByVal idFactorRiesgo As Integer, ByVal annofiscal As Int32, ByVal idEmpresaAuditora As Int32) As Int32
        Function GuardarRelacionFactorEmpresaAuditada(ByVal idEmpresa As Integer, ByVal idFactorRiesgo As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Int32) As Int32
        Function ConsultarFactoresRiesgoTipoAuditoria(ByVal idTipoAuditoria As Int32, ByVal annoFiscal As Int32, ByVal idempresaAuditora As Int32) As DsFactorRiesgoProcesoAuditado
        Function ConsultarFactoresRiesgoEnFactorRiesgoEntidadAuditada(ByVal idEmpresaAuditada As Int32, ByVal idSector As Int32, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DsFactorRiesgoEntidadAuditada
        Function ConsultarRespuestaFactorRiesgoAndEmpresaAuditora(ByVal idFactorRiesgo As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Int32) As DsFactorRiesgoEntidadAuditada
        Function ConsultarRespuestasSeleccionadasPorFactorAndEntidadAuditada(ByVal idFactorRiesgoEntidad As Integer, ByVal anoFiscal As Integer, ByVal idEmpresa As Int32) As DsFactorRiesgoEntidadAuditada
        ''' <summary>
        ''' Takes the whole dataset rather than a row, takes no IDataBase, and returns an Integer.
        ''' </summary>
        Function GuardarPesoObtenidoPorFactorEnEntidadAuditada(ByVal dsGuiaRespuesta As DsFactorRiesgoEntidadAuditada, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Int32) As Integer
        ''' <summary>
        ''' The entity-level save takes no auditing-company id, while the delete below does; both
        ''' take a caller-supplied IDataBase.
        ''' </summary>
        Sub GuardarRespuestaSeleccionadaPorFactor(ByVal dsGuiaRespuesta As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow, ByVal db As IDataBase, ByVal annoFiscal As Integer)
        Sub EliminarRespuestaSeleccionadaPorFactor(ByVal dsGuiaRespuesta As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow, ByVal db As IDataBase, ByVal annoFiscal As Integer, ByVal idempresaAuditora As Int32)
        Function ConsultarRespuestasSeleccionadasPorFactorRiesgoAndEntidadAuditora(ByVal idFactorRiesgo As Integer, ByVal idEmpresaAuditada As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Int32) As DsFactorRiesgoEntidadAuditada
        Function ConsultarRespuestasSeleccionadasPorFactorRiesgoAndProcesoAuditado(ByVal idFactorRiesgo As Integer, ByVal idProceso As Int32, ByVal idEmpresa As Int32, ByVal annofiscal As Int32) As DsFactorRiesgoProcesoAuditado
        ''' <summary>
        ''' Returns a single Decimal for one audited entity rather than a dataset.
        ''' </summary>
        Function ConsultarSumatoriaPesoFactoresPorEntidadAuditada(ByVal idEmpresa As Int32, ByVal annofiscal As Int32, ByVal idEmpresaAuditora As Int32) As Decimal
        ''' <summary>
        ''' Returns an untyped DataSet, unlike the typed results used elsewhere in this interface.
        ''' </summary>
        Function RespuestasProcesoCuestionario(ByVal idFactorRiesgoProceso As Integer, ByVal idTrabajoauditoria As Integer, ByVal annofiscal As Integer, ByVal idempresa As Integer) As DataSet
    End Interface
End Namespace
