Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Contract for the risk categories chosen in a study (DsEstudioCategoria), their threats
    ''' (DsEstudioAmenaza), impact ranges and compliance-audit figures. Members that take an
    ''' IDataBase run on the caller's connection and any open transaction. Members without one
    ''' cannot be handed that transaction.
    ''' </summary>
    Public Interface IDaoCategoriaRiesgoEstudio

        ''' <summary>
        ''' Besides the company id, it takes a study id and an IDataBase, so the read can run inside
        ''' the caller's transaction.
        ''' </summary>
        Function ConsultarCategoriaRiesgoPoridEmpresa(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal db As AccesoDatos.IDataBase) As LogicaNegocio.DsEstudioCategoria
        Function ConsultarAmenazasSeleccionadasPoridEstudioCategoriaRiesgo(ByVal idEstudioCategoria As Integer, ByVal idEstudio As Integer, ByVal db As AccesoDatos.IDataBase) As LogicaNegocio.DsEstudioAmenaza
        ''' <summary>
        ''' Takes no IDataBase, unlike the two threat reads beside it, so it cannot see writes the
        ''' caller has not yet committed.
        ''' </summary>
        Function ConsultarAmenazasAsignadasEnMasdeUnaCategoria(ByVal idEstudio As Integer, ByVal idEstudioCategoria As Integer) As DsEstudioAmenaza
        Function ConsultarAmenazasSeleccionadasPoridEstudioCategoriaRiesgoUnicamente(ByVal idEstudioCategoria As Integer, ByVal idEstudio As Integer, ByVal db As AccesoDatos.IDataBase) As DsEstudioAmenaza
        Sub EliminarEstudioCategoria(ByVal id As Integer, ByVal db As AccesoDatos.IDataBase)
        ''' <summary>
        ''' Takes a single typed TblEstudioCategoriaRow rather than a whole dataset, and returns an
        ''' Integer.
        ''' </summary>
        Function InsertarEstudioCategoria(ByVal estudioCategoria As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow, ByVal db As AccesoDatos.IDataBase) As Integer
        Function ConsultarCategoriaRiesgoPorIdEstudio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria
        Function ReporteConsultarCategoriaRiesgoPorIdEstudio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria
        ''' <summary>
        ''' Returns an untyped DataSet, so its columns are not checked at compile time.
        ''' </summary>
        Function ConsultarCategoriaRiesgoSeleccionado(ByVal idEstudio As Integer) As DataSet
        Sub ActualizarEstudioCategoriaEliminacion(ByVal fila As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow, ByVal db As AccesoDatos.IDataBase)
        ''' <summary>
        ''' Declared without an As clause, so it returns Object; a caller that needs a number must
        ''' convert the result.
        ''' </summary>
        Function ActualizarEstudioCategoria(ByVal fila As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow, ByVal db As AccesoDatos.IDataBase)
        ''' <summary>
        ''' This member and AsignarPosicion write an Integer to one category without an IDataBase,
        ''' so they cannot join a transaction the caller holds. A fractional average must be turned
        ''' into an Integer before the call.
        ''' </summary>
        Sub ColocarPromedioImpacto(ByVal idEstudioCategoria As Integer, ByVal promedioImpacto As Integer)
        Sub AsignarPosicion(ByVal idEstudioCategoria As Integer, ByVal posicionCategoria As Integer)
        Function ConsultarCategoriaRiesgoPorIdEstudioOrdenadoPorPromedio(ByVal idEstudio As Integer) As DsEstudioCategoria
        Function ConsultarCategoriaRiesgoOrdenadoPorPromedioPuntaje(ByVal idEstudio As Integer) As DsEstudioCategoria
        Function ConsultarCategoriasCriticasPorEstudio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria
        ''' <summary>
        ''' Same study id as the member above, plus an IDataBase, for reads that must see the
        ''' caller's uncommitted writes.
        ''' </summary>
        Function ConsultarCategoriasCriticasPorEstudioConDB(ByVal idEstudio As Integer, ByVal db As IDataBase) As LogicaNegocio.DsEstudioCategoria
        Function ConsultarAmenazasPorIdEstudioCategoria(ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultarEstudioCategoriaPorIdEstudioCategoria(ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsEstudioCategoria
        ''' <summary>
        ''' Runs on the caller's IDataBase, so it can set a category's range id in the same
        ''' transaction as InsertarRangoImpacto below.
        ''' </summary>
        Sub ActualizarConIdRangoImpactoUnEstudioCategoria(ByVal idEstudioCategoria As Integer, ByVal idRangoImpacto As Integer, ByVal db As IDataBase)
        Function ConsultarRangoImpactoDeCategoriasPorEstudio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria
        Function ConsultarPosicionPorImpactoDeCategoriasPorEstudio(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria
        Function ConsultarCategoriasAsociadasAAreasDeMonitoreoActual(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria
        Function ConsultarDatosCategoriasDeMonitoreoActual(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria
        Function ReporteProteccionExistenteRiesgoResidualCategoriasDeMonitoreoActual(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria
        Function ConsultaRangosDeEvaluacion(ByVal idEstudio As Integer) As DsDelphy
        ''' <summary>
        ''' Writes a user id for one category with no IDataBase.
        ''' </summary>
        Sub ActualizacionDeUsuarioPorIdEstudioCategoria(ByVal idEstudioCategoria As Integer, ByVal idUsuario As Integer)
        Function ConsultarPosicionPorImpactoDeCategoriasPorEstudioPorChurman(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria
        Function ConsultarCategoriasParaSeleccionDeCriticasSinPriorizacion(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria
        ''' <summary>
        ''' idEmpresa is a String here, while every other company id in these contracts is an
        ''' Integer. The year and idTrabajo narrow the lookup together with the study id.
        ''' </summary>
        Function ConsultarCategoriaPriorizadaEnPlaneacion(ByVal idEmpresa As String, ByVal ano As Integer, ByVal idTrabajo As Integer, ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria
        Function ConsultarCategoriasCriticasPorEstudioQuepasanDeEtapaTresEnAdelante(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria
        Function ConsultarCategoriasCriticasPorEstudioConAmenazasSeleccionadas(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria
        Function ConsultarDatosCategoriasPertenecientesAuditoriaCumplControles(ByVal idEstudio As Integer) As LogicaNegocio.DsEstudioCategoria
        ''' <summary>
        ''' idEstudioCategoria has no ByVal, which in VB.NET still passes it by value. The result is
        ''' a DsRiesgoAmenazaEstudio, not a DsEstudioCategoria.
        ''' </summary>
        Function ConsultarPorcentajesPEAndRRAuditoriaCumplControlesPorCategoriaRiesgo(idEstudioCategoria As Integer, ByVal db As IDataBase) As LogicaNegocio.DsRiesgoAmenazaEstudio
        Sub ActualizarPerfilRiesgoAuditoriaCumplControlesPorCategoria(ByVal datosCategoria As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow, ByVal db As AccesoDatos.IDataBase)
        ''' <summary>
        ''' This read and the insert and update below all take the caller's IDataBase, so a caller
        ''' can check, then insert or update, one category's audit figures in one transaction.
        ''' </summary>
        Function ConsultarCategoriaEnEstudioCategoriaAuditoria(ByVal idEstudioCategoria As Integer, ByVal idPlanAuditoria As Integer, ByVal db As AccesoDatos.IDataBase) As LogicaNegocio.DsEstudioCategoria
        Sub InsertarDatosDePeYRrPorAuditoriaCumplControlesParaCategoria(ByVal datosCategoria As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow, ByVal db As AccesoDatos.IDataBase)
        Sub ActualizarDatosDePeYRrPorAuditoriaCumplControlesParaCategoria(ByVal datosCategoria As LogicaNegocio.DsEstudioCategoria.TblEstudioCategoriaRow, ByVal db As AccesoDatos.IDataBase)
        Function ConsultarPorcentajeCumplimientoControlesPorCategorias(ByVal idPlanAuditoria As Integer) As LogicaNegocio.DsEstudioCategoria
        Function ConsultarHallazgosCumplControlesPorCategoria(ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsHallazgoCumplimientoControl
        ''' <summary>
        ''' Returns an Integer for a study rather than a dataset.
        ''' </summary>
        Function ConsultarCategoriaRiesgoSinAmenaza(ByVal idEstudio As Integer) As Integer
        ''' <summary>
        ''' The parameters and the result have no As clauses, so each is Object and any value passes
        ''' without a compile-time type check.
        ''' </summary>
        Function ConsultarAmenazasPorIdEstudioCategoriaAndValorProbabilidadAndValorImpacto(ByVal idEstudioCategoria, ByVal valorProbabilidad, ByVal valorImpacto)
        Function ConsultarDatosMonitoreoDeAmenazaPorCategoria(ByVal idEstudioCategoria As Integer) As LogicaNegocio.DsEstudioAmenaza
        Function ConsultaReporteDelphyUno(ByVal idEstudio As Integer) As DsRangoImpacto
        ''' <summary>
        ''' Returns an Integer. On the same IDataBase as EliminarRangosImpactoPorEstudio, a study's
        ''' ranges can be cleared and rebuilt together between BeginTran and CommitTran.
        ''' </summary>
        Function InsertarRangoImpacto(ByVal idEstudio As Integer, ByVal idImpactoCategoria As Integer, ByVal valorHasta As Integer, ByVal db As IDataBase) As Integer
        Sub EliminarRangosImpactoPorEstudio(ByVal idEstudio As Integer, ByVal db As IDataBase)

    End Interface
End Namespace
