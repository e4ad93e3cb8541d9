Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEstudioEscenario

        ''' <summary>
        ''' Return types are written fully qualified here, except on the last member, which uses the
        ''' imported DsEstudioEscenario name.
        ''' </summary>
        Function ConsultarEscenariosPorIdEstudioquetienenHallazgos(ByVal idEstudio As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario
        Function ConsultarEstudioEscenarioPoridEscenarioAndidEstudio(ByVal idEscenario As Integer, ByVal idEstudio As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario
        ''' <summary>
        ''' Takes a whole DsEstudioEscenario rather than an id, plus the caller's IDataBase.
        ''' </summary>
        Sub EliminarRelacionEscenarioProceso(ByVal dsEscenarioEstudio As Com.Alvozo.LogicaNegocio.DsEstudioEscenario, ByVal db As Com.Alvozo.AccesoDatos.IDataBase)
        Function InsertarEstudioEscenario(ByVal estudioEscenario As Com.Alvozo.LogicaNegocio.DsEstudioEscenario.TblEstudioEscenarioRow, ByVal db As Com.Alvozo.AccesoDatos.IDataBase) As Integer
        ''' <summary>
        ''' EliminarEstudioEscenario takes the caller's IDataBase, while
        ''' EliminarEstudioEscenarioCascada below takes only the id and no database object.
        ''' </summary>
        Sub EliminarEstudioEscenario(ByVal id As Integer, ByVal db As Com.Alvozo.AccesoDatos.IDataBase)
        Sub EliminarEstudioEscenarioCascada(ByVal idEstudioEscenario As Integer)
        ''' <summary>
        ''' TieneHallazgos is Optional with a default, so callers may pass idEstudio alone.
        ''' </summary>
        Function ConsultarEscenariosPorIdEstudio(ByVal idEstudio As Integer, Optional ByVal TieneHallazgos As String = "") As Com.Alvozo.LogicaNegocio.DsEstudioEscenario
        Function ConsultarAmenazasPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioAmenaza
        Function ConsultarAmenazasPorIdEstudioEscenarioAndValorProbabilidadAndValorImpacto(ByVal idEstudioEscenario As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioAmenaza
        Function ConsultarEstudioEscenarioPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario
        ''' <summary>
        ''' Returns an Integer count keyed by idEstudioEscenario.
        ''' </summary>
        Function ContarProteccionExistenteEnEstudioAmenazaEscenario(ByVal idEstudioEscenario As Integer) As Integer
        ''' <summary>
        ''' Receives the whole DsEstudioEscenario and no IDataBase.
        ''' </summary>
        Sub GuardarOpinionDiseñador(ByVal estudioEscenario As Com.Alvozo.LogicaNegocio.DsEstudioEscenario)
        Sub ActualizarPerfilRiesgoMonitoreoPorEscenario(ByVal datosEscenario As Com.Alvozo.LogicaNegocio.DsEstudioEscenario.TblEstudioEscenarioRow, ByVal db As Com.Alvozo.AccesoDatos.IDataBase)
        Function ConsultarPorcentajesProteccionExistenteAndRiesgoResidualMonitoreoPorEscenario(ByVal idEstudioEscenario As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario
        ''' <summary>
        ''' Returns DsHistoricoMonitoreo and takes an Integer tipoMonitoreo besides the scenario id.
        ''' </summary>
        Function ConsultarHistoricoPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer, ByVal tipoMonitoreo As Integer) As Com.Alvozo.LogicaNegocio.DsHistoricoMonitoreo
        ''' <summary>
        ''' A read that takes the caller's IDataBase, so it can run on the same database object as
        ''' the monitoring writes below.
        ''' </summary>
        Function ConsultarEscenarioEnEstudioEscenarioMonitoreo(ByVal idEstudioEscenario As Integer, ByVal idMonitoreo As Integer, ByVal db As Com.Alvozo.AccesoDatos.IDataBase) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario
        ''' <summary>
        ''' No As clause is given, so the declared result type is Object, the same type the insert
        ''' below declares explicitly.
        ''' </summary>
        Function ActualizarDatosDePeYRrPorMonitoreo(ByVal datosEscenario As Com.Alvozo.LogicaNegocio.DsEstudioEscenario.TblEstudioEscenarioRow, ByVal db As Com.Alvozo.AccesoDatos.IDataBase)
        Function InsertarDatosDePeYRrPorMonitoreo(ByVal datosEscenario As Com.Alvozo.LogicaNegocio.DsEstudioEscenario.TblEstudioEscenarioRow, ByVal db As Com.Alvozo.AccesoDatos.IDataBase) As Object
        Function ConsultarEscenariosAsociadosAreasDeMonitoreoActual(ByVal idEstudio As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario
        Function ConsultarDatosDeEscenariosDeMonitoreoActual(ByVal idEstudio As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario
        Function ReporteProteccionExistenteRiesgoResidualEscenariosDeMonitoreoActual(ByVal idEstudio As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario
        ''' <summary>
        ''' Takes two Integer ids and no IDataBase.
        ''' </summary>
        Sub ActualizarUsuarioPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer, ByVal idUsuario As Integer)
        Function ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante(ByVal idEstudio As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario
        ''' <summary>
        ''' The audit members mirror the monitoring ones above: a read by idEstudio, a read by
        ''' scenario, an update and a lookup taking an IDataBase, and an insert/update pair for
        ''' history rows.
        ''' </summary>
        Function ConsultarDatosDeEscenariosDeAuditoriaCumplControlesActual(ByVal idEstudio As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario
        Function ConsultarPorcentajesProteccionExistenteAndRiesgoResidualAuditoriaCumplControlesPorEscenario(ByVal idEstudioEscenario As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario
        Sub ActualizarPerfilRiesgoAuditoriaCumplControlesPorEscenario(ByVal datosEscenario As Com.Alvozo.LogicaNegocio.DsEstudioEscenario.TblEstudioEscenarioRow, ByVal db As Com.Alvozo.AccesoDatos.IDataBase)
        ''' <summary>
        ''' Keyed by idPlanAuditoria where the monitoring lookup is keyed by idMonitoreo; both take
        ''' the caller's IDataBase.
        ''' </summary>
        Function ConsultarEscenarioEnEstudioEscenarioAuditoria(ByVal idEstudioEscenario As Integer, ByVal idPlanAuditoria As Integer, ByVal db As Com.Alvozo.AccesoDatos.IDataBase) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario
        ''' <summary>
        ''' Unlike the monitoring pair, which is typed Object, this insert and update are Subs with
        ''' no result.
        ''' </summary>
        Sub InsertarDatosDePeYRrDeEscenarioParaHistoricoCumplControles(ByVal datosEscenario As Com.Alvozo.LogicaNegocio.DsEstudioEscenario.TblEstudioEscenarioRow, ByVal db As Com.Alvozo.AccesoDatos.IDataBase)
        Sub ActualizarDatosDePeYRrDeEscenarioParaHistoricoCumplControles(ByVal datosEscenario As Com.Alvozo.LogicaNegocio.DsEstudioEscenario.TblEstudioEscenarioRow, ByVal db As Com.Alvozo.AccesoDatos.IDataBase)
        Function ConsultarPorcentajeCumplimientoControlesPorEscenarios(ByVal idPlanAuditoria As Integer) As Com.Alvozo.LogicaNegocio.DsEstudioEscenario
        ''' <summary>
        ''' Returns DsHallazgoCumplimientoControl rather than DsEstudioEscenario.
        ''' </summary>
        Function ConsultarHallazgosCumplControlesPorEscenario(ByVal idEstudioEscenario As Integer) As Com.Alvozo.LogicaNegocio.DsHallazgoCumplimientoControl
        ''' <summary>
        ''' Takes perteneceproceso as a String alongside three Integer ids.
        ''' </summary>
        Function ConsultarEscenariosEstudios(ByVal idTipoEscenario As Integer, ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal perteneceproceso As String) As DsEstudioEscenario

    End Interface
End Namespace
