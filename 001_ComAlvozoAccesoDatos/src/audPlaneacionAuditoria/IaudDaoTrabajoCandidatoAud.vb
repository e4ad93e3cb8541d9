Imports Com.Alvozo.LogicaNegocio


Namespace audPlaneacionAuditoria

    ''' <summary>
    ''' Contract for candidate audit jobs and their audited companies, auditors and other expenses.
    ''' </summary>
    Public Interface IaudDaoTrabajoCandidatoAud

        ''' <summary>
        ''' Sector, company and year, in that order. It shares its signature with
        ''' ConsultarEmpresasAuditadasPorEntidadAndSector, ConsultarEmpresasseleccionadasporplan and
        ''' ConsultarEmpresasAuditadasPorEntidadAndSectorPriorizaparprograma, so only the name
        ''' selects the query.
        ''' </summary>
        Function ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresa
        Function ConsultarEmpresasAuditadasPorEntidadAndSector(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresa
        ''' <summary>
        ''' Takes only the company id, with no year or auditor company.
        ''' </summary>
        Function ConsultarDatosBasicosEmpresaporAuditar(ByVal idEmpresa As Integer) As DsTrabajoAudCandidato
        ''' <summary>
        ''' Returns Integer and takes no IDataBase. The last argument is the selected company.
        ''' </summary>
        Function EliminarempresasAuditoriaSeleccionados(ByVal idsector As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer, ByVal idEmpresaseleccionada As Integer) As Integer
        ''' <summary>
        ''' Candidate job id first, then year and company.
        ''' ConsultarDatosBasicosTrabajoCandidatoAuditoria takes the job id alone.
        ''' </summary>
        Function ConsultarDatosBasicosTrabajoCandidatoAuditoriaPorProceso(ByVal idTrabajoAudCandidato As Int32, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajoAudCandidato
        ''' <summary>
        ''' The internal variant also takes year and company. The one below takes only the DataSet
        ''' and IDataBase.
        ''' </summary>
        Function GuardarAuditoresPorTrabajoCandAuditoriaInternas(ByVal trabajo As DsResponsablesTrabajo, ByVal db As IDataBase, ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As Int32
        ''' <summary>
        ''' Non-internal variant, whose DataSet and IDataBase match the leading pair of the internal
        ''' one.
        ''' </summary>
        Function GuardarAuditoresPorTrabajoCandAuditoria(ByVal trabajo As DsResponsablesTrabajo, ByVal db As IDataBase) As Int32

        ''' <summary>
        ''' Takes company and year but no IDataBase. The external variant takes IDataBase but no
        ''' year or company.
        ''' </summary>
        Function GuardarOtrosGastos(ByVal trabajo As DsOtrosGastos, ByVal idEmpresa As Int32, ByVal annoFiscal As Int32) As Int32
        ''' <summary>
        ''' Returns Int32, like GuardarOtrosGastos, so both variants report through an integer.
        ''' </summary>
        Function GuardarOtrosGastosExternas(ByVal trabajo As DsOtrosGastos, ByVal db As IDataBase) As Int32
        ''' <summary>
        ''' Two job ids are involved: idtrabajo comes first and idTrabajoAuditoria last, with
        ''' company and year between them. All are integers, so a swap compiles.
        ''' </summary>
        Function EliminarTrabajosAuditoriaSeleccionados(ByVal idtrabajo As Integer, ByVal idempresa As Integer, ByVal annoFiscal As Integer, ByVal idTrabajoAuditoria As Integer) As Integer
        ''' <summary>
        ''' Takes a single typed row plus the fiscal year.
        ''' </summary>
        Function InsertarTrabajoAuditoriaSeleccionado(ByVal fila As DsTrabajosAuditoria.TblTrabajosAuditoriaRow, ByVal annofiscal As Int32) As Integer

        ''' <summary>
        ''' Keyed only by candidate job id, unlike the process variant, which also needs year and
        ''' company.
        ''' </summary>
        Function ConsultarDatosBasicosTrabajoCandidatoAuditoria(ByVal idTrabajoAudCandidato As Int32) As DsTrabajoAudCandidato
        ''' <summary>
        ''' The process variant below takes only audited company and name, with no auditor company
        ''' or year.
        ''' </summary>
        Function ConsultarTrabajoPorNombrePorNombreyEmpresaAuditada(ByVal idEmpresaAuditada As Integer, ByVal nombreTrabajo As String, ByVal idempresaAuditora As Int32, ByVal annoFiscal As Int32) As DsTrabajoAudCandidato
        Function ConsultarTrabajoPorNombrePorNombreyEmpresaAuditadaProceso(ByVal idEmpresaAuditada As Integer, ByVal nombreTrabajo As String) As DsTrabajoAudCandidato

        ''' <summary>
        ''' Takes only the DataSet and the IDataBase and returns Int32. InsertarTrabajoCanditadoAud
        ''' and ActualizarTrabajoCanditadoAud take the same two arguments but have no As clause.
        ''' </summary>
        Function GuardarTrabajoCanditadoAud(ByVal trabajo As DsTrabajoAudCandidato, ByVal db As IDataBase) As Int32
        ''' <summary>
        ''' Process variant with the same parameters and return type as GuardarTrabajoCanditadoAud;
        ''' only the name differs.
        ''' </summary>
        Function GuardarTrabajoCanditadoAudProceso(ByVal trabajo As DsTrabajoAudCandidato, ByVal db As IDataBase) As Int32
        ''' <summary>
        ''' Both basic-data saves take year before auditor company, plus the caller's IDataBase.
        ''' </summary>
        Function GuardarDatosbasicosTrabajoCandidatoAud(ByVal trabajo As DsTrabajoAudCandidato, ByVal db As IDataBase, ByVal annofiscal As Int32, ByVal idempresaAuditora As Int32) As Int32
        ''' <summary>
        ''' Identical parameter list to the non-internal save above, so a swapped call compiles.
        ''' </summary>
        Function GuardarDatosbasicosTrabajoCandidatoAudInternas(ByVal trabajo As DsTrabajoAudCandidato, ByVal db As IDataBase, ByVal annofiscal As Int32, ByVal idempresaAuditora As Int32) As Int32
        ''' <summary>
        ''' The level id is a String rather than an integer. With no ByVal keyword, VB still passes
        ''' it by value.
        ''' </summary>
        Function ConsultarCargosAuditoresPlaneacionporNivel(idNivel As String) As System.Data.DataSet
        ''' <summary>
        ''' Both parameters are optional Strings, so callers may pass none, one or both. A named
        ''' argument is needed to give only idNivel.
        ''' </summary>
        Function ConsultarNivelesAuditoresPlaneacion(Optional NumeroAuditores As String = "", Optional idNivel As String = "") As System.Data.DataSet
        ''' <summary>
        ''' Same signature as ConsultarEmpresasAuditadasPorEntidadAndSector: sector, company, year.
        ''' </summary>
        Function ConsultarEmpresasseleccionadasporplan(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresa
        Function ConsultarEmpresasAuditadasPorEntidadAndSectorPriorizaparprograma(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsEmpresa
        ''' <summary>
        ''' Takes a single typed row with no fiscal year, unlike
        ''' InsertarTrabajoAuditoriaSeleccionado.
        ''' </summary>
        Function InsertarempresaAuditoriaSeleccionada(ByVal fila As DsEmpresaAuditoria.TblEmpresaAuditoriaRow) As Integer
        ''' <summary>
        ''' Company, year and auditor company. It shares this signature with
        ''' ReporteConsultarDatosBasicosTrabajoCandidatoAuditoria below.
        ''' </summary>
        Function ReporteConsultarresponsablesTrabajoCandidatoAuditoria(ByVal idEmpresa As Integer, annoFiscal As Integer, idEmpresaAuditora As Integer) As DsTrabajoAudCandidato
        Function ReporteConsultarDatosBasicosTrabajoCandidatoAuditoria(ByVal idEmpresa As Integer, annoFiscal As Integer, idEmpresaAuditora As Integer) As DsTrabajoAudCandidato
        ''' <summary>
        ''' Four integers with sector first and audited company last. The detailed variant below has
        ''' the same signature.
        ''' </summary>
        Function ReporteConsolidaConsultarDatosBasicosTrabajoCandidatoAuditoria(idsector As Integer, annoFiscal As Integer, idEmpresaAuditora As Integer, idEmpresaAuditada As Integer) As DsTrabajoAudCandidato
        Function ReporteConsolidaConsultarDatosBasicosTrabajoCandidatoAuditoriadetallado(idsector As Integer, annoFiscal As Integer, idEmpresaAuditora As Integer, idEmpresaAuditada As Integer) As DsTrabajoAudCandidato
        ''' <summary>
        ''' Without an As clause, VB treats the return type as Object, so callers must convert the
        ''' result themselves.
        ''' </summary>
        Function InsertarTrabajoCanditadoAudProceso(trabajo As DsTrabajoAudCandidato, db As IDataBase)
        Function ActualizarTrabajoCanditadoAudProceso(trabajo As DsTrabajoAudCandidato, db As IDataBase)
        ''' <summary>
        ''' Same two-argument shape as the process insert and update pair above.
        ''' </summary>
        Function InsertarTrabajoCanditadoAud(trabajo As DsTrabajoAudCandidato, db As IDataBase)
        Function ActualizarTrabajoCanditadoAud(trabajo As DsTrabajoAudCandidato, db As IDataBase)
        ''' <summary>
        ''' Object is declared explicitly. The parameter order matches
        ''' GuardarDatosbasicosTrabajoCandidatoAudInternas, so both can receive the same arguments.
        ''' </summary>
        Function InsertarDatosBasicosTrabajoCanditadoAudInternas(trabajo As DsTrabajoAudCandidato, db As IDataBase, annofiscal As Integer, idempresaAuditora As Integer) As Object
        Function ActualizarDatosBasicosTrabajoCanditadoAudInternas(trabajo As DsTrabajoAudCandidato, db As IDataBase, annofiscal As Integer, idempresaAuditora As Integer) As Object
        ''' <summary>
        ''' Same arguments as GuardarDatosbasicosTrabajoCandidatoAud: DataSet, IDataBase, year,
        ''' auditor company.
        ''' </summary>
        Function InsertarDatosBasicosTrabajoCanditadoAud(trabajo As DsTrabajoAudCandidato, db As IDataBase, annofiscal As Integer, idempresaAuditora As Integer) As Object
        Function ActualizarDatosBasicosTrabajoCanditadoAud(trabajo As DsTrabajoAudCandidato, db As IDataBase, annofiscal As Integer, idempresaAuditora As Integer) As Object
        ''' <summary>
        ''' Year comes before company here, matching
        ''' GuardarAuditoresPorTrabajoCandAuditoriaInternas.
        ''' </summary>
        Function InsertarAuditoresPorTrabajoCandAuditoriaInternas(trabajo As DsResponsablesTrabajo, db As IDataBase, annofiscal As Integer, idEmpresa As Integer) As Object
        Function ActualizarAuditoresPorTrabajoCandAuditoriaInternas(trabajo As DsResponsablesTrabajo, db As IDataBase, annofiscal As Integer, idEmpresa As Integer) As Object
        ''' <summary>
        ''' Same DataSet and IDataBase pair as GuardarAuditoresPorTrabajoCandAuditoria.
        ''' </summary>
        Function InsertarAuditoresPorTrabajoCandAuditoria(trabajo As DsResponsablesTrabajo, db As IDataBase) As Object
        Function ActualizarAuditoresPorTrabajoCandAuditoria(trabajo As DsResponsablesTrabajo, db As IDataBase) As Object
        ''' <summary>
        ''' Company comes before year here, the reverse of the internal auditor and basic-data
        ''' methods, though it matches GuardarOtrosGastos. Both are integers, so a swap compiles.
        ''' </summary>
        Function InsertarotrosgastosPorTrabajoCandAuditoriaProceso(trabajo As DsOtrosGastos, db As IDataBase, idEmpresa As Integer, annoFiscal As Integer) As Object
        Function ActualizarotrosgastosPorTrabajoCandAuditoriaProceso(trabajo As DsOtrosGastos, db As IDataBase, idEmpresa As Integer, annoFiscal As Integer) As Object
        ''' <summary>
        ''' Takes only the DataSet and the IDataBase, matching GuardarOtrosGastosExternas.
        ''' </summary>
        Function InsertarotrosgastosPorTrabajoCandAuditoriaExternas(trabajo As DsOtrosGastos, db As IDataBase) As Object
        Function ActualizarotrosgastosPorTrabajoCandAuditoriaExternas(trabajo As DsOtrosGastos, db As IDataBase) As Object
        ''' <summary>
        ''' The return type is written as an unqualified DataSet, while the other untyped results in
        ''' this interface spell out System.Data.DataSet.
        ''' </summary>
        Function ConsultaAuditoriaVigente(idEmpresa As Integer) As DataSet
        ''' <summary>
        ''' The previous job is identified by name rather than by id, with the auditor company
        ''' before the year.
        ''' </summary>
        Function ConsultarPorcentajeAvanceAuditoriaAnterior(nombreTrabajo As String, idempresaAuditora As Integer, annoFiscal As Integer) As DataSet
    End Interface

End Namespace
