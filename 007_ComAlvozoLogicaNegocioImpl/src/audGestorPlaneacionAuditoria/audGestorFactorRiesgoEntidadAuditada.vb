' Manages the risk-factor questionnaires of audit planning in two groups: factors answered for an
' audit process or internal audit work, and factors answered for an audited entity. Each method
' resolves its data-access objects through LocalizadorAccesoDatos, plus company settings through
' LocalizadorServicios, and works on typed datasets; the class keeps no state beyond its shared
' instance. Query methods load factors and set respondido where stored answers exist, or list a
' factor's possible answers with seleccion marking those already chosen. Save methods add the
' chosen answers' weights into a score and derive a weighted result from it. They then reconcile
' stored selections with the submitted ones through a database object that the public save method
' obtains and closes in its Finally block.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports System.Data

Namespace audGestorPlaneacionAuditoria

    ''' <summary>
    ''' Gestor audGestorFactorRiesgoEntidadAuditada 
    ''' de los metodos de consulta de la tabla audFactorRiesgoEntidadAuditada
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Class audGestorFactorRiesgoEntidadAuditada

        ''' <summary>
        ''' The constructor is private, so callers reach the class only through getInstance.
        ''' </summary>
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Holds the single shared instance; it stays Nothing until the first getInstance call
        ''' creates it.
        ''' </summary>
        Private Shared instance As audGestorFactorRiesgoEntidadAuditada = Nothing
        ''' <summary>
        ''' Creates the instance on the first call and returns that same object on every later call.
        ''' </summary>
        Public Shared Function getInstance() As audGestorFactorRiesgoEntidadAuditada
            If IsNothing(instance) Then
                instance = New audGestorFactorRiesgoEntidadAuditada()
            End If
            Return instance
        End Function
#Region "Factores Proceso"

        ''' <summary>
        ''' Passes the five filters unchanged to the data-access object and returns its dataset as
        ''' is, with no further processing.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoPorProcesoPesoUnidad(ByVal idTipoAuditoria As Integer,
                                                         ByVal idProceso As Integer,
                                                         ByVal idFactor As Integer,
                                                         ByVal annoFiscal As Integer,
                                                         ByVal empresa As Integer) As DsFactorRiesgoCategoriaProceso

            Dim servicioFactorRiesgoEntidadAuditada As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada
            ' Each method resolves the data-access object through the locator at call time instead
            ' of keeping it in a field, which is why the class holds no other state.
            servicioFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim dsFactorRiesgoCategoriaProceso As DsFactorRiesgoCategoriaProceso =
           servicioFactorRiesgoEntidadAuditada.ConsultarFactoresRiesgoProcesoPesoUnidad(idTipoAuditoria, idProceso,
                                                                                        idFactor, annoFiscal, empresa)

            Return dsFactorRiesgoCategoriaProceso
        End Function

        ''' <summary>
        ''' Pass-through like the previous method, filtered by work id, fiscal year and company, and
        ''' returning the process-audit dataset.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoPorProcesoPeso(ByVal idTipoAuditoria As Integer,
                                                       ByVal idTrabajo As Integer,
                                                       ByVal annoFiscal As Integer,
                                                       ByVal idEmpresa As Integer) As DsFactorRiesgoProcesoAuditado

            Dim servicioFactorRiesgoEntidadAuditada As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada
            servicioFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim dsFactorRiesgoProcesoAuditado As DsFactorRiesgoProcesoAuditado =
            servicioFactorRiesgoEntidadAuditada.ConsultarFactoresRiesgoProcesoPeso(idTipoAuditoria, idTrabajo, annoFiscal, idEmpresa)

            Return dsFactorRiesgoProcesoAuditado
        End Function

        ''' <summary>
        ''' Loads the factors of the audit type for the company and fiscal year, then marks each one
        ''' as answered or not for the given process. idProceso plays no part in the first query; it
        ''' is used only in the per-factor answer check. The respondido flags are set on the
        ''' returned rows in memory and are not written back to the database.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoporTipoAuditoriaInterna(ByVal idProceso As Integer,
                                                                       ByVal idTipoAuditoria As Integer,
                                                                       ByVal idEmpresa As Integer,
                                                                       ByVal annofiscal As Integer
                                                                       ) As DsFactorRiesgoProcesoAuditado

            Dim servicioFactorRiesgoEntidadAuditada As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada
            servicioFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim servicioRespuestaFactor As AccesoDatos.audPlaneacionAuditoria.IaudDaoRespuestaFactor
            servicioRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)
            Dim dsFactorRiesgoProcesoAuditado As DsFactorRiesgoProcesoAuditado
            Dim i As Integer

            ' Argument order for this data-access call is type, company, fiscal year; it differs
            ' from this method's own parameter order.
            dsFactorRiesgoProcesoAuditado =
            servicioFactorRiesgoEntidadAuditada.ConsultarFactoresRiesgoporTipoAuditoriaInterna(idTipoAuditoria, idEmpresa, annofiscal)
            Dim dsFRepuestas As DsFactorRiesgoProcesoAuditado

            ' One extra query runs per factor row, so a type with n factors costs n + 1
            ' data-access calls.
            For Each tblFactorRiesgo As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsFactorRiesgoProcesoAuditado.TblFactorRiesgoProceso
                'se verifica si ya se ha respondido este cuestionario para este factor en este proceso.
                i = 0

                dsFRepuestas =
                    servicioFactorRiesgoEntidadAuditada.ConsultarRespuestasSeleccionadasPorFactorRiesgoAndProcesoAuditado(tblFactorRiesgo.idFactorRiesgo, idProceso, idEmpresa, annofiscal)
                ' Any stored row counts as answered. For example, with three factors and stored
                ' answers only for the second, just the second row gets respondido True.
                If (dsFRepuestas.TblFactorRiesgoProceso.Count > 0) Then
                    tblFactorRiesgo.respondido = True

                Else
                    tblFactorRiesgo.respondido = False

                End If


            Next


            Return dsFactorRiesgoProcesoAuditado
        End Function


        ''' <summary>
        ''' Runs the same steps as ConsultarFactoresRiesgoporTipoAuditoriaInterna, so both methods
        ''' return the same rows and flags for the same arguments.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoporTipoAuditoriaInternasinX(ByVal idProceso As Integer,
                                                                               ByVal idTipoAuditoria As Integer,
                                                                               ByVal idEmpresa As Integer,
                                                                               ByVal annofiscal As Integer
                                                                               ) As DsFactorRiesgoProcesoAuditado

            Dim servicioFactorRiesgoEntidadAuditada As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada
            servicioFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim servicioRespuestaFactor As AccesoDatos.audPlaneacionAuditoria.IaudDaoRespuestaFactor
            servicioRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)
            Dim dsFactorRiesgoProcesoAuditado As DsFactorRiesgoProcesoAuditado
            Dim i As Integer

            dsFactorRiesgoProcesoAuditado =
            servicioFactorRiesgoEntidadAuditada.ConsultarFactoresRiesgoporTipoAuditoriaInterna(idTipoAuditoria, idEmpresa, annofiscal)
            Dim dsFRepuestas As DsFactorRiesgoProcesoAuditado

            ' Each factor row gets respondido from a query on that factor, the process, the
            ' company and the fiscal year.
            For Each tblFactorRiesgo As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsFactorRiesgoProcesoAuditado.TblFactorRiesgoProceso
                'se verifica si ya se ha respondido este cuestionario para este factor en este proceso.
                i = 0

                dsFRepuestas =
                    servicioFactorRiesgoEntidadAuditada.ConsultarRespuestasSeleccionadasPorFactorRiesgoAndProcesoAuditado(tblFactorRiesgo.idFactorRiesgo, idProceso, idEmpresa, annofiscal)
                If (dsFRepuestas.TblFactorRiesgoProceso.Count > 0) Then
                    tblFactorRiesgo.respondido = True

                Else
                    tblFactorRiesgo.respondido = False

                End If


            Next


            Return dsFactorRiesgoProcesoAuditado
        End Function

        ''' <summary>
        ''' Same answered check as the process methods, but the factor list comes from the factor
        ''' data-access object and arrives as DsFactorRiesgoTipoAuditoria. Stored answers are looked
        ''' up against idTrabajoInterno.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoporTipoAuditoriaCuestionarioInterna(ByVal idTrabajoInterno As Integer,
                                                                       ByVal idTipoAuditoria As Integer,
                                                                       ByVal annoFiscal As Integer,
                                                                       ByVal idEmpresa As Integer) As DsFactorRiesgoTipoAuditoria

            Dim servicioTipoAuditoria As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgo
            Dim servicioFactorRiesgoEntidadAuditada As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada
            servicioFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim servicioRespuestaFactor As AccesoDatos.audPlaneacionAuditoria.IaudDaoRespuestaFactor
            servicioRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)
            servicioTipoAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            ' The factor query takes type, company, fiscal year, which is not the order of this
            ' method's parameters.
            Dim dsFactorRiesgoTipoAuditoria As DsFactorRiesgoTipoAuditoria = servicioTipoAuditoria.ConsultarFactoresRiesgoPorTipoAuditoria(idTipoAuditoria, idEmpresa, annoFiscal)
            Dim i As Integer
            Dim dsFRepuestas As DsFactorRiesgoProcesoAuditado

            ' The flag is written on the DsFactorRiesgoTipoAuditoria rows, whose table has its own
            ' respondido column.
            For Each tblFactorRiesgo As DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow In dsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoria
                'se verifica si ya se ha respondido este cuestionario para este factor en este proceso.
                i = 0

                dsFRepuestas =
                    servicioFactorRiesgoEntidadAuditada.ConsultarRespuestasSeleccionadasPorFactorRiesgoAndProcesoAuditado(tblFactorRiesgo.idFactorRiesgo, idTrabajoInterno, idEmpresa, annoFiscal)
                If (dsFRepuestas.TblFactorRiesgoProceso.Count > 0) Then
                    tblFactorRiesgo.respondido = True
                Else
                    tblFactorRiesgo.respondido = False
                End If

            Next

            Return dsFactorRiesgoTipoAuditoria
        End Function

        ''' <summary>
        ''' Reconciles the stored answers of one factor and process with the submitted ones. Stored
        ''' answers missing from the submission are deleted, and submitted answers not yet stored
        ''' are inserted. When nothing is stored yet, every submitted row is inserted. Row 0 must
        ''' exist and supplies the factor and process ids for the lookups, so all rows are expected
        ''' to share them. The caller's db is passed to every data-access call so they take part in
        ''' the caller's transaction.
        ''' </summary>
        Protected Sub GuardarRespuestasSeleccionadasPorFactorAndProceso(ByVal dsGuiaRespuesta As DsFactorRiesgoProcesoAuditado,
                                                                        ByVal idTrabajoauditoria As Integer,
                                                                        ByVal db As Com.Alvozo.AccesoDatos.IDataBase,
                                                                        ByVal annofiscal As Integer,
                                                                        ByVal idempresa As Integer
                                                                        )
            Dim servicioFactorRiesgoEntidadAuditada As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada
            servicioFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim servicioRespuesta As New audDaoRespuestaFactor
            Dim dsRespuestas As DsRespuestaFactor
            Dim dsFP As DsFactorRiesgoProcesoAuditado
            Dim flag As Boolean
            Dim peso As Integer

            'se calculan las respuestas guardadas en la base de datos para 
            'determinar cuáles se deben adicionar y cuáles se deben eliminar.
            dsFP = servicioFactorRiesgoEntidadAuditada.ConsultarRespuestasSeleccionadasPorFactorInternas( _
                dsGuiaRespuesta.TblFactorRiesgoProceso(0).idFactorRiesgo, _
                dsGuiaRespuesta.TblFactorRiesgoProceso(0).idProceso, db, _
                annofiscal, _
                idempresa)
            ' The two-pass comparison is needed only when answers are already stored; otherwise
            ' the Else branch inserts everything.
            If (dsFP.TblFactorRiesgoProceso.Count > 0) Then
                'se calcula cuales respuestas son las que hay que eliminar
                For Each tblrespuesta As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsFP.TblFactorRiesgoProceso
                    ' flag becomes True as soon as a submitted row has the same answer id, and the
                    ' scan stops there. With stored {A, B} and submitted {B, C}, A finds no match
                    ' and is deleted, while B is kept.
                    For Each tblrespuesta2 As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsGuiaRespuesta.TblFactorRiesgoProceso
                        If (tblrespuesta.idRespuestaFactor = tblrespuesta2.idRespuestaFactor) Then
                            flag = True
                            Exit For
                        Else
                            flag = False
                        End If
                    Next
                    'se elimina la respuesta de la base de datos
                    If (flag = False) Then

                        ' The delete is scoped by the work id, company and fiscal year passed in,
                        ' not by values read from the row.
                        servicioFactorRiesgoEntidadAuditada.EliminarRespuestaSeleccionadaPorFactorProceso(tblrespuesta, idTrabajoauditoria, db, idempresa, annofiscal)
                    End If
                Next

                'respuestas que hay que adicionar a la base de datos
                dsFP = servicioFactorRiesgoEntidadAuditada.ConsultarRespuestasSeleccionadasPorFactorInternas( _
                                dsGuiaRespuesta.TblFactorRiesgoProceso(0).idFactorRiesgoProceso, _
                                dsGuiaRespuesta.TblFactorRiesgoProceso(0).idProceso, db, _
                                annofiscal, _
                                idempresa)
                ' The stored set has been read again after the deletions, so the insert pass
                ' compares against what remains. In the example above only B remains, so C is
                ' inserted. flag is reset so the previous pass's result cannot leak into this one.
                flag = False
                'se calcula cuales respuestas son las que hay que adicionar
                For Each tblrespuesta As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsGuiaRespuesta.TblFactorRiesgoProceso
                    ' Same match scan in the other direction: each submitted answer is looked for
                    ' among the stored ones.
                    For Each tblrespuesta2 As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsFP.TblFactorRiesgoProceso
                        If (tblrespuesta.idRespuestaFactor = tblrespuesta2.idRespuestaFactor) Then
                            flag = True
                            Exit For
                        Else
                            flag = False
                        End If
                    Next
                    'se adiciona la respuesta a la base de datos
                    If (flag = False) Then
                        ' The answer's weight is looked up by its id and stored with the
                        ' selection. If the lookup returns several rows, the pesoRespuesta of the
                        ' last one is used.
                        dsRespuestas = servicioRespuesta.ConsultarRespuestaFactorPorIdRespuestaFactor(tblrespuesta.idRespuestaFactor)
                        For Each tblr As DsRespuestaFactor.TblRespuestaFactorRow In dsRespuestas.TblRespuestaFactor
                            peso = tblr.pesoRespuesta
                        Next
                        servicioFactorRiesgoEntidadAuditada.GuardarRespuestaSeleccionadaPorFactorInternas(tblrespuesta, _
                                db, _
                                idempresa, _
                                annofiscal, _
                                peso)
                    End If
                Next

            Else
                ' Nothing stored for this factor and process, so each submitted answer is inserted
                ' with its weight, without any comparison.
                For Each tblrespuesta As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsGuiaRespuesta.TblFactorRiesgoProceso
                    dsRespuestas = servicioRespuesta.ConsultarRespuestaFactorPorIdRespuestaFactor(tblrespuesta.idRespuestaFactor)
                    For Each tblr As DsRespuestaFactor.TblRespuestaFactorRow In dsRespuestas.TblRespuestaFactor
                        peso = tblr.pesoRespuesta
                    Next
                    servicioFactorRiesgoEntidadAuditada.GuardarRespuestaSeleccionadaPorFactorInternas(tblrespuesta, db, _
                                       idempresa, _
                                       annofiscal, _
                                       peso)
                Next
            End If

        End Sub

        ''' <summary>
        ''' Public save for process answers. It gets its own db from the locator and opens a
        ''' transaction. It then adds the chosen answers' weights into a score and sets the weighted
        ''' result on each answered row. Next it reconciles the stored selections through the
        ''' protected method with the same db, and commits. On failure it rolls back and rethrows,
        ''' and in either case the connection is closed. dsGuiaRespuesta must contain at least one
        ''' row because row 0 is read directly.
        ''' </summary>
        Public Sub GuardarRespuestaCuestionarioFactorInternas(ByVal dsGuiaRespuesta As DsFactorRiesgoProcesoAuditado,
                                                        ByVal idTrabajoAuditoria As Integer,
                                                        ByVal annofiscal As Integer,
                                                        ByVal idempresa As Integer
                                                        )

            Dim servicioFactorRiesgoEntidadAuditada As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada
            servicioFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim servicioRespuestaFactor As AccesoDatos.audPlaneacionAuditoria.IaudDaoRespuestaFactor
            servicioRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)
            Dim db As Com.Alvozo.AccesoDatos.IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim peso As Integer
            Dim puntaje As Integer
            Dim porcentaje As Decimal
            Dim dsRespuestaFactor As DsRespuestaFactorInterna

            Try
                'se abre la transacción
                db.BeginTran()

                ' An answer id of 0 on the first row means no answer was chosen. The score then
                ' stays 0, and the loop below skips every row whose answer id is 0.
                If (dsGuiaRespuesta.TblFactorRiesgoProceso(0).idRespuestaFactor <> 0) Then
                    'se calcula el puntaje obtenido
                    For Each TblRespuestaFac As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsGuiaRespuesta.TblFactorRiesgoProceso
                        ' The internal answer lookup returns the answer's row, and its first row's
                        ' weight is added. For example, chosen answers weighing 20 and 30 give
                        ' puntaje 50.
                        dsRespuestaFactor = servicioRespuestaFactor.ConsultarRespuestaFactorPorIdRespuestaFactorInterna(TblRespuestaFac.idRespuestaFactor)
                        peso = dsRespuestaFactor.TblRespuestaFactor(0).pesoRespuesta
                        puntaje = puntaje + peso
                    Next
                End If

                Dim servicioEmpresa As LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
                Dim servicioFactorRiesgo As New audDaoFactorRiesgo

                ' The same dataset goes through a second pass to store the derived values on each
                ' answered row.
                For Each tblFactorRiesgoEntidadAuditada As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsGuiaRespuesta.TblFactorRiesgoProceso

                    If (tblFactorRiesgoEntidadAuditada.idRespuestaFactor <> 0) Then

                        'se calcula el peso obtenido
                        porcentaje = ((tblFactorRiesgoEntidadAuditada.ponderacionFactor * puntaje) / 100)
                        ' porcentaje is ponderacionFactor times the total score divided by 100.
                        ' With ponderacion 40 and puntaje 50 that is 40 × 50 / 100 = 20, stored as
                        ' pesoObtenidoFactor, and the total 50 goes to puntajeObtenidoFactor.
                        ' Every answered row gets the same total score.
                        tblFactorRiesgoEntidadAuditada.pesoObtenidoFactor = porcentaje
                        tblFactorRiesgoEntidadAuditada.puntajeObtenidoFactor = puntaje
                        ' The reconcile gets the whole dataset and the transaction's db. It runs
                        ' once for each row with a nonzero answer id, inside this loop.
                        GuardarRespuestasSeleccionadasPorFactorAndProceso(dsGuiaRespuesta, _
                                                                       idTrabajoAuditoria, _
                                                                       db, _
                                                                       annofiscal, _
                                                                       idempresa)
                    End If
                Next
                ' The commit comes only after every row has been processed, so the score values
                ' and selection changes become visible together.
                db.CommitTran()
            Catch ex As Exception
                ' Any exception rolls back every change made since BeginTran and is passed on to
                ' the caller.
                db.RollbackTran()
                ' A bare Throw rethrows the same exception and keeps its original stack trace.
                Throw
            Finally
                ' Runs on success and on failure, so the connection obtained above is released
                ' either way.
                db.Close()
            End Try
        End Sub
#End Region

#Region "Factores Entidad Auditada"

        ''' <summary>
        ''' Public save for audited-entity answers. It creates the factor-entity link if needed,
        ''' then sums the chosen answers' weights into a score. For each answered row it loads the
        ''' audited company, reads the factor's weighting for that company's sector, and derives the
        ''' weighted result. It then saves the values and reconciles the selections using the db
        ''' obtained here. dsGuiaRespuesta must contain at least one row.
        ''' </summary>
        Public Sub GuardarRespuestaCuestionarioFactor(ByVal dsGuiaRespuesta As DsFactorRiesgoEntidadAuditada, _
                                                      ByVal annofiscal As Integer, _
                                                      ByVal idEmpresaAuditora As Integer)

            Dim servicioFactorRiesgoEntidadAuditada As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada
            servicioFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim servicioRespuestaFactor As AccesoDatos.audPlaneacionAuditoria.IaudDaoRespuestaFactor
            servicioRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)
            Dim db As Com.Alvozo.AccesoDatos.IDataBase
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim servicioEmpresa As LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
            Dim dsEmpresaAuditada As DsEmpresa
            Dim dsPonderacionPorSector As DataSet
            Dim servicioFactorRiesgo As New audDaoFactorRiesgo
            Dim peso As Integer
            Dim puntaje As Integer
            Dim porcentaje As Decimal
            Dim dsRespuestaFactor As DsRespuestaFactor

            Try
                ' The first answer of the entity to the factor creates their link.
                If dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada(0).idFactorRiesgoEntidad = 0 AndAlso dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada(0).idRespuestaFactor <> 0 Then
                    ' The new link id is copied into every row. The weight save and the reconcile
                    ' both read idFactorRiesgoEntidad, and the reconcile takes it from row 0, so
                    ' all rows must carry it.
                    Dim idRelacion As Integer = servicioFactorRiesgoEntidadAuditada.GuardarRelacionFactorEmpresaAuditada(dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada(0).idEmpresaAuditada, dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada(0).idFactorRiesgo, annofiscal, idEmpresaAuditora)
                    For Each fila As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada
                        fila.idFactorRiesgoEntidad = idRelacion
                    Next
                End If

                ' Adds each chosen answer's weight into puntaje, starting from 0. An answer id
                ' whose lookup returns no rows makes the (0) indexer throw, which reaches the
                ' Catch below.
                If (dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada(0).idRespuestaFactor <> 0) Then
                    'se calcula el puntaje obtenido
                    For Each TblRespuestaFac As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada
                        ' Uses the non-internal answer lookup, unlike the process save, which uses
                        ' ConsultarRespuestaFactorPorIdRespuestaFactorInterna.
                        dsRespuestaFactor = servicioRespuestaFactor.ConsultarRespuestaFactorPorIdRespuestaFactor(TblRespuestaFac.idRespuestaFactor)
                        peso = dsRespuestaFactor.TblRespuestaFactor(0).pesoRespuesta
                        puntaje = puntaje + peso
                    Next
                End If

                ' Only rows with a nonzero answer id get the weighted result, the save and the
                ' reconcile.
                For Each tblFactorRiesgoEntidadAuditada As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada

                    If (tblFactorRiesgoEntidadAuditada.idRespuestaFactor <> 0) Then
                        ' The audited company is loaded to find its sector, because the factor's
                        ' weighting depends on the sector. Row 0 of TblEmpresa supplies idSector.
                        dsEmpresaAuditada = servicioEmpresa.CargarEmpresa(tblFactorRiesgoEntidadAuditada.idEmpresaAuditada)
                        'se calcula el peso obtenido
                        dsPonderacionPorSector = servicioFactorRiesgo.ConsultarFactorRiesgoSectorPorIdySector(tblFactorRiesgoEntidadAuditada.idFactorRiesgo,
                            dsEmpresaAuditada.TblEmpresa(0).idSector, annofiscal, idEmpresaAuditora)
                        ' The weighting is read from the "ponderacion" column of the first row of
                        ' the first table in an untyped DataSet. With ponderacion 25 and puntaje
                        ' 80 the result is 25 × 80 / 100 = 20. An empty result makes Rows(0)
                        ' throw.
                        porcentaje = ((dsPonderacionPorSector.Tables(0).Rows(0)("ponderacion") * puntaje) / 100)
                        ' Both values are written to the row before the save below, because that
                        ' save receives the whole dataset.
                        tblFactorRiesgoEntidadAuditada.pesoObtenidoFactor = porcentaje
                        tblFactorRiesgoEntidadAuditada.puntajeObtenidoFactor = puntaje
                        'se guarda el puntaje y peso obtenidos
                        servicioFactorRiesgoEntidadAuditada.GuardarPesoObtenidoPorFactorEnEntidadAuditada(dsGuiaRespuesta,
                                                                                       annofiscal,
                                                                                       idEmpresaAuditora)
                        ' Reconciles stored selections with the submitted ones, using the link id
                        ' set earlier when the link is new.
                        GuardarRespuestasSeleccionadasPorFactorAndEntidadAuditada(dsGuiaRespuesta, db, annofiscal, idEmpresaAuditora)
                    End If
                Next

            Catch ex As Exception
                ' Any exception is passed on to the caller.
                db.RollbackTran()
                ' A bare Throw passes the original exception and its stack trace to the caller.
                Throw
            Finally
                db.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Lists the possible answers of one factor for audit work, each marked with seleccion
        ''' according to the stored selections. The first query takes factor, type, company, work,
        ''' fiscal year, which is not this method's parameter order. The result is a new
        ''' DsRespuestaFactorInterna built row by row, not the queried dataset.
        ''' </summary>
        Public Function ConsultarRespuestaFactorRiesgoAndProceso(ByVal idFactorRiesgo As Integer,
                                                                 ByVal idTrabajoAuditoria As Integer,
                                                                 ByVal annoFiscal As Integer,
                                                                 ByVal idempresa As Integer,
                                                                 ByVal idTipoAuditoria As Integer) As DsRespuestaFactorInterna

            Dim servicioFactorRiesgo As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada
            servicioFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim db As Com.Alvozo.AccesoDatos.IDataBase
            Dim dsRespuesta As New DsRespuestaFactorInterna

            ' The db is opened for the selection lookups in the loop; the list of possible answers
            ' above is read without it.
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim dsFP As DsFactorRiesgoProcesoAuditado =
            servicioFactorRiesgo.ConsultarRespuestaFactorRiesgoProceso(idFactorRiesgo, _
                                                                       idTipoAuditoria, _
                                                                       idempresa, _
                                                                       idTrabajoAuditoria, _
                                                                       annoFiscal)
            Dim dsAux As DsFactorRiesgoProcesoAuditado
            Dim indice As Integer
            Try
                db.BeginTran()
                For Each tblFP As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsFP.TblFactorRiesgoProceso
                    'se cargar la información de la pregunta
                    dsRespuesta.TblRespuestaFactor.AddTblRespuestaFactorRow(dsRespuesta.TblRespuestaFactor.NewTblRespuestaFactorRow())
                    ' Stored selections for this factor and work are read with the method's own
                    ' parameters, not with values from the current answer row.
                    dsAux = servicioFactorRiesgo.ConsultarRespuestasSeleccionadasPorFactorInternas(idFactorRiesgo, _
                                                                                               idTrabajoAuditoria, _
                                                                                               db, _
                                                                                               annoFiscal, _
                                                                                               idempresa)

                    ' indice points at the row just added. Rows are added in order starting at 0
                    ' and dsRespuesta starts empty, so indice always equals that row's position.
                    dsRespuesta.TblRespuestaFactor(indice).idRespuestaFactor = tblFP.idRespuestaFactor
                    dsRespuesta.TblRespuestaFactor(indice).pesoRespuesta = tblFP.pesoRespuesta
                    dsRespuesta.TblRespuestaFactor(indice).descripcionRespuesta = tblFP.descripcionRespuesta
                    ' The factor id is written into the idFactorRiesgoProceso column of the result
                    ' row.
                    dsRespuesta.TblRespuestaFactor(indice).idFactorRiesgoProceso = idFactorRiesgo

                    ' With no stored selections every answer is unselected. Otherwise only answers
                    ' whose id matches a stored one are set True, and unmatched rows keep the
                    ' value the new row was created with.
                    If (dsAux.TblFactorRiesgoProceso.Count = 0) Then
                        dsRespuesta.TblRespuestaFactor(indice).seleccion = False

                    Else
                        For Each tblI As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsAux.TblFactorRiesgoProceso

                            ' For example, with stored selections {7} and possible answers 5, 7
                            ' and 9, only the row for 7 gets seleccion True.
                            If (tblFP.idRespuestaFactor = tblI.idRespuestaFactor) Then
                                dsRespuesta.TblRespuestaFactor(indice).seleccion = True

                            End If

                        Next
                    End If

                    indice = indice + 1
                Next
                ' The commit follows the loop; the loop only reads data and fills the result
                ' dataset.
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
            Finally
                db.Close()
            End Try
            Return dsRespuesta
        End Function

        ''' <summary>
        ''' Process variant of the answer list. Selections are looked up per possible answer, using
        ''' that answer's own idFactorRiesgoProceso and idProceso, and idProceso is copied into each
        ''' result row. The query arguments run factor, type, company, process, fiscal year.
        ''' </summary>
        Public Function ConsultarRespuestaFactorRiesgoProceso(ByVal idFactorRiesgo As Integer,
                                                                 ByVal idTipoAuditoria As Integer,
                                                                 ByVal idEmpresa As Integer,
                                                                 ByVal idProceso As Integer, _
                                                                 ByVal annoFiscal As Integer) As DsRespuestaFactorInterna

            Dim servicioFactorRiesgo As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada
            servicioFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim db As Com.Alvozo.AccesoDatos.IDataBase
            Dim dsRespuesta As New DsRespuestaFactorInterna

            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim dsFP As DsFactorRiesgoProcesoAuditado =
            servicioFactorRiesgo.ConsultarRespuestaFactorRiesgoProceso(idFactorRiesgo, _
                                                                       idTipoAuditoria, _
                                                                       idEmpresa, _
                                                                       idProceso, annoFiscal)

            Dim dsAux As DsFactorRiesgoProcesoAuditado
            Dim indice As Integer
            Try
                db.BeginTran()
                For Each tblFP As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsFP.TblFactorRiesgoProceso
                    'se cargar la información de la pregunta
                    dsRespuesta.TblRespuestaFactor.AddTblRespuestaFactorRow(dsRespuesta.TblRespuestaFactor.NewTblRespuestaFactorRow())
                    ' The keys come from the current answer row, so each possible answer is
                    ' checked against the selections of its own factor-process record.
                    dsAux = servicioFactorRiesgo.ConsultarRespuestasSeleccionadasPorFactorInternas(tblFP.idFactorRiesgoProceso, _
                                                                                               tblFP.idProceso, _
                                                                                               db, _
                                                                                               annoFiscal, idEmpresa)

                    dsRespuesta.TblRespuestaFactor(indice).idRespuestaFactor = tblFP.idRespuestaFactor
                    dsRespuesta.TblRespuestaFactor(indice).idProceso = tblFP.idProceso
                    dsRespuesta.TblRespuestaFactor(indice).pesoRespuesta = tblFP.pesoRespuesta
                    dsRespuesta.TblRespuestaFactor(indice).descripcionRespuesta = tblFP.descripcionRespuesta
                    ' The result row keeps the factor-process id of the answer, not the factor id
                    ' passed in.
                    dsRespuesta.TblRespuestaFactor(indice).idFactorRiesgoProceso = tblFP.idFactorRiesgoProceso

                    ' Same selection marking as the work variant: False when nothing is stored,
                    ' True for each answer whose id matches a stored selection.
                    If (dsAux.TblFactorRiesgoProceso.Count = 0) Then
                        dsRespuesta.TblRespuestaFactor(indice).seleccion = False

                    Else
                        For Each tblI As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsAux.TblFactorRiesgoProceso

                            If (tblFP.idRespuestaFactor = tblI.idRespuestaFactor) Then
                                dsRespuesta.TblRespuestaFactor(indice).seleccion = True

                            End If

                        Next
                    End If

                    indice = indice + 1
                Next
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
            Finally
                db.Close()
            End Try
            Return dsRespuesta
        End Function


        ''' <summary>
        ''' Loads the factors of an audit type through ConsultarFactoresRiesgoTipoAuditoria and sets
        ''' respondido from the stored answers for each factor and the given work. The data-access
        ''' call takes fiscal year before company, the reverse of this method's parameters.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoPorTipoAuditoriaCuestionario(ByVal idTipoAuditoria As Integer,
                                                                 ByVal idTrabajoAuditoria As Integer,
                                                                 ByVal idempresa As Integer,
                                                                 ByVal annofiscal As Integer) As DsFactorRiesgoProcesoAuditado

            Dim servicioFactorRiesgoEntidadAuditada As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada
            servicioFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim servicioRespuestaFactor As AccesoDatos.audPlaneacionAuditoria.IaudDaoRespuestaFactor
            servicioRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)
            Dim dsFactorRiesgoProcesoAuditado As DsFactorRiesgoProcesoAuditado = servicioFactorRiesgoEntidadAuditada.ConsultarFactoresRiesgoTipoAuditoria(idTipoAuditoria, annofiscal, idempresa)
            Dim i As Integer
            Dim dsFRepuestas As DsFactorRiesgoProcesoAuditado

            'carga
            For Each tblFactorRiesgoEntidad As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsFactorRiesgoProcesoAuditado.TblFactorRiesgoProceso
                'se verifica si ya se ha respondido este cuestionario para este factor en este proceso.
                i = 0

                ' Answers are looked up by factor, work id, company and fiscal year; one or more
                ' rows mark the factor as answered.
                dsFRepuestas =
                    servicioFactorRiesgoEntidadAuditada.ConsultarRespuestasSeleccionadasPorFactorRiesgoAndProcesoAuditado(tblFactorRiesgoEntidad.idFactorRiesgo, idTrabajoAuditoria, idempresa, annofiscal)
                If (dsFRepuestas.TblFactorRiesgoProceso.Count > 0) Then
                    tblFactorRiesgoEntidad.respondido = True
                Else
                    tblFactorRiesgoEntidad.respondido = False
                End If
            Next
            Return dsFactorRiesgoProcesoAuditado
        End Function

        ''' <summary>
        ''' Runs the same steps as ConsultarFactoresRiesgoPorTipoAuditoriaCuestionario, so both
        ''' return the same rows and flags for the same arguments.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoPorTipoAuditoria(ByVal idTipoAuditoria As Integer,
                                                                 ByVal idTrabajoAuditoria As Integer,
                                                                 ByVal idempresa As Integer,
                                                                 ByVal annofiscal As Integer) As DsFactorRiesgoProcesoAuditado

            Dim servicioFactorRiesgoEntidadAuditada As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada
            servicioFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim servicioRespuestaFactor As AccesoDatos.audPlaneacionAuditoria.IaudDaoRespuestaFactor
            servicioRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)
            Dim dsFactorRiesgoProcesoAuditado As DsFactorRiesgoProcesoAuditado = servicioFactorRiesgoEntidadAuditada.ConsultarFactoresRiesgoTipoAuditoria(idTipoAuditoria, annofiscal, idempresa)
            Dim i As Integer
            Dim dsFRepuestas As DsFactorRiesgoProcesoAuditado

            ' respondido is set in memory on the returned rows; nothing is saved.
            For Each tblFactorRiesgoEntidad As DsFactorRiesgoProcesoAuditado.TblFactorRiesgoProcesoRow In dsFactorRiesgoProcesoAuditado.TblFactorRiesgoProceso
                'se verifica si ya se ha respondido este cuestionario para este factor en este proceso.
                i = 0

                dsFRepuestas =
                    servicioFactorRiesgoEntidadAuditada.ConsultarRespuestasSeleccionadasPorFactorRiesgoAndProcesoAuditado(tblFactorRiesgoEntidad.idFactorRiesgo, idTrabajoAuditoria, idempresa, annofiscal)
                If (dsFRepuestas.TblFactorRiesgoProceso.Count > 0) Then
                    tblFactorRiesgoEntidad.respondido = True

                Else
                    tblFactorRiesgoEntidad.respondido = False

                End If


            Next


            Return dsFactorRiesgoProcesoAuditado
        End Function

        ''' <summary>
        ''' Loads the factors that apply to an audited company and sector for the fiscal year and
        ''' auditing company. It then sets respondido on each factor from whether answers are stored
        ''' for that factor and audited company.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoPorEntidadAuditada(ByVal idEmpresaAuditada As Integer, _
                                                            ByVal idSector As Integer, _
                                                            ByVal annoFiscal As Integer, _
                                                            ByVal idEmpresa As Integer) As DsFactorRiesgoEntidadAuditada

            Dim servicioFactorRiesgoEntidadAuditada As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada
            servicioFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim servicioRespuestaFactor As AccesoDatos.audPlaneacionAuditoria.IaudDaoRespuestaFactor
            servicioRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)
            Dim dsFactorRiesgoEntidadAuditada = servicioFactorRiesgoEntidadAuditada.ConsultarFactoresRiesgoEnFactorRiesgoEntidadAuditada(idEmpresaAuditada,
                                                                                                       idSector, annoFiscal, idEmpresa)
            Dim i As Integer
            Dim dsFRepuestas As DsFactorRiesgoEntidadAuditada

            'carga
            For Each tblFactorRiesgoEntidad As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditada
                'se verifica si ya se ha respondido este cuestionario para este factor y esta empresa
                i = 0

                ' One query per factor row; any returned row means the questionnaire for that
                ' factor and company has answers.
                dsFRepuestas =
                    servicioFactorRiesgoEntidadAuditada.ConsultarRespuestasSeleccionadasPorFactorRiesgoAndEntidadAuditora(tblFactorRiesgoEntidad.idFactorRiesgo, _
                                                                                                                          idEmpresaAuditada, _
                                                                                                                          annoFiscal, idEmpresa)
                If (dsFRepuestas.TblFactorRiesgoEntidadAuditada.Count > 0) Then
                    tblFactorRiesgoEntidad.respondido = True

                Else
                    tblFactorRiesgoEntidad.respondido = False

                End If


            Next


            Return dsFactorRiesgoEntidadAuditada
        End Function

        ''' <summary>
        ''' Lists the possible answers of a factor for an audited company, marking seleccion from
        ''' the selections stored under each answer's factor-entity link. It returns a new
        ''' DsRespuestaFactor built row by row, with indice tracking the row just added as in the
        ''' process variants.
        ''' </summary>
        Public Function ConsultarRespuestaFactorRiesgoAndEmpresaAuditora(ByVal idFactorRiesgo As Integer,
                                                                        ByVal idEmpresa As Integer,
                                                                        ByVal annoFiscal As Integer,
                                                                        ByVal idEmpresaAuditora As Integer) As DsRespuestaFactor

            Dim servicioFactorRiesgo As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada
            servicioFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim db As Com.Alvozo.AccesoDatos.IDataBase
            Dim dsRespuesta As New DsRespuestaFactor

            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim dsFR As DsFactorRiesgoEntidadAuditada =
            servicioFactorRiesgo.ConsultarRespuestaFactorRiesgoAndEmpresaAuditora(idFactorRiesgo, _
                                                                       idEmpresa, _
                                                                       annoFiscal, _
                                                                       idEmpresaAuditora)
            Dim dsAux As DsFactorRiesgoEntidadAuditada
            Dim indice As Integer
            Try
                db.BeginTran()

                For Each tblFR As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsFR.TblFactorRiesgoEntidadAuditada
                    'se cargar la información de la pregunta
                    dsRespuesta.TblRespuestaFactor.AddTblRespuestaFactorRow( _
                                                 dsRespuesta.TblRespuestaFactor.NewTblRespuestaFactorRow())
                    ' Selections are looked up by the row's idFactorRiesgoEntidad, so they follow
                    ' the link that GuardarRespuestaCuestionarioFactor creates.
                    dsAux = servicioFactorRiesgo.ConsultarRespuestasSeleccionadasPorFactorAndEntidadAuditada(tblFR.idFactorRiesgoEntidad, _
                                                                                                              annoFiscal, _
                                                                                                              idEmpresaAuditora)
                    dsRespuesta.TblRespuestaFactor(indice).idRespuestaFactor = tblFR.idRespuestaFactor
                    dsRespuesta.TblRespuestaFactor(indice).pesoRespuesta = tblFR.pesoRespuesta
                    dsRespuesta.TblRespuestaFactor(indice).descripcionRespuesta = tblFR.descripcionRespuesta
                    ' The link id is copied so that a later save can send it back in
                    ' idFactorRiesgoEntidad.
                    dsRespuesta.TblRespuestaFactor(indice).idFactorRiesgoEntidad = tblFR.idFactorRiesgoEntidad

                    ' False for every answer when no selection is stored. Otherwise True only for
                    ' answers whose id appears among the stored selections.
                    If (dsAux.TblFactorRiesgoEntidadAuditada.Count = 0) Then
                        dsRespuesta.TblRespuestaFactor(indice).seleccion = False

                    Else
                        For Each tblI As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsAux.TblFactorRiesgoEntidadAuditada
                            If (tblFR.idRespuestaFactor = tblI.idRespuestaFactor) Then
                                dsRespuesta.TblRespuestaFactor(indice).seleccion = True

                            End If
                        Next
                    End If
                    indice = indice + 1
                Next
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
            Finally
                db.Close()
            End Try
            Return dsRespuesta
        End Function
        ''' <summary>
        ''' Entity counterpart of the process reconcile. Stored selections for the link are read,
        ''' those missing from the submission are deleted, and then submitted answers not yet stored
        ''' are inserted. When nothing is stored, every submitted row is inserted. Row 0 supplies
        ''' the link id and auditing company for the lookups. Deletes use the annoFiscal and
        ''' idEmpresaAuditora parameters, and the caller's db is passed to deletes and inserts.
        ''' </summary>
        Protected Sub GuardarRespuestasSeleccionadasPorFactorAndEntidadAuditada(ByVal dsGuiaRespuesta As DsFactorRiesgoEntidadAuditada, _
                                                                        ByVal db As Com.Alvozo.AccesoDatos.IDataBase, _
                                                                        ByVal annoFiscal As Integer, _
                                                                        ByVal idEmpresaAuditora As Integer)
            Dim servicioFactorRiesgoEntidadAuditada As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada
            servicioFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim dsFP As DsFactorRiesgoEntidadAuditada
            Dim flag As Boolean

            ' The lookup filters by the auditing company taken from row 0, not by the
            ' idEmpresaAuditora parameter.
            dsFP = servicioFactorRiesgoEntidadAuditada.ConsultarRespuestasSeleccionadasPorFactorAndEntidadAuditada( _
                                                      dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada(0).idFactorRiesgoEntidad, _
                                                      annoFiscal, _
                                                      dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada(0).idEmpresaAuditora)
            ' The comparison passes are needed only when selections already exist.
            If (dsFP.TblFactorRiesgoEntidadAuditada.Count > 0) Then

                For Each tblrespuesta As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsFP.TblFactorRiesgoEntidadAuditada
                    ' flag ends True when a submitted row has the same answer id. With stored {A,
                    ' B} and submitted {B, C}, A is deleted.
                    For Each tblrespuesta2 As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada
                        If (tblrespuesta.idRespuestaFactor = tblrespuesta2.idRespuestaFactor) Then
                            flag = True
                            Exit For
                        Else
                            flag = False
                        End If
                    Next

                    If (flag = False) Then
                        ' The stored row itself is passed to the delete, so its keys identify what
                        ' is removed.
                        servicioFactorRiesgoEntidadAuditada.EliminarRespuestaSeleccionadaPorFactor(tblrespuesta, db, annoFiscal, idEmpresaAuditora)
                    End If
                Next

                ' The selections are read again after the deletions, so the insert pass sees only
                ' what remains; continuing the example, only B.
                dsFP = servicioFactorRiesgoEntidadAuditada.ConsultarRespuestasSeleccionadasPorFactorAndEntidadAuditada( _
                                                      dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada(0).idFactorRiesgoEntidad, _
                                                      annoFiscal, _
                                                      dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada(0).idEmpresaAuditora)
                ' Reset before the insert pass so the delete pass's last result does not carry
                ' over.
                flag = False
                ' Each submitted answer is looked for among the remaining stored ones; in the
                ' example C finds no match.
                For Each tblrespuesta As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada
                    For Each tblrespuesta2 As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsFP.TblFactorRiesgoEntidadAuditada
                        If (tblrespuesta.idRespuestaFactor = tblrespuesta2.idRespuestaFactor) Then
                            flag = True
                            Exit For
                        Else
                            flag = False
                        End If
                    Next
                    If (flag = False) Then
                        ' The submitted row is inserted as it is. Unlike the process reconcile, no
                        ' answer weight is looked up here.
                        servicioFactorRiesgoEntidadAuditada.GuardarRespuestaSeleccionadaPorFactor(tblrespuesta, db, annoFiscal)
                    End If
                Next
            Else
                ' Nothing stored for this link yet, so every submitted row is inserted.
                For Each tblrespuesta As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsGuiaRespuesta.TblFactorRiesgoEntidadAuditada
                    servicioFactorRiesgoEntidadAuditada.GuardarRespuestaSeleccionadaPorFactor(tblrespuesta, db, annoFiscal)
                Next
            End If
        End Sub

        ''' <summary>
        ''' Obtiene los puntajes obtenidos por cada factor por nivel de seguridad para una entidad auditada
        ''' </summary>
        ''' <returns>puntaje obtenido por nivel de seguridad para cada factor</returns>
        ''' <remarks></remarks>
        Public Function ConsultarResultadosCuestionarioFactoresPorNivSeg(ByVal idEmpresa As Integer, _
                                                                             ByVal idSector As Integer, _
                                                                             ByVal annoFiscal As Integer, _
                                                                             ByVal idEmpresaAuditora As Integer) As DsFactorRiesgoEntidadAuditada

            ' Loads the factors for the audited company and sector, then sets puntajeMaximo on
            ' each factor row in memory and returns the same dataset.
            Dim servicioFactorRiesgoEntidadAuditada As AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada
            servicioFactorRiesgoEntidadAuditada = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)
            Dim servicioRespuestaFactor As AccesoDatos.audPlaneacionAuditoria.IaudDaoRespuestaFactor
            servicioRespuestaFactor = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoRespuestaFactor)
            Dim puntajeMaximo As Integer
            Dim dsFactorRiesgoEntidadAuditada = servicioFactorRiesgoEntidadAuditada.ConsultarFactoresRiesgoEnFactorRiesgoEntidadAuditada(idEmpresa, _
                                                                                                       idSector, annoFiscal, idEmpresaAuditora)
            For Each tblFactorRiesgoEntidad As DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditada

                ' For a single-answer factor the maximum comes from a data-access query for that
                ' factor.
                If tblFactorRiesgoEntidad.unicaRespuesta Then
                    puntajeMaximo = servicioRespuestaFactor.ConsultarPuntajeMaximoPosibleParaFactorUnicaRespuesta( _
                                                       tblFactorRiesgoEntidad.idFactorRiesgo)

                Else

                    ' Factors that accept several answers use a fixed maximum of 100.
                    puntajeMaximo = 100

                End If
                ' The value is written only to the returned row; nothing is saved.
                tblFactorRiesgoEntidad.puntajeMaximo = puntajeMaximo
            Next
            ' The returned dataset is the one loaded above, with puntajeMaximo filled on each of
            ' its rows.
            Return dsFactorRiesgoEntidadAuditada

        End Function
#End Region

    End Class
End Namespace
