' Groups operations for the annual audit plan. Most methods pass straight through to a data-access
' object obtained from LocalizadorAccesoDatos. Two company and job queries add answered and
' follow-up flags to each returned row. Two write operations run inside a transaction: they get an
' IDataBase service, begin a transaction, and pass that same object to each DAO call. They then
' commit, or on any exception roll back and rethrow, and close the connection in Finally in both
' cases. ConsultartrabajosSeleccionados creates concrete DAO classes directly instead of using the
' locator.
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.AccesoDatos

Namespace audGestorPlaneacionAuditoria

    Public Class audGestorPlanAnualAuditoria

        ''' <summary>
        ''' Set lazily by getInstance and shared by all callers afterwards.
        ''' </summary>
        Private Shared instance As audGestorPlanAnualAuditoria = Nothing
        Private Sub New()

        End Sub
        ''' <summary>
        ''' Creates the instance on first call only; the private constructor makes this the sole
        ''' entry point.
        ''' </summary>
        Public Shared Function getInstance() As audGestorPlanAnualAuditoria
            If IsNothing(instance) Then
                instance = New audGestorPlanAnualAuditoria
            End If
            Return instance
        End Function

        Public Function ConsultarTrabajosAuditoriaPoridTipoAuditoria(ByVal idTipoAuditoria As Integer, ByVal idEmpresa As Integer, ByVal AnnoFiscal As Integer) As DsTrabajosAuditoria
            Dim audDaoTrabajoAuditoria As IaudDaoTrabajoAuditoria
            audDaoTrabajoAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoAuditoria)
            Return audDaoTrabajoAuditoria.ConsultarTrabajosAuditoriaPoridTipoAuditoria(idTipoAuditoria, idEmpresa, AnnoFiscal)
        End Function

        ''' <summary>
        ''' Sets two flags on each selected company row: respondido when the company has at least
        ''' one candidate job, and seguimiento when external follow-ups exist for it with the given
        ''' auditing company and fiscal year. The company list itself is fetched with no arguments,
        ''' so idEmpresaAuditora and annoFiscal affect only the follow-up query.
        ''' </summary>
        Public Function ConsultarEmpresasSeleccionadas(ByVal idEmpresaAuditora As Integer, ByVal annoFiscal As Integer) As DsEmpresaAuditoria
            Dim audDaoTrabajoAuditoria As IaudDaoTrabajoAuditoria
            audDaoTrabajoAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoAuditoria)
            Dim audDaoTrabajoCandidatoAud As IaudDaoTrabajoCandidatoAud
            audDaoTrabajoCandidatoAud = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoCandidatoAud)
            Dim audDaoSeguimiento As IaudDaoSeguimiento
            audDaoSeguimiento = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoSeguimiento)
            Dim dsDatosPlanExterno As DsEmpresaAuditoria
            Dim dsTrabajoAudCandidato As DsTrabajoAudCandidato
            Dim dsSeguimientoExterno As DsSeguimientoExternas
            dsDatosPlanExterno = audDaoTrabajoAuditoria.ConsultarEmpresasSeleccionadas()
            Dim cont As Integer
            For Each empresaAuditadaRow As DsEmpresaAuditoria.TblEmpresaAuditoriaRow In dsDatosPlanExterno.TblEmpresaAuditoria
                cont = 0
                ' Keyed by idEmpresaSel, while the follow-up query below uses the idEmpresa column
                ' of the same row.
                dsTrabajoAudCandidato = audDaoTrabajoCandidatoAud.ConsultarDatosBasicosEmpresaporAuditar(empresaAuditadaRow.idEmpresaSel)
                If dsTrabajoAudCandidato.TblTrabajoAudCandidato.Count > 0 Then
                    empresaAuditadaRow.respondido = True
                Else
                    empresaAuditadaRow.respondido = False
                End If
            Next
            Dim ContadorSeguimientos As Integer
            ' Second pass over the same rows; together the two passes issue two queries per
            ' company.
            For Each empresaAuditadaRow As DsEmpresaAuditoria.TblEmpresaAuditoriaRow In dsDatosPlanExterno.TblEmpresaAuditoria
                ContadorSeguimientos = 0
                dsSeguimientoExterno = audDaoSeguimiento.ConsultarSeguimientosExternas(empresaAuditadaRow.idEmpresa, idEmpresaAuditora, annoFiscal)
                If dsSeguimientoExterno.TblSeguimiento.Count > 0 Then
                    empresaAuditadaRow.seguimiento = True
                Else
                    empresaAuditadaRow.seguimiento = False
                End If
            Next

            Return dsDatosPlanExterno
        End Function

        Public Function CargarTrabajo(ByVal idTrabajoAuditoria As Integer) As DsTrabajosAuditoria

            Dim audDaoTrabajoAuditoria As IaudDaoTrabajoAuditoria

            audDaoTrabajoAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoAuditoria)

            Return audDaoTrabajoAuditoria.CargarTrabajo(idTrabajoAuditoria)

        End Function

        ''' <summary>
        ''' Returns the selected jobs for the company and fiscal year with respondido and
        ''' seguimiento set on each row. The DAO call below takes idEmpresa before annofiscal, the
        ''' reverse of this method's own order.
        ''' </summary>
        Public Function ConsultartrabajosSeleccionados(ByVal annofiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajosAuditoria

            ' These DAOs are concrete classes built here with New, not services resolved through
            ' LocalizadorAccesoDatos as in the rest of the class.
            Dim audDaoTrabajoAuditoria As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoTrabajoAuditoria
            Dim audDaoPlanAnualAuditoria As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
            Dim audDaoSeguimiento As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoSeguimiento
            Dim audDaoTrabajoCandidatoAud As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoTrabajoCandidatoAud
            Dim audDaoProgramacionVisitasPorEntidad As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoProgramacionVisitasPorEntidad

            Dim trabajosAseleccionados As DsTrabajosAuditoria
            Dim analisEPMasignados As DsTrabajoAudCandidato
            Dim trabajosAnalisisEp As DataSet
            Dim dsseguimiento As DsSeguimiento

            trabajosAseleccionados = audDaoTrabajoAuditoria.ConsultartrabajosSeleccionados(idEmpresa, annofiscal)
            Dim cont As Integer
            For Each trabajoRow As DsTrabajosAuditoria.TblTrabajosAuditoriaRow In trabajosAseleccionados.TblTrabajosAuditoria
                cont = 0
                ' Both lookups use the current job's id, so they return the candidate data and
                ' responsibles for this job only.
                analisEPMasignados = audDaoTrabajoCandidatoAud.ConsultarDatosBasicosTrabajoCandidatoAuditoriaPorProceso(trabajoRow.idTrabajoAuditoria, annofiscal, idEmpresa)
                trabajosAnalisisEp = audDaoProgramacionVisitasPorEntidad.ConsultarResponsablesTrabajoASerRevisadoInternas(trabajoRow.idTrabajoAuditoria, 0, annofiscal, idEmpresa)
                If analisEPMasignados.TblTrabajoAudCandidato.Count > 0 Then
                    ' Si el trabajo candidato ya fue Analizado
                    If trabajosAnalisisEp.Tables(0).Rows.Count = analisEPMasignados.Tables(0).Rows(0)("cantidadAuditores") Then
                        trabajoRow.respondido = True
                    Else
                        trabajoRow.respondido = False
                    End If
                ElseIf analisEPMasignados.TblTrabajoAudCandidato.Count = 0 Then
                    trabajoRow.respondido = False

                End If
            Next
            Dim ContadorSeguimientos As Integer
            For Each trabajoRow As DsTrabajosAuditoria.TblTrabajosAuditoriaRow In trabajosAseleccionados.TblTrabajosAuditoria
                ContadorSeguimientos = 0
                ' Uses the job id together with the company and year; any returned row sets the
                ' flag.
                dsseguimiento = audDaoSeguimiento.ConsultarSeguimientos(trabajoRow.idTrabajoAuditoria, idEmpresa, annofiscal)
                If dsseguimiento.TblSeguimiento.Count > 0 Then
                    trabajoRow.seguimiento = True
                Else
                    trabajoRow.seguimiento = False
                End If
            Next

            Return trabajosAseleccionados

        End Function

#Region "Eliminar"
        ''' <summary>
        ''' Deletes every row of the given DataSet together with its related answers and impact
        ''' records. All deletes share one transaction, so either all rows are removed or none are.
        ''' </summary>
        Public Sub EliminarFactorRiesgoTipoAuditoria(ByVal DsFactorRiesgoTipoAuditoria As DsFactorRiesgoTipoAuditoria)

            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Dim dataBase As IDataBase
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim idTipoAuditoria As Integer
            Dim idFactorRiesgo As Integer
            Dim idEmpresa As String

            Try
                dataBase.BeginTran()
                ' Each row leads to three deletes in this fixed order, all run through the same
                ' dataBase object so they join the open transaction.
                For Each ftaRow As DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow In DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoria.Rows
                    audDaoFactorRiesgo.EliminarrespuestasFactorRiesgoporAnnoEmpresa(ftaRow, dataBase)
                    audDaoFactorRiesgo.EliminarImpactoFactorRiesgo(ftaRow, dataBase)
                    audDaoFactorRiesgo.EliminarFactorRiesgoTipoAuditoria(ftaRow, dataBase)
                    idFactorRiesgo = ftaRow.idFactorRiesgo
                    idTipoAuditoria = ftaRow.idTipoAuditoria
                    idEmpresa = ftaRow.idEmpresa
                Next
                dataBase.CommitTran()

            Catch ex As Exception
                ' Rollback also undoes the deletes already done for earlier rows, and the
                ' exception then goes back to the caller.
                dataBase.RollbackTran()
                Throw ex
            Finally
                ' Runs after commit or after rollback, so the connection is closed whether or not
                ' the deletes succeeded.
                dataBase.Close()

            End Try
        End Sub

#End Region

        Public Function ConsultarTrabajosAuditoriaporIdTipoAuditoriaEstimaSeguridad(ByVal TipoAuditoria As Integer, ByVal annoFiscal As Integer, ByVal idEmpresa As Integer) As DsTrabajosAuditoria
            Dim audDaoTrabajoAuditoria As IaudDaoTrabajoAuditoria
            audDaoTrabajoAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTrabajoAuditoria)
            Return audDaoTrabajoAuditoria.ConsultarTrabajosAuditoriaporIdTipoAuditoriaEstimaSeguridad(TipoAuditoria, annoFiscal, idEmpresa)
        End Function

        ''' <summary>
        ''' consulta los tipos de trabajo que existe en el sistema. que tengan el identificador indicado.
        ''' </summary>
        Public Function ConsultarTiposAuditoria(ByVal idTipoAuditoria As Integer) As DsTiposAuditoria

            Dim audDaoPlanAnualAuditoria As IaudDaoPlanAnualAuditoria
            audDaoPlanAnualAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoPlanAnualAuditoria)

            Return audDaoPlanAnualAuditoria.ConsultarTipoAuditorias(idTipoAuditoria)

        End Function

        ''' <summary>
        ''' Returns only the typed table of audit types, not the whole DataSet.
        ''' </summary>
        Public Function ObtenerTipoAuditoria() As DsTiposAuditoria.TipoAuditoriaDataTable

            Dim audDaoPlanAnualAuditoria As IaudDaoPlanAnualAuditoria
            audDaoPlanAnualAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoPlanAnualAuditoria)

            Return audDaoPlanAnualAuditoria.ConsultarTipoAuditoria

        End Function

        ''' <summary>
        ''' consulta la fecha de inicio de auditoria registrada en el plan anual
        ''' de la empresa indicada.
        ''' </summary>
        ''' <param name="idEmpresa">identificador de la empresa</param>
        ''' <remarks></remarks>
        Public Function ConsultarFechaInicioAuditoria(ByVal idEmpresa As Integer) As DsPlanAnualAuditoria
            'INICIO CAMBIO ACTIVIDAD PLANEACIÓN DE AUDITORIA ID 6412
            Dim audDaoPlanAnualAuditoria As IaudDaoPlanAnualAuditoria
            audDaoPlanAnualAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoPlanAnualAuditoria)

            'invoca el método que consulta el plan anual 
            'en el sistema.
            Dim anualAuditoria As DsPlanAnualAuditoria
            anualAuditoria = audDaoPlanAnualAuditoria.ConsultarFechaInicioAuditoria(idEmpresa)


            'retorna el plan anual registrado en
            'en el sistema.
            Return anualAuditoria
            'FIN CAMBIO ACTIVIDAD PLANEACIÓN DE AUDITORIA ID 6412
        End Function
        ''' <summary>
        ''' guarda la información del trabajo creado o modificado por el auditor.
        ''' </summary>
        ''' <remarks></remarks>
        Public Function GuardarTrabajoAuditoria(ByVal trabajoAuditoria As DsTrabajosAuditoria)
            'INICIO CAMBIO ACTIVIDAD PLANEACIÓN DE AUDITORIA ID 6412
            'invoca el método del DAO que almacena la información 
            'del trabajo con la información modificada o creada 
            'por el auditor.

            ' LocalizadorAccesoDatos nos brinda la implementacion del DAO del plan anual de auditoria
            Dim audDaoPlanAnualAuditoria As IaudDaoPlanAnualAuditoria
            audDaoPlanAnualAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoPlanAnualAuditoria)

            Dim dataBase As IDataBase
            ' This service carries the transaction; passing it to the DAO makes the save part of
            ' that transaction.
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim idTrabajo As Integer

            Try
                dataBase.BeginTran()
                ' The DAO returns the id of the saved job. If the save throws, rollback runs and
                ' the exception propagates, so no id is returned.
                idTrabajo = audDaoPlanAnualAuditoria.GuardarTrabajoAuditoria(trabajoAuditoria, dataBase)
                dataBase.CommitTran()
            Catch ex As Exception
                dataBase.RollbackTran()
                Throw ex

            Finally
                dataBase.Close()

            End Try

            ' Reached only after a successful commit and close, so the returned id always belongs
            ' to a committed job.
            Return idTrabajo
            'FIN CAMBIO ACTIVIDAD PLANEACIÓN DE AUDITORIA ID 6412
        End Function

    End Class

End Namespace
