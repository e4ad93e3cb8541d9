' Ranks audited companies by a security level, for choosing which companies to audit. The main
' path starts in ConsultarResultadosPriorizacionSegunNivelSeguridad. It loads the candidate
' companies for a sector, auditing company and fiscal year. Each company that has a selected
' answer for every assigned risk factor goes to CalcularNivelDeSeguridad, which compares the
' obtained score with the maximum possible score, maps the percentage to a security level and
' saves one history row in a transaction. Stored history is then read back and numbered by
' position. The other public methods only read stored history or exposure results, and every data
' access object is fetched from LocalizadorAccesoDatos on each call.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatos.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

Namespace audGestorPlaneacionAuditoria
Public Class audGestorHistoricoNivelSeguridad

    ''' <summary>
    ''' Holds the single shared object. It is created on the first getInstance call and returned
    ''' unchanged by every later call.
    ''' </summary>
    Private Shared instance As audGestorHistoricoNivelSeguridad = Nothing
    ''' <summary>
    '''   Constructor privado para no poder crear instancias de la clase desde fuera.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    '''   Propiedad que devuelve siempre la misma instancia.
    ''' </summary>
    ''' <value></value>
    ''' <returns>La unica instancia</returns>
    ''' <remarks>Este método es similar a la propiedad estática Instance de la clase Singleton</remarks>
    Public Shared Function getInstance() As audGestorHistoricoNivelSeguridad
        ' The instance is built lazily, so nothing exists until some caller first asks for it.
        If IsNothing(instance) Then
            instance = New audGestorHistoricoNivelSeguridad
        End If

        Return instance
    End Function

    ''' <summary>
    ''' Este metodo consulta el valor cuantitativo de las respuestas a los factores de riesgo diligenciados anualmente por las empresas auditadas y lo cataloga de acuerdo 
    ''' a un rango de nivel de seguridad calculando el nivel de seguridad el cual es ordenado priorizado para la seleccion de empresas a auditar.
    ''' </summary>
    ''' <param name="idTrabajo">Identificador del trabajo</param>
    ''' <param name="idTipoAuditoria">Identificador del tipo de auditoria</param>
    ''' <param name="annofiscal">Año Fiscal Auditado</param>
    ''' <returns>DsHistoricoNivelSeguridad</returns>
    Public Function ConsultarResultadosPriorizacionSegunNivelSeguridadProcesos(ByVal idTrabajo As Integer, ByVal idTipoAuditoria As Integer, _
                                                                                    ByVal annofiscal As Integer, ByVal idempresaAuditora As Integer) As DsHistoricoNivelSeguridad

        Dim DaoFactorRiesgoEntidadAuditada As IaudDaoFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
        Dim DaoHistoricoNivelSeguridad As IaudDaoHistoricoNivelSeguridad
        Dim DaoRespuestaFactor As IaudDaoRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)
        Dim DaoSectorEconomico As IaudDaoSectorEconomico = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoSectorEconomico)
       
        DaoHistoricoNivelSeguridad = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoHistoricoNivelSeguridad)

        ' Only reads history already stored by the internal query and computes nothing new. The
        ' order of the rows is the order the data access layer returns.
        Dim dsList As DsHistoricoNivelSeguridad = DaoHistoricoNivelSeguridad.ConsultarHistoricoNivelSeguridadInterna(idTrabajo, idTipoAuditoria, annofiscal, idempresaAuditora)
        ' Numbers the rows by position: three returned rows get ranking 1, 2 and 3. The ranking is
        ' set only on the returned dataset and is not written back here.
        Dim posicion As Integer = 1
        For Each Row As DsHistoricoNivelSeguridad.TblHistoricoNivelSeguridadRow In dsList.TblHistoricoNivelSeguridad
            Row.ranking = posicion
            posicion = posicion + 1
        Next
        Return dsList
    End Function

    ''' <summary>
    ''' Passes the four arguments straight to the factor-level exposure query and returns its
    ''' dataset unchanged.
    ''' </summary>
    Public Function ConsultarResultadosExpoARiesgosFactor(ByVal idTrabajoAuditoria As Integer, ByVal idTipoAuditoria As Integer, _
                                                                            ByVal annofiscal As Integer, ByVal empresa As Integer) As DsResultadosExpoRiesgos

        Dim DaoFactorRiesgoEntidadAuditada As IaudDaoFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)

        Dim DaoHistoricoExpoARiesgosFactor As IaudDaoHistoricoExpoARiesgosFactor

        Dim DaoRespuestaFactor As IaudDaoRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)

        Dim DaoSectorEconomico As IaudDaoSectorEconomico = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoSectorEconomico)

        DaoHistoricoExpoARiesgosFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoHistoricoExpoARiesgosFactor)
        Return DaoHistoricoExpoARiesgosFactor.ConsultarResultadosExpoARiesgosFactor(idTrabajoAuditoria, idTipoAuditoria, annofiscal, empresa)

    End Function

    ''' <summary>
    ''' Same delegation as the factor-level method, but against the category-level exposure query.
    ''' </summary>
    Public Function ConsultarResultadosExpoARiesgosCategoria(ByVal idTrabajoAuditoria As Integer, ByVal idTipoAuditoria As Integer, _
                                                                            ByVal annofiscal As Integer, ByVal empresa As Integer) As DsResultadosExpoRiesgos

        Dim DaoFactorRiesgoEntidadAuditada As IaudDaoFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)

        Dim DaoHistoricoExpoARiesgosFactor As IaudDaoHistoricoExpoARiesgosFactor

        Dim DaoRespuestaFactor As IaudDaoRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)

        Dim DaoSectorEconomico As IaudDaoSectorEconomico = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoSectorEconomico)

        DaoHistoricoExpoARiesgosFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoHistoricoExpoARiesgosFactor)
        Return DaoHistoricoExpoARiesgosFactor.ConsultarResultadosExpoARiesgosCategoria(idTrabajoAuditoria, idTipoAuditoria, annofiscal, empresa)

    End Function

    ''' <summary>
    ''' Este metodo consulta el valor cuantitativo de las respuestas a los factores de riesgo diligenciados anualmente por las empresas auditadas y lo cataloga de acuerdo 
    ''' a un rango de nivel de seguridad calculando el nivel de seguridad el cual es ordenado priorizado para la seleccion de empresas a auditar.
    ''' </summary>
    ''' <param name="idSector">Identificador del Sector</param>
    ''' <param name="idEmpresa">Identificador de la empresa auditora</param>
    ''' <param name="annoFiscal">Año Fiscal Auditado</param>
    ''' <returns>DsHistoricoNivelSeguridad</returns>
    Public Function ConsultarResultadosPriorizacionSegunNivelSeguridad(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As DsHistoricoNivelSeguridad

        Dim DaoFactorRiesgoEntidadAuditada As IaudDaoFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
        Dim DaoHistoricoNivelSeguridad As IaudDaoHistoricoNivelSeguridad
        Dim DaoRespuestaFactor As IaudDaoRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)
        Dim DaoSectorEconomico As IaudDaoSectorEconomico = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoSectorEconomico)
        Dim DaoTrabajoCandidatoAud As IaudDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
        DaoHistoricoNivelSeguridad = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoHistoricoNivelSeguridad)
        ' Candidate companies audited by the given auditing company in the given sector and fiscal
        ' year. Each row's idEmpresa is the audited company.
        Dim TblEmpresa As DsEmpresa = DaoTrabajoCandidatoAud.ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza(idSector, idEmpresa, annoFiscal)
        Dim contador As Integer
        For Each Row As DsEmpresa.TblEmpresaRow In TblEmpresa.TblEmpresa
            ' Risk factors assigned to this audited company for the sector, year and auditing
            ' company. Their count is the target the answered-factor counter must reach.
            Dim dsFactorAud As DsFactorRiesgoEntidadAuditada = DaoFactorRiesgoEntidadAuditada.ConsultarFactoresRiesgoEnFactorRiesgoEntidadAuditada(Row.idEmpresa, idSector, annoFiscal, idEmpresa)
            ' Reset for each company so counts from the previous company do not carry over.
            contador = 0
            For Each factorRow As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsFactorAud.TblFactorRiesgoEntidadAuditada
                Dim dataset As DsFactorRiesgoEntidadAuditada = DaoFactorRiesgoEntidadAuditada.ConsultarRespuestasSeleccionadasPorFactorRiesgoAndEntidadAuditora(factorRow.idFactorRiesgo, Row.idEmpresa, annoFiscal, idEmpresa)
                ' A factor counts as answered when the query returns at least one selected answer
                ' for it.
                If dataset.TblFactorRiesgoEntidadAuditada.Count > 0 Then
                    contador = contador + 1
                Else
                    contador = contador
                End If
            Next
            ' The level is computed only when every assigned factor is answered. For example, with
            ' 4 of 5 factors answered the company is skipped and any earlier history row for it is
            ' left as it was. A company with no assigned factors passes (0 = 0), but
            ' CalcularNivelDeSeguridad then finds a zero maximum and saves nothing.
            If contador = dsFactorAud.TblFactorRiesgoEntidadAuditada.Count Then
                CalcularNivelDeSeguridad(Row.idEmpresa, idEmpresa, annoFiscal, idSector)
            End If
            'consultar los factores en tblFactorRiesgoEntidadAuditada
            'consultar que la totalidad de factores tenga respuestas seleccionadas 
            'si todos tiene respuestas generar INSERT

        Next
        ' Read after the loop so the rows just saved are included. Ranking again follows the order
        ' the query returns.
        Dim dsList As DsHistoricoNivelSeguridad = DaoHistoricoNivelSeguridad.ConsultarHistoricoNivelSeguridadPorEmpresaAuditoraAndSector(idEmpresa, idSector, annoFiscal)
        Dim posicion As Integer = 1
        For Each Row As DsHistoricoNivelSeguridad.TblHistoricoNivelSeguridadRow In dsList.TblHistoricoNivelSeguridad
            Row.ranking = posicion
            posicion = posicion + 1
        Next
        Return dsList
    End Function
    ''' <summary>
    ''' Builds and saves one history row for an audited company. The obtained score is the weight
    ''' sum from the data access layer, and the maximum possible score is accumulated from each
    ''' assigned factor's sector weighting. Their ratio as a percentage selects the security level.
    ''' </summary>
    Protected Sub CalcularNivelDeSeguridad(ByVal idEmpresa As Integer, ByVal idEmpresaAuditora As Integer, ByVal annoFiscal As Integer, ByVal idSector As Integer)
        Dim DaoFactorRiesgoEntidadAuditada As IaudDaoFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
        Dim DaoHistoricoNivelSeguridad As IaudDaoHistoricoNivelSeguridad
        Dim DaoPlanAuditoria As IaudDaoPlanAnualAuditoria
        Dim DaoRespuestaFactor As IaudDaoRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)
        DaoPlanAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoPlanAnualAuditoria)
        DaoHistoricoNivelSeguridad = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoHistoricoNivelSeguridad)
        Dim baseDatos As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Obtained score for the audited company, year and auditing company, summed by the data
        ' access layer from its stored factor weights.
        Dim sumatoriaPeso As Decimal = DaoFactorRiesgoEntidadAuditada.ConsultarSumatoriaPesoFactoresPorEntidadAuditada(idEmpresa, annoFiscal, idEmpresaAuditora)
        ' This object is created directly instead of being fetched from the service locator.
        Dim DaoFactorRiesgo As New audDaoFactorRiesgo
        Dim contador As Integer = 0
        Dim dsFactoresAud As DsFactorRiesgoEntidadAuditada = DaoFactorRiesgoEntidadAuditada.ConsultarFactoresRiesgoEnFactorRiesgoEntidadAuditada(idEmpresa, idSector, annoFiscal, idEmpresaAuditora)
        Dim pesoFactores As Decimal
        ' Single-answer factors scale their weighting by the highest score an answer can give.
        ' Other factors contribute their weighting unchanged, because multiplying by 100 and
        ' dividing by 100 leaves it as is.
        For Each Row As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsFactoresAud.TblFactorRiesgoEntidadAuditada
            If Row.unicaRespuesta = True Then
                Dim dsFactorSector As DataSet = DaoFactorRiesgo.ConsultarFactorRiesgoSectorPorIdySector(Row.idFactorRiesgo, idSector, annoFiscal, idEmpresaAuditora)
                Dim puntajeMaximo As Integer = DaoRespuestaFactor.ConsultarPuntajeMaximoPosibleParaFactorUnicaRespuesta(Row.idFactorRiesgo)
                ' Expects the sector query to return at least one row, since an empty result makes
                ' Rows(0) throw. Example: weighting 20 and a maximum score of 5 give 20 * 5 / 100
                ' = 1.
                Dim PesoCadaFactor As Decimal = (dsFactorSector.Tables(0).Rows(0).Item("ponderacion") * puntajeMaximo) / 100
                pesoFactores = pesoFactores + PesoCadaFactor
            Else
                Dim dsFactorSector As DataSet = DaoFactorRiesgo.ConsultarFactorRiesgoSectorPorIdySector(Row.idFactorRiesgo, idSector, annoFiscal, idEmpresaAuditora)
                ' Example: weighting 20 adds 20 * 100 / 100 = 20 to the maximum.
                Dim PesoCadaFactor As Decimal = (dsFactorSector.Tables(0).Rows(0).Item("ponderacion") * 100) / 100
                pesoFactores = pesoFactores + PesoCadaFactor
            End If
            contador = contador + 1
        Next
        ' Stops without saving when no maximum was accumulated. This also keeps the divisions that
        ' follow from dividing by zero.
        If pesoFactores = 0 Then Return
        Dim dsHistorico As New DsHistoricoNivelSeguridad
        ' A fresh dataset with exactly one empty row, which the following lines fill in and the
        ' save uses.
        dsHistorico.TblHistoricoNivelSeguridad.AddTblHistoricoNivelSeguridadRow(dsHistorico.TblHistoricoNivelSeguridad.NewTblHistoricoNivelSeguridadRow)
        ' Looks for existing history for this year, audited company and auditing company. When one
        ' exists, its id is reused; otherwise the id is 0.
        Dim dsHistoricoAux As DsHistoricoNivelSeguridad = DaoHistoricoNivelSeguridad.ConsultarExistenciaHistoricoNivelSeguridad(annoFiscal, idEmpresa, idEmpresaAuditora)
        If dsHistoricoAux.TblHistoricoNivelSeguridad.Count > 0 Then
            dsHistorico.TblHistoricoNivelSeguridad(0).idHistoricoNivelSeguridad = dsHistoricoAux.TblHistoricoNivelSeguridad(0).idHistoricoNivelSeguridad
        Else
            dsHistorico.TblHistoricoNivelSeguridad(0).idHistoricoNivelSeguridad = 0
        End If
        ' The fiscal year value itself is stored in the idPlanAuditoria column.
        dsHistorico.TblHistoricoNivelSeguridad(0).idPlanAuditoria = annoFiscal
        dsHistorico.TblHistoricoNivelSeguridad(0).idEmpresaAuditora = idEmpresaAuditora
        dsHistorico.TblHistoricoNivelSeguridad(0).idEmpresaAuditada = idEmpresa
        dsHistorico.TblHistoricoNivelSeguridad(0).puntajeMaximoPosible = pesoFactores
        dsHistorico.TblHistoricoNivelSeguridad(0).puntajeObtenido = sumatoriaPeso
        ' Example: obtained 15 and maximum 60 give 15 / 60 * 100 = 25 percent.
        dsHistorico.TblHistoricoNivelSeguridad(0).porcentajeObtenido = (sumatoriaPeso / pesoFactores) * 100
        ' The same percentage is passed to the lookup, which returns the security level whose
        ' range contains it.
        Dim idnivelSeguridad As Integer = DaoHistoricoNivelSeguridad.ConsultarIdentificarNivelSeguridadPorRango((sumatoriaPeso / pesoFactores) * 100)
        dsHistorico.TblHistoricoNivelSeguridad(0).idNivelSeguridad = idnivelSeguridad
        ' The save runs in its own transaction. Any exception rolls it back and is rethrown to
        ' the caller. The connection is closed in every case.
        Try
            baseDatos.BeginTran()
            DaoHistoricoNivelSeguridad.GuardarHistoricoNivelSeguridad(dsHistorico)
            baseDatos.CommitTran()
        Catch ex As Exception
            baseDatos.RollbackTran()
            Throw
        Finally
            baseDatos.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns stored history for the auditing company, sector and year without recomputing any
    ''' level. It numbers the rows 1, 2, 3 and so on in the order the query returns them, as the
    ''' other listing methods do.
    ''' </summary>
    Public Function ReporteResultadosPriorizacionNivelSeguridadRequerido(ByVal idEmpresa As Integer, ByVal idSector As Integer, ByVal annoFiscal As Integer) As DsHistoricoNivelSeguridad
        Dim DaoHistoricoNivelSeguridad As IaudDaoHistoricoNivelSeguridad = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoHistoricoNivelSeguridad)
        Dim dsList As DsHistoricoNivelSeguridad = DaoHistoricoNivelSeguridad.ConsultarHistoricoNivelSeguridadPorEmpresaAuditoraAndSector(idEmpresa, idSector, annoFiscal)
        Dim posicion As Integer = 1
        For Each Row As DsHistoricoNivelSeguridad.TblHistoricoNivelSeguridadRow In dsList.TblHistoricoNivelSeguridad
            Row.ranking = posicion
            posicion = posicion + 1
        Next
        Return dsList
    End Function

End Class
End Namespace
