' Computes and stores risk-exposure prioritization for the audited companies of a sector in a
' fiscal year, then reads the stored figures back.
' CalcularResultadosPriorizacionSegunExpoARiesgosPorFactor handles each company whose risk factors
' all have selected answers. For every factor it sums the weighted impact across the categories of
' the planning risk model and saves it. It then calls the percentage step and the ranking step in
' that order, because each reads what the step before it wrote.
' CalcularPriorizacionExpoRiesgosParaEntidadesAuditadas reads the stored factor impacts back as
' sums and gives each qualifying company its share of the sector total. All data access goes
' through objects from LocalizadorAccesoDatos, and every write runs in a transaction on an
' IDataBase that is closed in a Finally block.
Imports Com.Alvozo.AccesoDatos.IDbDataParameterFactory
Imports Com.Alvozo.Comunes.Constantes
Imports Com.Alvozo.Comunes.NombresSP
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatos.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatos.audConfiguracionElementoSGR


Namespace audGestorPlaneacionAuditoria

    ''' <summary>
    ''' The class is used as a single shared instance. Apart from that instance it keeps no state
    ''' between calls, so every method fetches its data-access objects again each time it runs.
    ''' </summary>
    Public Class audGestorHistoricoExpoARiesgos

        ''' <summary>
        ''' Created on the first call to getInstance and shared by every caller after that.
        ''' </summary>
        Shared instance As audGestorHistoricoExpoARiesgos = Nothing
        ''' <summary>
        ''' The constructor is private, so getInstance is the only way to obtain the object.
        ''' </summary>
        Private Sub New()
        End Sub
        Public Shared Function getInstance() As audGestorHistoricoExpoARiesgos
            ' The first call creates the instance, and later calls return that same object.
            If IsNothing(instance) Then
                instance = New audGestorHistoricoExpoARiesgos
            End If
            Return instance
        End Function

        ''' <summary>
        ''' For each company in the sector that the auditing company audits, this stores one impact
        ''' per risk factor, then the factors' percentages of the company total, then their ranks. A
        ''' company with a factor that has no selected answer is skipped entirely, so none of its
        ''' stored values change.
        ''' </summary>
        Public Sub CalcularResultadosPriorizacionSegunExpoARiesgosPorFactor(idSector As Integer, idEmpresa As Integer, annoFiscal As Integer, moduloplaneacion As Integer, idempresaAuditora As Integer)

            Dim manejadorFactorRiesgoEntidadAudita As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim manejadorSector As AccesoDatos.audConfiguracionEmpresa.IaudDaoSectorEconomico = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoSectorEconomico)
            Dim manejadorModeloRiesgo As AccesoDatos.audConfiguracionElementoSGR.IaudDaoModeloCategoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoModeloCategoria)
            Dim manejadorCategorias As AccesoDatos.audConfiguracionEmpresa.IaudDaoModeloRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoModeloRiesgo)
            Dim manejadorPlanAnual As AccesoDatos.audPlaneacionAuditoria.IaudDaoPlanAnualAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoPlanAnualAuditoria)
            Dim manejadorEmpresaAuditada As AccesoDatos.audPlaneacionAuditoria.IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
            Dim managerFactorRiesgoCategoria As AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgoCategoria = New AccesoDatosImpl.audPlaneacionAuditoria.audDaoFactorRiesgoCategoria()
            Dim categoriasRiesgoRel As DsCategoriaRiesgo
            Dim dsFactoresPorRespuestas As DsFactorRiesgoEntidadAuditada
            Dim dsImpactoExpoFactor As DsHistoricoExpoARiesgosFactor = New DsHistoricoExpoARiesgosFactor()
            Dim manejadorModeloCategoria As AccesoDatosImpl.audConfiguracionEmpresa.audDaoModeloRiesgo = New AccesoDatosImpl.audConfiguracionEmpresa.audDaoModeloRiesgo()
            ' The categories of the planning risk model are loaded once, for the auditing company,
            ' fiscal year and planning module. They are reused for every company and factor in the
            ' loops below.
            categoriasRiesgoRel = manejadorModeloCategoria.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(idempresaAuditora, annoFiscal, moduloplaneacion, "")
            ' Only the companies returned here are processed. An empty result makes the method
            ' return without writing anything.
            Dim dsEmpresasSegunEntidadYSector As DsEmpresa = manejadorEmpresaAuditada.ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza(idSector, idempresaAuditora, annoFiscal)



            For Each empresa As DsEmpresa.TblEmpresaRow In dsEmpresasSegunEntidadYSector.TblEmpresa
                dsFactoresPorRespuestas = manejadorFactorRiesgoEntidadAudita.ConsultarFactoresRiesgoEnFactorRiesgoEntidadAuditada(empresa.idEmpresa, idSector, annoFiscal, idempresaAuditora)

                ' Counts how many of this company's factors have at least one selected answer. It
                ' restarts at zero for each company.
                Dim contadorRespuestas As Integer = 0

                For Each factorRespuesta As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsFactoresPorRespuestas.TblFactorRiesgoEntidadAuditada
                    ' One query runs per factor, so a company with n factors costs n round trips
                    ' before any calculation starts.
                    Dim dsFactoresPorRespuestas2 As DsFactorRiesgoEntidadAuditada = manejadorFactorRiesgoEntidadAudita.ConsultarRespuestasSeleccionadasPorFactorRiesgoAndEntidadAuditora(factorRespuesta.idFactorRiesgo, empresa.idEmpresa, annoFiscal, idempresaAuditora)
                    If dsFactoresPorRespuestas2.TblFactorRiesgoEntidadAuditada.Count > 0 Then
                        contadorRespuestas = contadorRespuestas + 1
                    Else
                        contadorRespuestas = contadorRespuestas
                    End If

                Next

                ' Processing continues only when every factor has answers. For example, with 5
                ' factors of which 4 are answered, the count is 4 against 5 and the company is
                ' skipped. A company with no factors passes this check (0 = 0), stores no factor
                ' impacts, and still goes through the percentage and ranking steps.
                If contadorRespuestas = dsFactoresPorRespuestas.TblFactorRiesgoEntidadAuditada.Count Then
                Else
                    Continue For

                End If


                For Each factores As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsFactoresPorRespuestas.TblFactorRiesgoEntidadAuditada
                    Dim impacto As Decimal
                    ' Reset for each factor, so each stored impact covers only this factor's
                    ' categories.
                    Dim sumatoriaDeImpactosEnFactor As Decimal = 0
                    For Each nomCategoria As DsCategoriaRiesgo.TblCategoriaRiesgoRow In categoriasRiesgoRel.TblCategoriaRiesgo
                        Dim DsPonderacionCategoria As DsFactorRiesgoCategoria = managerFactorRiesgoCategoria.ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgo(nomCategoria.idModeloCategoria, factores.idFactorRiesgo, idSector, annoFiscal, idempresaAuditora)

                        ' Each category adds the factor's obtained weight scaled by that
                        ' category's weight. For example, an obtained weight of 8 with category
                        ' weights of 40 and 60 gives 8 * 0.40 + 8 * 0.60 = 3.2 + 4.8 = 8. The
                        ' first row of the weight query is read, so a category with no weight row
                        ' raises an exception and ends the whole run.
                        impacto = factores.pesoObtenidoFactor * (DsPonderacionCategoria.TblFactorRiesgoCategoria.Item(0).pesoCategoriaFactor / 100)
                        sumatoriaDeImpactosEnFactor = sumatoriaDeImpactosEnFactor + impacto
                    Next

                    dsImpactoExpoFactor.TblHistoricoExpoARiesgosFactor.AddTblHistoricoExpoARiesgosFactorRow(dsImpactoExpoFactor.TblHistoricoExpoARiesgosFactor.NewTblHistoricoExpoARiesgosFactorRow())
                    dsImpactoExpoFactor.TblHistoricoExpoARiesgosFactor.Item(0).idEmpresaAuditada = empresa.idEmpresa
                    dsImpactoExpoFactor.TblHistoricoExpoARiesgosFactor.Item(0).idPlanAnualAuditoria = annoFiscal
                    dsImpactoExpoFactor.TblHistoricoExpoARiesgosFactor.Item(0).idFactorRiesgo = factores.idFactorRiesgo
                    ' The sum over all categories is stored as the factor's impact. It is the
                    ' value that the later percentage and company-level steps add up.
                    dsImpactoExpoFactor.TblHistoricoExpoARiesgosFactor.Item(0).impactoExpoRiesgo = sumatoriaDeImpactosEnFactor

                    'se realiza guardado del registro de expoARiesgo por factor.
                    GuardarExpoAriesgosPorFactor(dsImpactoExpoFactor, idempresaAuditora)
                Next
                ' Runs only after every factor of the company has been saved and committed,
                ' because the percentages divide each stored impact by the company's stored total.
                ' The ranking step follows because it reads the percentages written here.
                CalcularPonderacionFactoresRiesgoPorCategoria(dsFactoresPorRespuestas, empresa.idEmpresa, annoFiscal, idempresaAuditora)
                GenerarRankingExpoRiesgoPorFactores(empresa.idEmpresa, annoFiscal, idempresaAuditora)
            Next
        End Sub

        ''' <summary>
        ''' Saves one factor impact for a company, either inserting it or updating it. It looks for
        ''' an existing record for the factor and copies that record's id into the row, or 0 when
        ''' none is found, before saving. A rerun for the same company, plan and factor therefore
        ''' passes the stored id to the save call.
        ''' </summary>
        Protected Sub GuardarExpoAriesgosPorFactor(expoRiesgo As DsHistoricoExpoARiesgosFactor, idempresaAuditora As Integer)
            Dim manejador As AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoHistoricoExpoARiesgosFactor)
            ' A separate database object is obtained for each call and closed in Finally, so no
            ' connection is shared with the caller.
            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                ' Each factor impact is saved in its own transaction. An exception rolls back only
                ' this factor and is rethrown to the caller.
                dataBase.BeginTran()
                ' The existence check uses the same transaction as the save, so the id it finds is
                ' read within that same unit of work.
                Dim dsHistoricoFactors As DsHistoricoExpoARiesgosFactor = manejador.ConsultarExistenciaHistoricoFactorExpoARiesgoPorFactor(expoRiesgo, dataBase, idempresaAuditora)
                If dsHistoricoFactors.TblHistoricoExpoARiesgosFactor.Count > 0 Then
                    expoRiesgo.TblHistoricoExpoARiesgosFactor.Item(0).idHistoricoExpoRiesgoFactor = dsHistoricoFactors.TblHistoricoExpoARiesgosFactor.Item(0).idHistoricoExpoRiesgoFactor
                Else
                    expoRiesgo.TblHistoricoExpoARiesgosFactor.Item(0).idHistoricoExpoRiesgoFactor = 0
                End If
                manejador.GuardarExpoARiesgoPorFactorEnHistorico(expoRiesgo, dataBase, idempresaAuditora)
                dataBase.CommitTran()
            Catch ex As Exception
                dataBase.RollbackTran()
                ' Throw rethrows the same exception after the rollback. Factors of the same run
                ' that were saved earlier stay committed, and the caller's loops stop at this
                ' factor.
                Throw
            Finally
                dataBase.Close()
            End Try
        End Sub
        ''' <summary>
        ''' Turns each factor's stored impact into its percentage of the company's total impact for
        ''' the plan, and saves that percentage on the factor's existing record. Factors in
        ''' dsfactores that have no stored record are passed over.
        ''' </summary>
        Protected Sub CalcularPonderacionFactoresRiesgoPorCategoria(dsfactores As DsFactorRiesgoEntidadAuditada, idEmpresa As Integer, idPlanAnualAuditoria As Integer, idempresaAuditora As Integer)

            Dim manejadorHistoricoExpoARiesgosFactor As AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoHistoricoExpoARiesgosFactor)
            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim dsImpactosExpoDeFactor As DsHistoricoExpoARiesgosFactor = New DsHistoricoExpoARiesgosFactor
            Dim dsHistoricoFactors As DsHistoricoExpoARiesgosFactor
            Dim ponderacionFactor As Decimal

            ' The total is read before the transaction opens and covers every factor impact stored
            ' for this company and plan.
            Dim sumatoriaDeImpactosPorPlan As Decimal = manejadorHistoricoExpoARiesgosFactor.ConsultarSumatoriaDeImpactosDeFactoresPorEntidadAuditada(idEmpresa, idPlanAnualAuditoria, idempresaAuditora)
            ' With a total of zero no factor gets a percentage.
            If sumatoriaDeImpactosPorPlan = 0 Then Return

            Try

                ' All percentages for the company are written in one transaction. A failure on any
                ' factor undoes the percentages already written for the others.
                dataBase.BeginTran()
                For Each factores As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsfactores.TblFactorRiesgoEntidadAuditada
                    dsImpactosExpoDeFactor.TblHistoricoExpoARiesgosFactor.AddTblHistoricoExpoARiesgosFactorRow(dsImpactosExpoDeFactor.TblHistoricoExpoARiesgosFactor.NewTblHistoricoExpoARiesgosFactorRow())
                    dsImpactosExpoDeFactor.TblHistoricoExpoARiesgosFactor.Item(0).idEmpresaAuditada = idEmpresa
                    dsImpactosExpoDeFactor.TblHistoricoExpoARiesgosFactor.Item(0).idPlanAnualAuditoria = idPlanAnualAuditoria
                    dsImpactosExpoDeFactor.TblHistoricoExpoARiesgosFactor.Item(0).idFactorRiesgo = factores.idFactorRiesgo

                    dsHistoricoFactors = manejadorHistoricoExpoARiesgosFactor.ConsultarExistenciaHistoricoFactorExpoARiesgoPorFactor(dsImpactosExpoDeFactor, dataBase, idempresaAuditora)
                    ' The percentage is computed from the stored impact, not from a value passed
                    ' in. The record's id is then copied so the save updates that record.
                    If dsHistoricoFactors.TblHistoricoExpoARiesgosFactor.Count > 0 Then
                        ' The factor's share of the company total: an impact of 6 out of a total
                        ' of 24 gives 6 * 100 / 24 = 25.
                        ponderacionFactor = (dsHistoricoFactors.TblHistoricoExpoARiesgosFactor(0).impactoExpoRiesgo * 100) / sumatoriaDeImpactosPorPlan
                        dsImpactosExpoDeFactor.TblHistoricoExpoARiesgosFactor.Item(0).idHistoricoExpoRiesgoFactor = dsHistoricoFactors.TblHistoricoExpoARiesgosFactor.Item(0).idHistoricoExpoRiesgoFactor
                        dsImpactosExpoDeFactor.TblHistoricoExpoARiesgosFactor.Item(0).porcentajeObtenido = ponderacionFactor
                        'se realiza guardado del resultado de porcentaje de ponderacion de cada impacto expo de factor
                        manejadorHistoricoExpoARiesgosFactor.GuardarPorcentajeObtenidoPorFactor(dsImpactosExpoDeFactor, dataBase)
                    End If
                Next

                dataBase.CommitTran()
            Catch ex As Exception
                dataBase.RollbackTran()
                Throw
            Finally
                dataBase.Close()

            End Try
        End Sub
        ''' <summary>
        ''' Numbers the company's factors 1, 2, 3 and so on, in the order the stored factor records
        ''' come back from the query, and saves each rank on its record.
        ''' </summary>
        Protected Sub GenerarRankingExpoRiesgoPorFactores(idEmpresa As Integer, idPlanAnualAuditoria As Integer, idEmpresaAuditora As Integer)
            Dim manejadorHistoricoExpoARiesgosFactor As AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoHistoricoExpoARiesgosFactor)
            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim dsExposicionARiesgosFactor As DsHistoricoExpoARiesgosFactor
            ' Ranking starts at 1 and goes up by one for each row. Three rows get 1, 2 and 3, and
            ' rows with equal values still get different, consecutive ranks in the order returned.
            Dim ranking As Integer = 1

            Try
                dataBase.BeginTran()
                ' The query and all the rank updates run in one transaction, so either every rank
                ' is saved or, on failure, none is.
                dsExposicionARiesgosFactor = manejadorHistoricoExpoARiesgosFactor.ConsultarPonderacionFactoresDesc(idEmpresa, idPlanAnualAuditoria, dataBase, idEmpresaAuditora)
                For Each exposicion As DsHistoricoExpoARiesgosFactor.TblHistoricoExpoARiesgosFactorRow In dsExposicionARiesgosFactor.TblHistoricoExpoARiesgosFactor
                    manejadorHistoricoExpoARiesgosFactor.GuardarRankingObtenidoPorFactor(exposicion.idHistoricoExpoRiesgoFactor, ranking, dataBase)
                    ranking += 1
                Next
                dataBase.CommitTran()
            Catch ex As Exception
                dataBase.RollbackTran()
                Throw
            Finally
                dataBase.Close()
            End Try
        End Sub

        ''' <summary>
        ''' For each qualifying company, this stores its total factor impact, the sector total, and
        ''' the company's percentage of that total. It uses the same all-factors-answered rule as
        ''' the per-factor calculation, and it reads the factor impacts that the per-factor
        ''' calculation stored.
        ''' </summary>
        Public Sub CalcularPriorizacionExpoRiesgosParaEntidadesAuditadas(idSector As Integer, idEmpresa As Integer, annoFiscal As Integer, idEmpresaauditora As Integer)
            Dim manejadorSector As AccesoDatos.audConfiguracionEmpresa.IaudDaoSectorEconomico = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoSectorEconomico)
            Dim manejadorPlanAnual As AccesoDatos.audPlaneacionAuditoria.IaudDaoPlanAnualAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoPlanAnualAuditoria)
            Dim manejadorHistoricoExpoARiesgosFactor As AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoHistoricoExpoARiesgosFactor)
            Dim manejadorFactorRiesgoEntidadAudita As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim manejadorEmpresaAuditada As AccesoDatos.audPlaneacionAuditoria.IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim sumatoriaDeImpactosPorPlan As Decimal
            Dim registroHistoricoExpoRiesgo As DsHistoricoExpoARiesgos
            Dim dsHistoricoExpoRiesgo As DsHistoricoExpoARiesgos = New DsHistoricoExpoARiesgos
            Dim respuestasCorrectas As Integer
            Dim dsFactoresPorRespuestas As DsFactorRiesgoEntidadAuditada
            Dim dsEmpresasSegunEntidadYSector As DsEmpresa
            Dim porcentaje As Decimal


            dsEmpresasSegunEntidadYSector = manejadorEmpresaAuditada.ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza(idSector, idEmpresaauditora, annoFiscal)
            For Each empresa As DsEmpresa.TblEmpresaRow In dsEmpresasSegunEntidadYSector.TblEmpresa

                dsFactoresPorRespuestas = manejadorFactorRiesgoEntidadAudita.ConsultarFactoresRiesgoEnFactorRiesgoEntidadAuditada(
                                                                   empresa.idEmpresa, idSector, annoFiscal, idEmpresaauditora)
                ' Counts factors with at least one selected answer. It starts again at zero for
                ' each company.
                respuestasCorrectas = 0

                For Each factorRespuesta As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsFactoresPorRespuestas.TblFactorRiesgoEntidadAuditada
                    Dim dsFactoresPorRespuestas2 As DsFactorRiesgoEntidadAuditada = manejadorFactorRiesgoEntidadAudita.ConsultarRespuestasSeleccionadasPorFactorRiesgoAndEntidadAuditora(factorRespuesta.idFactorRiesgo, empresa.idEmpresa, annoFiscal, idEmpresaauditora)
                    If dsFactoresPorRespuestas2.TblFactorRiesgoEntidadAuditada.Count > 0 Then
                        respuestasCorrectas = respuestasCorrectas + 1
                    Else
                        respuestasCorrectas = respuestasCorrectas
                    End If

                Next

                ' A company moves on to the percentage only when every one of its factors has an
                ' answer. Otherwise the loop continues with the next company.
                If respuestasCorrectas = dsFactoresPorRespuestas.TblFactorRiesgoEntidadAuditada.Count Then
                Else
                    Continue For

                End If

                ' The sector total is taken over the auditing company, sector and fiscal year. The
                ' company's own total, on the next line, is taken over that company, fiscal year
                ' and auditing company.
                sumatoriaDeImpactosPorPlan = manejadorHistoricoExpoARiesgosFactor.ConsultarSumatoriaDeImpactosDeEntidadesAuditadas(idEmpresaauditora, idSector, annoFiscal)
                Dim sumatoriaDeImpactos As Decimal = manejadorHistoricoExpoARiesgosFactor.ConsultarSumatoriaDeImpactosDeFactoresPorEntidadAuditada(empresa.idEmpresa, annoFiscal, idEmpresaauditora)
                ' With a sector total of zero the company gets no result.
                If sumatoriaDeImpactosPorPlan = 0 Then Continue For
                ' Each company is saved in its own transaction. A failure rolls back that company
                ' only and is rethrown to the caller.
                Try
                    ' Inside this transaction, company impacts of 30 against a sector total of 120
                    ' give 30 * 100 / 120 = 25. The 120 is stored as puntajeMaximoPosible and the
                    ' 30 as puntajeObtenido.
                    dataBase.BeginTran()

                    'se calcula la priorizacion de expoarisgos en base a la sumatoria de impactos.
                    porcentaje = (sumatoriaDeImpactos * 100) / sumatoriaDeImpactosPorPlan
                    ' Looks for an existing company-level record so the save can reuse its id.
                    registroHistoricoExpoRiesgo = manejadorHistoricoExpoARiesgosFactor.ConsultarExistenciaHistoricoExpoARiesgoPorEntidadAuditada(empresa.idEmpresa, annoFiscal, dataBase, idEmpresaauditora)

                    dsHistoricoExpoRiesgo.TblHistoricoExpoARiesgos.AddTblHistoricoExpoARiesgosRow(dsHistoricoExpoRiesgo.TblHistoricoExpoARiesgos.NewTblHistoricoExpoARiesgosRow())
                    dsHistoricoExpoRiesgo.TblHistoricoExpoARiesgos.Item(0).idEmpresaAuditada = empresa.idEmpresa
                    dsHistoricoExpoRiesgo.TblHistoricoExpoARiesgos.Item(0).idPlanAnualAuditoria = annoFiscal
                    dsHistoricoExpoRiesgo.TblHistoricoExpoARiesgos.Item(0).puntajeMaximoPosible = sumatoriaDeImpactosPorPlan
                    dsHistoricoExpoRiesgo.TblHistoricoExpoARiesgos.Item(0).puntajeObtenido = sumatoriaDeImpactos
                    dsHistoricoExpoRiesgo.TblHistoricoExpoARiesgos.Item(0).porcentajeObtenido = porcentaje

                    ' The id is set to the existing record's id, or to 0 when none is found,
                    ' before the row is passed to the save call.
                    If registroHistoricoExpoRiesgo.TblHistoricoExpoARiesgos.Count > 0 Then
                        dsHistoricoExpoRiesgo.TblHistoricoExpoARiesgos.Item(0).idHistoricoExpoRiesgo = registroHistoricoExpoRiesgo.TblHistoricoExpoARiesgos.Item(0).idHistoricoExpoRiesgo
                    Else
                        dsHistoricoExpoRiesgo.TblHistoricoExpoARiesgos.Item(0).idHistoricoExpoRiesgo = 0
                    End If
                    manejadorHistoricoExpoARiesgosFactor.GuardarHistoricoExpoRiesgoPorEntidadAuditada(dsHistoricoExpoRiesgo, dataBase, idEmpresaauditora)

                    dataBase.CommitTran()

                Catch ex As Exception
                    dataBase.RollbackTran()
                    ' Rethrows after the rollback. Companies handled earlier in the loop stay
                    ' committed, and the remaining companies are not processed.
                    Throw
                Finally
                    dataBase.Close()

                End Try

            Next

        End Sub
        ''' <summary>
        ''' Returns the stored company prioritization and numbers the rows 1, 2, 3 and so on, in the
        ''' order the query returns them. The ranks are set only on the returned dataset and are not
        ''' written back to storage.
        ''' </summary>
        Public Function ConsultarResultadosPriorizacionSegunExpoARiesgos(idSector As Integer, idEmpresa As Integer, annoFiscal As Integer) As DsHistoricoExpoARiesgos
            Dim manejadorHistoricoExpoARiesgosFactor As AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoHistoricoExpoARiesgosFactor)
            Dim manejadorPlanAnual As AccesoDatos.audPlaneacionAuditoria.IaudDaoPlanAnualAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoPlanAnualAuditoria)
            Dim dsResultadoPriorizacionCategoria As DsHistoricoExpoARiesgos

            dsResultadoPriorizacionCategoria = manejadorHistoricoExpoARiesgosFactor.ConsultarPriorizacionEntidadesSegunExpoRiesgos(idSector, idEmpresa, annoFiscal)
            ' Starts at 1 and goes up by one for each row, so ties still get distinct ranks.
            Dim ranking As Integer = 1
            For Each fila As DsHistoricoExpoARiesgos.TblHistoricoExpoARiesgosRow In dsResultadoPriorizacionCategoria.TblHistoricoExpoARiesgos
                fila.ranking = ranking
                ranking = ranking + 1

            Next

            Return dsResultadoPriorizacionCategoria
        End Function

        ''' <summary>
        ''' Estimates one factor's impact within one category. It multiplies the factor's stored
        ''' obtained weight for the plan by the category's weight as a fraction, and returns the
        ''' result as a single-row dataset holding the factor id and the impact.
        ''' </summary>
        Public Function ConsultarEstimacionImpactoFactorEnCategoria(idFactorRiesgo As Integer, idCategoriaRiesgo As Integer, idEmpresa As Integer, annoFiscal As Integer, idSector As Integer, moduloplaneacion As Integer, idEmpresaAuditora As Integer) As DsHistoricoExpoARiesgosFactor
            Dim managerFactorRiesgoCategoria As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoCategoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoCategoria)
            Dim manejadorHistoricoExpoARiesgos As AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoHistoricoExpoARiesgosFactor)
            Dim managerModeloRiesgo As AccesoDatos.audConfiguracionEmpresa.IaudDaoModeloRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoModeloRiesgo)
            Dim managerEmpresa As AccesoDatos.audConfiguracionEmpresa.IaudDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoEmpresa)
            Dim manejadorPlanAnual As AccesoDatos.audPlaneacionAuditoria.IaudDaoPlanAnualAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoPlanAnualAuditoria)
            Dim ImpactoExpoFactor As DsHistoricoExpoARiesgosFactor = New DsHistoricoExpoARiesgosFactor
            Dim impactoCalculado As Decimal
            Dim pesoObtenidoFactor As Decimal
            Dim pesoCategoria As Integer

            Try

                Dim dsEmpresa As DsEmpresa = managerEmpresa.CargarEmpresa(idEmpresa)
                Dim managerModeloRiesgoCategoria As AccesoDatosImpl.audConfiguracionEmpresa.audDaoModeloRiesgo = New AccesoDatosImpl.audConfiguracionEmpresa.audDaoModeloRiesgo()
                Dim categoriasDeRiesgo As DsCategoriaRiesgo

                categoriasDeRiesgo = managerModeloRiesgoCategoria.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(idEmpresa, annoFiscal, moduloplaneacion, "")

                ' The model argument is fixed at 1 for this weight lookup.
                pesoCategoria = managerFactorRiesgoCategoria.ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgoAndModelo(idCategoriaRiesgo, idFactorRiesgo, 1, idSector, annoFiscal, idEmpresaAuditora)

                pesoObtenidoFactor = manejadorHistoricoExpoARiesgos.ConsultarPesoObtenidoPorFactorEnPlanActual(idEmpresa, idFactorRiesgo, annoFiscal, idEmpresaAuditora)

                ' The "/" operator divides with a fractional result even though pesoCategoria is
                ' an Integer, so 25 / 100 gives 0.25 rather than 0. For example, an obtained
                ' weight of 12 with a category weight of 25 gives an impact of 3.
                impactoCalculado = (pesoObtenidoFactor * (pesoCategoria / 100))

                ImpactoExpoFactor.TblHistoricoExpoARiesgosFactor.AddTblHistoricoExpoARiesgosFactorRow(ImpactoExpoFactor.TblHistoricoExpoARiesgosFactor.NewTblHistoricoExpoARiesgosFactorRow())
                ImpactoExpoFactor.TblHistoricoExpoARiesgosFactor.Item(0).idFactorRiesgo = idFactorRiesgo
                ImpactoExpoFactor.TblHistoricoExpoARiesgosFactor.Item(0).impactoExpoRiesgo = impactoCalculado


            Catch ex As Exception

            End Try

            Return ImpactoExpoFactor

        End Function

        ''' <summary>
        ''' Returns the stored percentage for one factor of a company, as read by the data-access
        ''' object.
        ''' </summary>
        Public Function ObtenerPonderacionFactorPorExpoARiesgo(idFactorRiesgo As Integer, idEmpresa As Integer, annoFiscal As Integer, idEmpresaAuditora As Integer) As Decimal
            Dim manejadorHistoricoExpoARiesgos As AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoHistoricoExpoARiesgosFactor)
            Dim manejadorEmpresa As AccesoDatos.audConfiguracionEmpresa.IaudDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoEmpresa)
            Dim manejadorPlanAnual As AccesoDatos.audPlaneacionAuditoria.IaudDaoPlanAnualAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoPlanAnualAuditoria)
            Dim dsEmpresa As DsEmpresa = manejadorEmpresa.CargarEmpresa(idEmpresa)

            Return manejadorHistoricoExpoARiesgos.ObtenerPonderacionFactorPorExpoARiesgo(idFactorRiesgo, idEmpresa, annoFiscal, idEmpresaAuditora)
        End Function

        ''' <summary>
        ''' Returns the stored rank for one factor of a company, as written by
        ''' GenerarRankingExpoRiesgoPorFactores.
        ''' </summary>
        Public Function ObtenerRankingFactorPorExpoARiesgo(idFactorRiesgo As Integer, idEmpresa As Integer, annoFiscal As Integer, idEmpresaAuditora As Integer) As Integer
            Dim manejadorHistoricoExpoARiesgos As AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoHistoricoExpoARiesgosFactor)
            Dim manejadorEmpresa As AccesoDatos.audConfiguracionEmpresa.IaudDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoEmpresa)
            Dim manejadorPlanAnual As AccesoDatos.audPlaneacionAuditoria.IaudDaoPlanAnualAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoPlanAnualAuditoria)
            Dim dsEmpresa As DsEmpresa = manejadorEmpresa.CargarEmpresa(idEmpresa)

            Return manejadorHistoricoExpoARiesgos.ObtenerRankingFactorPorExpoARiesgo(idFactorRiesgo, idEmpresa, annoFiscal, idEmpresaAuditora)
        End Function

        ''' <summary>
        ''' Returns the stored impact for one factor of a company, read from the data-access object
        ''' with the same four identifiers.
        ''' </summary>
        Public Function ObtenerImpactoFactorPorExpoARiesgo(idFactorRiesgo As Integer, idEmpresa As Integer, annoFiscal As Integer, idEmpresaAuditora As Integer) As Decimal
            Dim manejadorHistoricoExpoARiesgos As AccesoDatos.audPlaneacionAuditoria.IaudDaoHistoricoExpoARiesgosFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoHistoricoExpoARiesgosFactor)
            Dim manejadorEmpresa As AccesoDatos.audConfiguracionEmpresa.IaudDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoEmpresa)
            Dim manejadorPlanAnual As AccesoDatos.audPlaneacionAuditoria.IaudDaoPlanAnualAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoPlanAnualAuditoria)
            Dim dsEmpresa As DsEmpresa = manejadorEmpresa.CargarEmpresa(idEmpresa)
            ' Reads the first row of the loaded company, so an idEmpresa that loads no row raises
            ' an exception before the impact is read.
            Dim dsPlanAnualAuditoria As DsPlanAnualAuditoria = manejadorPlanAnual.ConsultarFechaInicioAuditoria(dsEmpresa.TblEmpresa.Item(0).idEmpresaAuditora)
            Return manejadorHistoricoExpoARiesgos.ObtenerImpactosFactorPorExpoARiesgo(idFactorRiesgo, idEmpresa, annoFiscal, idEmpresaAuditora)

        End Function

    End Class
End Namespace
