Imports Com.Alvozo.LogicaNegocio


Namespace audPlaneacionAuditoria

    ''' <summary>
    ''' Contract for the exposure-to-risk history per factor and per audited entity. Most entries
    ''' are scoped by annual plan id rather than by fiscal year.
    ''' </summary>
    Public Interface IaudDaoHistoricoExpoARiesgosFactor


        ''' <summary>
        ''' Scoped by fiscal year rather than by annual plan id. The job id and audit type come
        ''' first and the auditor company comes last. It shares its result type,
        ''' DsResultadosExpoRiesgos, with the category variant below.
        ''' </summary>
        Function ConsultarResultadosExpoARiesgosFactor(ByVal idTrabajoAuditoria As Int32, ByVal idTipoAuditoria As Int32, ByVal annofiscal As Int32, ByVal empresa As Int32) As DsResultadosExpoRiesgos
        ''' <summary>
        ''' Same four Int32 arguments, in the same order, as ConsultarResultadosExpoARiesgosFactor,
        ''' and the same result type. Only the method name decides which query a caller gets, so
        ''' arguments can be passed unchanged when switching between the two.
        ''' </summary>
        Function ConsultarResultadosExpoARiesgosCategoria(ByVal idTrabajoAuditoria As Int32, ByVal idTipoAuditoria As Int32, ByVal annofiscal As Int32, ByVal empresa As Int32) As DsResultadosExpoRiesgos
        ''' <summary>
        ''' Takes the DataSet to check and returns a DsHistoricoExpoARiesgosFactor instead of a
        ''' flag.
        ''' </summary>
        Function ConsultarExistenciaHistoricoFactorExpoARiesgoPorFactor(ByVal expoRiesgo As DsHistoricoExpoARiesgosFactor, ByVal db As IDataBase, ByVal idempresaAuditora As Int32) As DsHistoricoExpoARiesgosFactor
        ''' <summary>
        ''' Shares its parameter list with the existence check above but returns an Integer instead
        ''' of a DataSet. The same DataSet, db object and auditor company can be passed straight
        ''' through after the check.
        ''' </summary>
        Function GuardarExpoARiesgoPorFactorEnHistorico(ByVal expoRiesgo As DsHistoricoExpoARiesgosFactor, ByVal db As IDataBase, ByVal idempresaAuditora As Int32) As Integer
        ''' <summary>
        ''' Plan-scoped sum keyed by audited company, plan and auditor company. It takes no
        ''' IDataBase, unlike the save and check methods around it.
        ''' </summary>
        Function ConsultarSumatoriaDeImpactosDeFactoresPorEntidadAuditada(ByVal idEmpresaAuditada As Integer, ByVal idPlanAnualAuditoria As Integer, ByVal idempresaAuditora As Int32) As Decimal
        ''' <summary>
        ''' Unlike GuardarExpoARiesgoPorFactorEnHistorico, this takes no auditor-company parameter,
        ''' only the factor DataSet and the caller's IDataBase.
        ''' </summary>
        Function GuardarPorcentajeObtenidoPorFactor(ByVal expoRiesgo As DsHistoricoExpoARiesgosFactor, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Audited company comes before plan id, then the IDataBase, then the auditor company. The
        ''' report variant further down takes the same three ids without an IDataBase.
        ''' </summary>
        Function ConsultarPonderacionFactoresDesc(ByVal idEmpresa As Integer, ByVal idPlanAnualAuditoria As Integer, ByVal db As IDataBase, ByVal idEmpresaAuditora As Int32) As DsHistoricoExpoARiesgosFactor
        ''' <summary>
        ''' Writes one ranking, keyed by history id. The ranking is an Integer, not a Decimal.
        ''' </summary>
        Function GuardarRankingObtenidoPorFactor(ByVal idHistoricoExpoRiesgoFactor As Integer, ByVal ranking As Integer, ByVal db As IDataBase) As Integer
        ''' <summary>
        ''' Takes no auditor-company parameter, unlike the other plan-scoped sums here.
        ''' </summary>
        Function ConsultarSumatoriaDeImpactosDeEntidadesAuditadas(ByVal idEmpresa As Integer, ByVal idSector As Integer, ByVal idPlanAnualAuditoria As Integer) As Decimal
        ''' <summary>
        ''' Entity-level counterpart of the factor existence check. It returns
        ''' DsHistoricoExpoARiesgos rather than the factor DataSet and places the IDataBase between
        ''' the plan and the auditor company.
        ''' </summary>
        Function ConsultarExistenciaHistoricoExpoARiesgoPorEntidadAuditada(ByVal idEmpresa As Integer, ByVal idPlanAnualAuditoria As Integer, ByVal db As IDataBase, ByVal idEmpresaauditora As Integer) As DsHistoricoExpoARiesgos
        ''' <summary>
        ''' Takes the entity DataSet plus the same trailing IDataBase and auditor-company pair as
        ''' the existence check above, so both calls can share those arguments.
        ''' </summary>
        Function GuardarHistoricoExpoRiesgoPorEntidadAuditada(ByVal expoRiesgoEntidad As DsHistoricoExpoARiesgos, ByVal db As IDataBase, ByVal idEmpresaauditora As Integer) As Integer
        ''' <summary>
        ''' Sector comes first, before company and plan, whereas
        ''' ConsultarSumatoriaDeImpactosDeEntidadesAuditadas puts company before sector. All three
        ''' are integers, so a misordered call still compiles.
        ''' </summary>
        Function ConsultarPriorizacionEntidadesSegunExpoRiesgos(ByVal idSector As Int32, ByVal idEmpresa As Int32, ByVal idPlanAnualAuditoria As Int32) As DsHistoricoExpoARiesgos
        ''' <summary>
        ''' The factor id sits between audited company and plan, while the three Obtener lookups put
        ''' the factor first. Every argument is an integer, so the compiler cannot catch a mix-up.
        ''' </summary>
        Function ConsultarPesoObtenidoPorFactorEnPlanActual(ByVal idEmpresa As Integer, ByVal idFactorRiesgo As Integer, ByVal idPlanAnualAuditoria As Integer, ByVal idEmpresaAuditora As Int32) As Decimal
        ''' <summary>
        ''' These three lookups share the same arguments in the same order: factor, audited company,
        ''' plan, auditor company. They return weight (Decimal), ranking (Int32) and impacts
        ''' (Decimal).
        ''' </summary>
        Function ObtenerPonderacionFactorPorExpoARiesgo(ByVal idFactorRiesgo As Int32, ByVal idEmpresa As Int32, ByVal idPlanAnualAuditoria As Int32, ByVal idEmpresaAuditora As Int32) As Decimal
        ''' <summary>
        ''' Returns Int32, matching the Integer ranking written by GuardarRankingObtenidoPorFactor.
        ''' </summary>
        Function ObtenerRankingFactorPorExpoARiesgo(ByVal idFactorRiesgo As Int32, ByVal idEmpresa As Int32, ByVal idPlanAnualAuditoria As Int32, ByVal idEmpresaAuditora As Int32) As Int32
        ''' <summary>
        ''' Same ids as ConsultarPonderacionFactoresDesc, in the same order, but without an
        ''' IDataBase argument.
        ''' </summary>
        Function ConsultarPonderacionFactoresDescParaReporte(ByVal IdEmpresa As Int32, ByVal IdPlanAnualAuditoria As Int32, ByVal idEmpresaAuditora As Int32) As DsHistoricoExpoARiesgosFactor
        Function ObtenerImpactosFactorPorExpoARiesgo(ByVal idFactorRiesgo As Int32, ByVal idEmpresa As Int32, ByVal idPlanAnualAuditoria As Int32, ByVal idEmpresaAuditora As Int32) As Decimal
        ''' <summary>
        ''' Scoped by fiscal year and returns an untyped System.Data.DataSet, so callers read
        ''' columns by name instead of through a typed table.
        ''' </summary>
        Function ConsultarPriorizacionporEmpresaExternas(ByVal idEmpresaAuditada As Integer, ByVal idEmpresaAuditora As Integer, ByVal idSector As Integer, ByVal AnnoFiscal As Integer) As System.Data.DataSet
        ''' <summary>
        ''' Same shape as the company variant above, with a risk category id in the first position
        ''' instead of an audited company.
        ''' </summary>
        Function ConsultarPriorizacionporCategoriaExternas(ByVal idCategoriaRiesgo As Integer, ByVal idEmpresaAuditora As Integer, ByVal idSector As Integer, ByVal AnnoFiscal As Integer) As System.Data.DataSet
        ''' <summary>
        ''' Year comes first here, then category, company to audit, sector and auditor company, all
        ''' integers.
        ''' </summary>
        Function ConsultarValoresMatrizPlanAnualporEmpresa(ByVal annoFiscal As Integer, ByVal idCategoria As Integer, ByVal idEmpresaporAuditar As Integer, ByVal idSector As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoPlan
        ''' <summary>
        ''' Drops the category and the audited company and keeps year, sector and auditor company.
        ''' </summary>
        Function reporteConsultarValoresMatrizPlanAnualporEmpresa(ByVal annoFiscal As Integer, ByVal idSector As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoPlan
        ''' <summary>
        ''' Audit type precedes year. SeleccionDeTrabajosporPrioridad below has the identical
        ''' argument list and result type.
        ''' </summary>
        Function reporteConsultarValoresMatrizPlanAnualporTrabajo(ByVal idTipoAuditoria As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoPlan
        Function SeleccionDeTrabajosporPrioridad(ByVal idTipoAuditoria As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoPlan
        ''' <summary>
        ''' This method and the specific-matrix variant below have identical signatures, so only the
        ''' name selects the query.
        ''' </summary>
        Function reporteConsultarValoresMatrizPlanAnualporTrabajoycategoria(ByVal idTipoAuditoria As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idTrabajoAuditoria As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoPlan
        Function reporteConsultarValoresMatrizEspecificoPlanAnualporcategoriaRiesgo(ByVal idTipoAuditoria As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idTrabajoAuditoria As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoPlan
        ''' <summary>
        ''' Five integers with the auditor company before the audited company, the reverse of
        ''' ConsultarPriorizacionporEmpresaExternas.
        ''' </summary>
        Function reporteExpoRiesgosporEmpresa(ByVal annoFiscal As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idSector As Integer, ByVal idEmpresaAuditora As Integer, ByVal idEmpresa As Integer) As DsHistoricoPlan
        ''' <summary>
        ''' Same leading year, category, sector and auditor-company order as
        ''' reporteExpoRiesgosporEmpresa, without the audited company.
        ''' </summary>
        Function reporteConsultarValoresMatrizPlanAnualporEmpresaycategoria(ByVal annoFiscal As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idSector As Integer, ByVal idEmpresaAuditora As Integer) As DsHistoricoPlan
        ''' <summary>
        ''' The job id is a String here, while every other job id in this interface is an integer.
        ''' The result is an untyped DataSet.
        ''' </summary>
        Function MatrizPlanAnual(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, ByVal idTrabajo As String) As System.Data.DataSet
    End Interface

End Namespace
